' On first display on the primary screen, flags the caller as loaded and puts this form above the
' main form.
Partial Public Class CallerScreenClass
    Inherits Form


    Private Sub Caller_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If isPrimaryScreen Then
                CallerIsLoaded = True
                ' The main form goes back first, so this form ends up on top.
                My.Forms.MainForm.SendToBack()
                Me.BringToFront()
            End If
        Catch ex As Exception
            ' Errors only show a message box and the form stays open.
            MessageBox.Show(ex.Message, "Caller_Shown", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

End Class
