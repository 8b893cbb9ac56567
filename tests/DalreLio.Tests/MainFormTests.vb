Imports DalreLio

<Collection("UI")>
Public Class MainFormTests

    <Fact>
    Public Sub MainFormOpens()
        UiThread.Run(Sub()
                         Dim form = DalreLio.My.MyProject.Forms.MainForm
                         form.Show()
                         UiThread.Wait(200)
                         Assert.True(form.Visible)
                         Assert.Equal("MainForm", form.Name)
                     End Sub)
    End Sub

End Class
