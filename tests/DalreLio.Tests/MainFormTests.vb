''' <summary>
''' Opens the main window through Session.Main on the shared UI thread, waits briefly, then checks
''' it is visible, is named MainForm and holds 11 controls in its button table.
''' </summary>
<Collection("UI")>
Public Class MainFormTests

    <Fact>
    Public Sub MainFormOpens()
        UiThread.Run(Sub()
                         Dim Form = Session.Main()
                         UiThread.Wait(200)
                         Assert.True(Form.Visible)
                         Assert.Equal("MainForm", Form.Name)
                         Assert.Equal(11, Form.ButtonsTableLayoutPanel.Controls.Count)
                     End Sub)
    End Sub

End Class
