' Lets the user move the layout editor's control panel group box by dragging with the left button
' and resize it by dragging with the right button, pressing on either the box or its information
' text box. MouseDown records the press point and sets Dragging or ResizeCtrl, MouseMove turns
' pointer offsets into position or size changes bounded by the form's client area, and MouseUp
' saves the size and clears both flags. The info button restores a stored size, pulls the box back
' into view and shows the instructions. Every handler reports exceptions in a message box titled
' with its own name.
Imports System.IO.MemoryStream
Imports System.Runtime.Serialization.Formatters.Binary
Imports zxing.QrCode
Imports zxing
Imports zxing.Common

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form



    Private Sub LayoutEditorControlPanelGroupBox_MouseDown(sender As Object, e As MouseEventArgs) Handles LayoutEditorControlPanelGroupBox.MouseDown, LayoutEditorInformationTextBox.MouseDown
        Try
            LayoutEditorControlPanelGroupBox.BringToFront()
            ' Left starts a move and right starts a resize; any other button only brings the box
            ' to the front. Both controls share these handlers, so e.X and e.Y are relative to
            ' whichever control raised the event.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dragging = True
                CurrentMouseLocation.X = e.X
                CurrentMouseLocation.Y = e.Y
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ResizeCtrl = True
                CurrentMouseLocation.X = e.X
                CurrentMouseLocation.Y = e.Y

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(LayoutEditorControlPanelGroupBox_MouseDown), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LayoutEditorControlPanelGroupBox_MouseMove(sender As Object, e As MouseEventArgs) Handles LayoutEditorControlPanelGroupBox.MouseMove, LayoutEditorInformationTextBox.MouseMove
        Try
            If Dragging Then
                ' The anchor stays fixed while dragging because the box moves with the pointer.
                ' For example, pressed at X=10 with the pointer now at X=15, the box moves 5 right
                ' and the pointer is back at X=10 relative to it.
                LayoutEditorControlPanelGroupBox.Left += (e.X - CurrentMouseLocation.X)
                LayoutEditorControlPanelGroupBox.Top += (e.Y - CurrentMouseLocation.Y)


                ' At most one edge is corrected per event, checked left, right, top, bottom. The
                ' box is set one pixel inside that edge and the anchor is shifted by one pixel.
                If LayoutEditorControlPanelGroupBox.Left < ClientRectangle.Left Then
                    LayoutEditorControlPanelGroupBox.Left = ClientRectangle.Left + 1
                    CurrentMouseLocation.X -= 1
                ElseIf LayoutEditorControlPanelGroupBox.Right > ClientRectangle.Right Then
                    LayoutEditorControlPanelGroupBox.Left = ClientRectangle.Right - LayoutEditorControlPanelGroupBox.Width - 1
                    CurrentMouseLocation.X += 1
                ElseIf LayoutEditorControlPanelGroupBox.Top < ClientRectangle.Top Then
                    LayoutEditorControlPanelGroupBox.Top = ClientRectangle.Top + 1
                    CurrentMouseLocation.Y -= 1
                ElseIf LayoutEditorControlPanelGroupBox.Bottom > ClientRectangle.Bottom Then
                    LayoutEditorControlPanelGroupBox.Top = ClientRectangle.Bottom - LayoutEditorControlPanelGroupBox.Height - 1
                    CurrentMouseLocation.Y += 1


                Else
                    ' Repaints only when no edge correction was needed.
                    Refresh()

                End If

            End If

            If ResizeCtrl Then

                ' Width follows the horizontal pointer delta and is undone if the right edge
                ' passes the client width. For example, width 300 with anchor X=290 and pointer
                ' X=310 gives 320, which reverts to 300 if it overflows.
                LayoutEditorControlPanelGroupBox.Width += e.X - CurrentMouseLocation.X

                If LayoutEditorControlPanelGroupBox.Right > (ClientRectangle.Right - ClientRectangle.Left) Then
                    LayoutEditorControlPanelGroupBox.Width -= (e.X - CurrentMouseLocation.X)
                End If

                LayoutEditorControlPanelGroupBox.Height += e.Y - CurrentMouseLocation.Y

                If LayoutEditorControlPanelGroupBox.Bottom > (ClientRectangle.Bottom - ClientRectangle.Top) Then
                    LayoutEditorControlPanelGroupBox.Height -= (e.Y - CurrentMouseLocation.Y)
                End If

                ' The text box fills the group box's client area, less its horizontal margins and
                ' its bottom margin plus 50 pixels in height.
                LayoutEditorInformationTextBox.Size = New Size(
                    LayoutEditorControlPanelGroupBox.ClientSize.Width - LayoutEditorInformationTextBox.Margin.Horizontal,
LayoutEditorControlPanelGroupBox.ClientSize.Height - LayoutEditorInformationTextBox.Margin.Bottom - 50)

                Refresh()
                ' During a resize the anchor is reset on each move, so the next delta is measured
                ' from this event.
                CurrentMouseLocation.X = e.X
                CurrentMouseLocation.Y = e.Y
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(LayoutEditorControlPanelGroupBox_MouseMove), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LayoutEditorControlPanelGroupBox_MouseUp(sender As Object, e As MouseEventArgs) Handles LayoutEditorControlPanelGroupBox.MouseUp, LayoutEditorInformationTextBox.MouseUp
        Try
            ' The current size is stored on every mouse-up, including a press with no movement.
            LayoutEditorControlPanel_WindowSizeSmall = LayoutEditorControlPanelGroupBox.Size
            Dragging = False
            ResizeCtrl = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(LayoutEditorControlPanelGroupBox_MouseUp), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LayoutEditorInfoButton_Click(sender As System.Object, e As System.EventArgs) Handles LayoutEditorInfoButton.Click
        Try


            ' Uses LayoutEditorControlPanel_WindowSize, which is a different field from the one
            ' MouseUp writes.
            LayoutEditorControlPanelGroupBox.Size = LayoutEditorControlPanel_WindowSize
            LayoutEditorControlPanelGroupBox.BringToFront()

            With LayoutEditorControlPanelGroupBox
                ' If the box overruns the parent's right edge, it is narrowed to the form's client
                ' width when wider, then aligned to that edge. The bottom is handled the same way.
                If .Left + .Width > .Parent.ClientRectangle.Right - .Parent.ClientRectangle.Left Then
                    If Me.ClientSize.Width < LayoutEditorControlPanelGroupBox.Width Then
                        LayoutEditorControlPanelGroupBox.Width = Me.ClientSize.Width
                    End If
                    .Left = .Parent.ClientRectangle.Right - .Width
                End If
                If .Top + .Height > .Parent.ClientRectangle.Bottom - .Parent.ClientRectangle.Top Then
                    If Me.ClientSize.Height < LayoutEditorControlPanelGroupBox.Height Then
                        LayoutEditorControlPanelGroupBox.Height = Me.ClientSize.Height
                    End If
                    .Top = .Parent.ClientRectangle.Bottom - .Height
                End If
            End With
            LayoutEditorInformationTextBox.Size = New Size(
                    LayoutEditorControlPanelGroupBox.ClientSize.Width - LayoutEditorInformationTextBox.Margin.Horizontal,
LayoutEditorControlPanelGroupBox.ClientSize.Height - LayoutEditorInformationTextBox.Margin.Bottom - 50)

            LayoutEditorInformationTextBox.Text = EditorInstructionsString
        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(LayoutEditorInfoButton_Click), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


End Class
