''' <summary>
''' Shows a what's-new dialog. On load it sets its title label image and window icon from the
''' project resources, and the dismiss button closes it. Both handlers catch any exception and
''' report it in a message box titled with the handler's name.
''' </summary>
Public Class WhatsNew

    Private Sub WhatsNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            WhatsNewTitleLabel.Image = My.Resources.TitleLabelImage64x64
            Me.Icon = My.Resources.DalreLioIcon
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "WhatsNew_Load",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub WhatsNewDismissButton_Click(sender As Object, e As EventArgs) Handles WhatsNewDismissButton.Click
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "WhatsNewDismissButton_Click",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub
End Class
