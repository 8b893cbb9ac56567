''' <summary>
''' Shows a welcome dialog that centres itself on the first screen and only lets the user proceed
''' after ticking an acknowledgement checkbox. Proceeding writes intVersionNumber to the user
''' settings and closes the form. Quitting closes the form and sets the shared QuitNow flag. Each
''' handler catches any exception and shows its message in a box titled with the handler's name.
''' </summary>
Public Class WelcomeForm
    Private Sub WelcomeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Me.Icon = My.Resources.DalreLioIcon

            ' Centres the form on the first entry of AllMyScreens. For example, a screen 1920 wide
            ' and a form 600 wide give Left = (1920 - 600) / 2 = 660. CInt rounds the Double
            ' result of the division when the difference is odd.
            Me.Left = CInt((AllMyScreens(0).Bounds.Width - Me.Width) / 2)
            Me.Top = CInt((AllMyScreens(0).Bounds.Height - Me.Height) / 2)
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "WelcomeForm_Load",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub WelcomeProceedButton_Click(sender As Object, e As EventArgs) Handles WelcomeProceedButton.Click
        Try

            ' In the code shown, the VersionNumber setting is written only here, and this button
            ' can only be clicked once the checkbox has enabled it.
            My.Settings.VersionNumber = intVersionNumber
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "WelcomeProceedButton_Click",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub WelcomeIUnderstandCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles WelcomeIUnderstandCheckBox.CheckedChanged
        Try
            ' The button's state follows the checkbox both ways, so unticking the box disables
            ' Proceed again.
            If WelcomeIUnderstandCheckBox.Checked Then
                WelcomeProceedButton.Enabled = True
            Else
                WelcomeProceedButton.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                            "WelcomeIUnderstandCheckBox_CheckedChanged",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub QuitButton_Click(sender As Object, e As EventArgs) Handles QuitButton.Click
        Try
            Me.Close()
            ' Calling Close doesn't end this handler, so QuitNow is still set to True once the
            ' form has closed.
            QuitNow = True
        Catch ex As Exception
            MessageBox.Show(ex.Message,
                                                        "QuitButton_Click",
                                                        MessageBoxButtons.OK,
                                                        MessageBoxIcon.Information)
        End Try
    End Sub
End Class
