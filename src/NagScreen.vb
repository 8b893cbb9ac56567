''' <summary>
''' Displays a reminder form that closes itself after ten seconds and then hands control back to the
''' first screen in the shared caller-screen list. Closing resets the shared loop counter to zero
''' and re-enables that screen's timer. A call is started only when manual calling is off. Any
''' exception is shown in a message box.
''' </summary>
Public Class NagScreen
    Private Sub Nag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.DalreLioIcon
            NagReminderLabel.Image = My.Resources.TitleLabelImage64x64
            NagScreenTimer.Enabled = True
            ' Ten seconds between ticks, so the first tick ends the reminder.
            NagScreenTimer.Interval = 10000
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Nag MyBase.Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub NagScreenTimer_Tick(sender As Object, e As EventArgs) Handles NagScreenTimer.Tick
        'Stop timer
        Try
            NagScreenTimer.Enabled = False
            ' Work below still runs after Close because the handler continues to its end.
            Me.Close()
            PublicVariablesModule.TimeLoop = 0
            PublicVariablesModule.AllCallerScreens(0).DisplayNagScreen_Timer.Enabled = True
            If PublicVariablesModule.ManualCallingFlag = False Then
                PublicVariablesModule.AllCallerScreens(0).CallNow()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "NagTimer.Tick", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub NagWebsiteLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles NagWebsiteLinkLabel.LinkClicked
        Try
            NagWebsiteLinkLabel.LinkVisited = True
            ' Opens the website with the default handler for the address.
            System.Diagnostics.Process.Start("https://www.gamecall.example")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "NagWebSiteLinkLabel.LinkClicked", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
