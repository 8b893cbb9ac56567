' Holds state shared across forms: one serial port for a Bluetooth remote control, mouse and
' layout-editor coordinates, and a structure of edited control measurements. It also holds the
' port's event handlers. Serial events arrive on a background thread, so each handler passes its
' UI work to a form's thread through the delegate types declared here. Incoming data triggers a
' button click on the first caller screen when CallerIsLoaded is set. Otherwise the data is read,
' reported on the main form and discarded.
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb
Imports DirectShowLib
Imports ZXing

Module SubsModule

    ''' <summary>
    ''' WithEvents lets the two Handles clauses below attach to this single shared instance; port
    ''' settings and opening are not done in this module.
    ''' </summary>
    Public WithEvents BlueToothSerialPort As New SerialPort

    Public CurrentMouseLocation As Point

    Public LayoutEditor_XPos As Integer
    Public LayoutEditor_YPos As Integer

    Public CtrlWidth As Integer
    Public CtrlHeight As Integer


    ''' <summary>
    ''' Groups the size, location and font values for one control, with separate locations for
    ''' layouts with and without a flash board and separate welcome, small and large sets for the
    ''' current number.
    ''' </summary>
    Public Structure EditedControlValues
        Dim EditedControl_Name As String
        Dim EditedControl_Size As Size
        Dim EditedControl_NoFlashBoard_Location As Point
        Dim EditedControl_WithFlashBoard_Location As Point
        Dim EditedControl_NoFlashBoard_LocationTopCentre As Point
        Dim EditedControl_WithFlashBoard_LocationTopCentre As Point
        Dim EditedControl_Font As Font
        Dim EditedControl_CurrentNumberSizeWelcome As Size
        Dim EditedControl_CurrentNumberSizeSmall As Size
        Dim EditedControl_CurrentNumberSizeLarge As Size
        Dim EditedControl_CurrentNumberFontWelcome As Font
        Dim EditedControl_CurrentNumberFontSmall As Font
        Dim EditedControl_CurrentNumberFontLarge As Font
        Dim EditedControl_CurrentNumberLocationWelcome As Point
        Dim EditedControl_CurrentNumberLocationSmall As Point
        Dim EditedControl_CurrentNumberLocationLarge As Point
        Dim EditedControl_FlashBoardCellSize As Size
        Dim EditedControl_FlashBoard_XVar As Integer
        Dim EditedControl_FlashBoard_YVar As Integer
        Dim EditedControl_TicketCellSize As Size
    End Structure

    ''' <summary>
    ''' ProcessButtonClicks is used both for the inline lambda and for RemoteControlButtonClick,
    ''' while UpdateTextBox carries one message string.
    ''' </summary>
    Delegate Sub ProcessButtonClicks()
    Delegate Sub UpdateTextBox(ByVal message As String)

    Public Sub Bluetooth_DataError(ByVal sender As Object, ByVal e As SerialErrorReceivedEventArgs) Handles BlueToothSerialPort.ErrorReceived
        Try
            ' The port is closed first, and then the main form's buttons are switched so the user
            ' can reopen it.
            BlueToothSerialPort.Close()
            Dim MainFormControl As MainForm = My.Application.OpenForms("MainForm")
            ' Invoke blocks this serial thread until the UI thread has run the lambda, because
            ' controls may only be changed on the thread that created them.
            MainFormControl.Invoke(New ProcessButtonClicks(Sub()
                                                               MainFormControl.UpdateMessage("Data error. " & MainFormControl.COMPortsComboBox.Text & " disconnected.")
                                                               MainFormControl.OpenComPortsButton.Enabled = True
                                                               MainFormControl.CloseComPortsButton.Enabled = False
                                                           End Sub))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Bluetooth_DataError", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Sub Bluetooth_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles BlueToothSerialPort.DataReceived
        '
        'This function runs in a background thread because it handles a serial port event
        '
        Try
            ' The bytes are not read in this branch, so they remain in the port's input buffer.
            If CallerIsLoaded = True Then
                Dim CallerScreen As CallerScreenClass = AllCallerScreens(0)
                ' BeginInvoke queues the call and returns at once, so the serial thread is not
                ' held while the caller screen handles the press.
                CallerScreen.BeginInvoke(New ProcessButtonClicks(AddressOf CallerScreen.RemoteControlButtonClick))
            Else
                '
                'The caller window is not loaded so discard any data
                '
                Dim MainFormControl As MainForm = My.Application.OpenForms("MainForm")
                ' ReadExisting runs before the call is queued, so the message shows the bytes that
                ' were pending; DiscardInBuffer then drops anything that arrived after that read.
                MainFormControl.BeginInvoke(New UpdateTextBox(AddressOf MainFormControl.UpdateMessage), "Not currently playing bingo so incoming data (" & BlueToothSerialPort.ReadExisting & ") has been discarded.")
                BlueToothSerialPort.DiscardInBuffer()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Bluetooth_DataReceived", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


End Module
