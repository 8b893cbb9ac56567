''' <summary>
''' The main window: the session manager, the options and layouts, and the buttons that start the
''' caller, the other windows and the remote control's port.
''' </summary>
Public Class MainForm

    Public Sub UpdateMessage(ByVal message As String)
    End Sub

    Public Sub BarcodeDataReceived(ByVal code As String)
    End Sub

    Public Sub EnableControls(ByVal Enable As Boolean)
    End Sub

    Public Sub GetRegularBingoLayouts()
    End Sub

    Public Sub GetQuickBingoLayouts()
    End Sub

    Public Sub FlyerSettings_Print_Button_Click(sender As Object, e As EventArgs) Handles FlyerSettings_Print_Button.Click
    End Sub

End Class
