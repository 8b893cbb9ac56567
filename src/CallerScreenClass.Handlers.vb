' Wires and unwires the caller screen's event handlers through a single switch, so that a screen's
' controls route clicks, keys, mouse-ups and paints to this form's handler methods. The
' AddHandlers flag picks one of two mirror-image branches. Within each branch, the primary screen
' also gets its button and keyboard handlers, while every screen gets the mouse-up handlers and
' the 90 flash-board cells. Add and remove calls are meant to come in pairs with the same screen,
' because the delegates are matched by target and method.
Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region " Global Variables "

#End Region

#Region " Functions and Subroutines "

    ''' <summary>
    ''' The handlers are methods of this instance even when CallerScreen is another form, so events
    ''' on a secondary screen run here. Calling it twice with True attaches each handler twice, and
    ''' each then runs twice per event. Removing a handler that was never attached does nothing.
    ''' </summary>
    Private Sub AddOrRemoveHandlers(AddHandlers As Boolean, CallerScreen As CallerScreenClass)

        ' Any failure part-way through is caught below, so handlers attached before the failing
        ' line stay attached.
        Try
            ' Both branches list the same controls in the same order, so a change to one list must
            ' be made to the other or handlers will leak or be left behind.
            If AddHandlers Then
                'None of these events should be added while in LayoutEditorMode
                If CallerScreen.isPrimaryScreen Then
                    ' The buttons, key events and serial-number box exist only as inputs on the
                    ' primary screen, so secondary screens never receive these handlers.
                    AddHandler CallerScreen.ExitButton.Click, AddressOf ExitButton_Click
                    AddHandler CallerScreen.KeyPress, AddressOf Caller_KeyPress
                    AddHandler CallerScreen.KeyUp, AddressOf Caller_KeyUp
                    AddHandler CallerScreen.SpeedMinusButton.Click, AddressOf SpeedMinusButton_Click
                    AddHandler CallerScreen.SpeedPlusButton.Click, AddressOf SpeedPlusButton_Click
                    AddHandler CallerScreen.AutomaticCallingButton.Click, AddressOf AutomaticCallingButton_Click
                    AddHandler CallerScreen.ClaimBingoButton.Click, AddressOf ClaimBingoButton_Click
                    AddHandler CallerScreen.FalseCallButton.Click, AddressOf FalseCallButton_Click
                    AddHandler CallerScreen.GoodCallButton.Click, AddressOf GoodCallButton_Click
                    AddHandler CallerScreen.CheckSNButton.Click, AddressOf CheckSNButton_Click
                    AddHandler CallerScreen.SerialNoInputTextbox.KeyPress, AddressOf SerialNoInputTextbox_KeyPress
                    AddHandler CallerScreen.NextGameButton.Click, AddressOf NextGameButton_Click
                    AddHandler CallerScreen.UndoButton.Click, AddressOf UndoButton_Click
                    AddHandler CallerScreen.RedoButton.Click, AddressOf RedoButton_Click
                    AddHandler CallerScreen.CallerHelpCheckBox.Click, AddressOf CallerHelpCheckBox_Click
                End If

                ' Every screen, primary or not, gets the label and panel mouse-up handlers. Two
                ' labels share CurrentNumberLabel_MouseUp and seven share
                ' LabelColourChanger_MouseUp.
                AddHandler CallerScreen.MouseUp, AddressOf Caller_MouseUp
                AddHandler CallerScreen.CurrentCalledNumberLabel.MouseUp, AddressOf CurrentNumberLabel_MouseUp
                AddHandler CallerScreen.WelcomeLabel.MouseUp, AddressOf CurrentNumberLabel_MouseUp
                AddHandler CallerScreen.PreviousNumberTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.PreviousNumberLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.TotalNumbersTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.TotalNumbersLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.TicketColourTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.GameNumberTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.BingoLingoLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                AddHandler CallerScreen.FlashBoardPanel.MouseUp, AddressOf FlashBoardPanel_MouseUp

                ' This assumes the panel holds at least 90 controls with the cells first. For
                ' example, i = 1 reaches Controls(0) and i = 90 reaches Controls(89). With fewer
                ' controls the index throws, and the message box below reports it.
                For i = 1 To 90
                    AddHandler CallerScreen.FlashBoardPanel.Controls(i - 1).MouseUp, AddressOf FlashBoardGrid_MouseUp
                    ' Paint handlers are attached only outside edit mode, so the cells keep their
                    ' plain drawing while editing.
                    If Not PublicVariablesModule.EditModeActive Then
                        AddHandler CallerScreen.FlashBoardPanel.Controls(i - 1).Paint, AddressOf FlashBoard_Paint
                    End If
                Next
            Else
                'None of these events should be removed while in LayoutEditorMode
                If CallerScreen.isPrimaryScreen Then
                    ' This mirrors the primary-only attach list above, so one Click or key handler
                    ' is removed for each one added.
                    RemoveHandler CallerScreen.ExitButton.Click, AddressOf ExitButton_Click
                    RemoveHandler CallerScreen.KeyPress, AddressOf Caller_KeyPress
                    RemoveHandler CallerScreen.KeyUp, AddressOf Caller_KeyUp
                    RemoveHandler CallerScreen.SpeedMinusButton.Click, AddressOf SpeedMinusButton_Click
                    RemoveHandler CallerScreen.SpeedPlusButton.Click, AddressOf SpeedPlusButton_Click
                    RemoveHandler CallerScreen.AutomaticCallingButton.Click, AddressOf AutomaticCallingButton_Click
                    RemoveHandler CallerScreen.ClaimBingoButton.Click, AddressOf ClaimBingoButton_Click
                    RemoveHandler CallerScreen.FalseCallButton.Click, AddressOf FalseCallButton_Click
                    RemoveHandler CallerScreen.GoodCallButton.Click, AddressOf GoodCallButton_Click
                    RemoveHandler CallerScreen.CheckSNButton.Click, AddressOf CheckSNButton_Click
                    RemoveHandler CallerScreen.SerialNoInputTextbox.KeyPress, AddressOf SerialNoInputTextbox_KeyPress
                    RemoveHandler CallerScreen.NextGameButton.Click, AddressOf NextGameButton_Click
                    RemoveHandler CallerScreen.UndoButton.Click, AddressOf UndoButton_Click
                    RemoveHandler CallerScreen.RedoButton.Click, AddressOf RedoButton_Click
                    RemoveHandler CallerScreen.CallerHelpCheckBox.Click, AddressOf CallerHelpCheckBox_Click
                End If

                ' Every screen loses its mouse-up handlers here, matching the unconditional attach
                ' list.
                RemoveHandler CallerScreen.MouseUp, AddressOf Caller_MouseUp
                RemoveHandler CallerScreen.CurrentCalledNumberLabel.MouseUp, AddressOf CurrentNumberLabel_MouseUp
                RemoveHandler CallerScreen.WelcomeLabel.MouseUp, AddressOf CurrentNumberLabel_MouseUp
                RemoveHandler CallerScreen.PreviousNumberTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.PreviousNumberLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.TotalNumbersTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.TotalNumbersLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.TicketColourTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.GameNumberTextLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.BingoLingoLabel.MouseUp, AddressOf LabelColourChanger_MouseUp
                RemoveHandler CallerScreen.FlashBoardPanel.MouseUp, AddressOf FlashBoardPanel_MouseUp

                ' This uses the same 0 to 89 index walk as the attach loop, so it has the same
                ' requirement of 90 cells.
                For i = 1 To 90
                    RemoveHandler CallerScreen.FlashBoardPanel.Controls(i - 1).MouseUp, AddressOf FlashBoardGrid_MouseUp
                    ' The remove branch reads the edit-mode flag again when it runs. Paint
                    ' handlers therefore come off only if the flag holds the same value it had
                    ' when they were attached.
                    If Not PublicVariablesModule.EditModeActive Then
                        RemoveHandler CallerScreen.FlashBoardPanel.Controls(i - 1).Paint, AddressOf FlashBoard_Paint
                    End If
                Next

            End If

        Catch ex As Exception
            ' The error is shown to the user with the method name as the title and is not
            ' rethrown, so the caller continues as if the call had succeeded.
            MessageBox.Show(ex.Message, "AddOrRemoveHandlers", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

#End Region

End Class
