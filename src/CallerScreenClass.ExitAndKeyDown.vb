' Shuts down the caller screen and handles its keyboard input. When the form is closing, it
' decides whether to ask the user to confirm leaving a game, writes log entries based on the
' snowball full-house state, disposes the ticket bitmap, stops every timer, re-shows cells in the
' main form's session manager table and detaches handlers from the non-primary screens. After the
' form has closed, it clears the loaded flag, re-enables the main form and sends a session-ended
' message over the serial port. Outside edit mode, key presses toggle help or speech. In edit
' mode, they move, resize or re-font LastControlEdited on whichever screen holds it, then record
' the change through UpdateEditedVariables.
Partial Public Class CallerScreenClass
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' Close raises FormClosing, which may cancel the close, and then FormClosed, so this handler
    ''' only starts the sequence.
    ''' </summary>
    Public Sub ExitButton_Click(sender As Object, e As EventArgs)
        Try 'Everything about exiting the game will be written in FormClosing
            Close()
        Catch ex As Exception
            ' The method name is used as the caption so the message shows where the error came
            ' from.
            MessageBox.Show(ex.Message, NameOf(ExitButton_Click), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub

#End Region

#Region "Handles"

    ''' <summary>
    ''' Any path that sets e.Cancel leaves through Exit Sub before the cleanup below, so a cancelled
    ''' close leaves the bitmap, timers and handlers untouched.
    ''' </summary>
    Private Sub CallerScreenClass_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Audio is stopped first, so it ends even when the user later cancels the close.
            My.Computer.Audio.Stop()

            'Check to see if the game has finished before quitting
            If (My.Settings.TicketType_RegularBingo <> 4) And My.Settings.PlayingRegularBingo Or (My.Settings.TicketType_QuickBingo <> 4) And Not My.Settings.PlayingRegularBingo Then
                ' This branch runs when the ticket type setting for the active mode is not 4.
                ' Because And binds tighter than Or, each type is tested only with its own mode.
                ' Here any of five visible game buttons, FalseCallButton included, means a game is
                ' still running.
                If (GoodCallButton.Visible = True) Or (FalseCallButton.Visible = True) Or (NextGameButton.Visible = True) Or (ClaimBingoButton.Visible = True) Or (AutomaticCallingButton.Visible = True) Then
                    ' Button2 makes No the default answer. Only No cancels; Yes falls through to
                    ' the cleanup.
                    If MessageBox.Show(StringsModule.strGameNotFinished, StringsModule.strGameNotFinishedCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        e.Cancel = True 'They wanted to stay in the game
                        Exit Sub
                    End If
                End If
            Else
                ' This is the ticket-type-4 branch. FalseCallButton is not part of this test.
                If (GoodCallButton.Visible = True) Or (NextGameButton.Visible = True) Or (ClaimBingoButton.Visible = True) Or (AutomaticCallingButton.Visible = True) Then
                    ' When the call count equals the snowball number for the active mode and Next
                    ' Game is hidden, these two branches skip the question, and closing continues
                    ' without a prompt.
                    If My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.RegularSnowballNumber And Not NextGameButton.Visible Then
                        'Stay in the game!
                    ElseIf Not My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.QuickSnowballNumber And Not NextGameButton.Visible Then
                        'Stay in the game
                    Else
                        ' Same confirmation as the other branch. No cancels and returns before any
                        ' logging or cleanup.
                        If MessageBox.Show(StringsModule.strGameNotFinished, StringsModule.strGameNotFinishedCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            e.Cancel = True 'They wanted to stay in the game
                            Exit Sub
                        End If
                    End If
                End If

                'Check full house snowball games
                'If its full house quick
                If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Then
                    'Just exit
                    WriteLog("ExitButton", "Other", True, True, True)
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled > My.Settings.RegularSnowballNumber Then
                    'False this is an unfinished tournament session. Take the person back to the main menu
                    WriteLog("ExitButton", "Other", True, True, False)
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And Not My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                    ' The quick-mode cases mirror the regular ones. At or below
                    ' QuickSnowballNumber the last flag is True, and above it the flag is False.
                    WriteLog("ExitButton", "Other", True, True, True) 'Just exit saying they exited.
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And Not My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled > My.Settings.QuickSnowballNumber Then
                    'False this is an unfinished tournament session. Take the person back to the main menu.
                    WriteLog("ExitButton", "Other", True, True, False)
                ElseIf CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And Not My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                    'Just exit saying they exited.
                    WriteLog("ExitButton", "Other", True, True, True)
                ElseIf CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And Not My.Settings.PlayingRegularBingo And My.Settings.SnowballGame And TotalNumbersCalled > My.Settings.QuickSnowballNumber Then
                    'False this is an unfinished tournament session. Send them back to the main menu
                    WriteLog("ExitButton", "Other", True, True, False)
                Else
                    ' Reached for non-snowball games, for modes other than the listed full-house
                    ' tags, and for regular free-square games, which have no branch of their own.
                    ' The whole WriteLog chain runs only in the ticket-type-4 branch.
                    WriteLog("ExitButton", "Other", True, False, False) 'Exit the game. The game has finished
                End If
            End If

            ' Disposal happens only after the user can no longer cancel. Disposing before the
            ' prompt would leave a live screen with a dead bitmap.
            TicketBitmap.Dispose()

            ' Every screen timer is stopped so that none ticks against a closed form.
            AutoCallTimer.Enabled = False
            CountDownTimer.Enabled = False
            CurrentNumberFlasher.Enabled = False
            GridFlashTimer.Enabled = False
            DisplayNagScreen_Timer.Enabled = False
            SpeedBoxVanishTimer.Enabled = False
            StopDoubleClickTimer.Enabled = False
            WinningLineFlashTimer.Enabled = False
            GameLabelInfoChangeTimer.Enabled = False

            ' i runs from 1 to RowCount - 1 and addresses row i - 1, so rows 0 to RowCount - 2 are
            ' touched and the last row is skipped. For example, RowCount 5 gives rows 0 to 3. Each
            ' of those rows must hold a control in columns 11 and 12.
            For i As Integer = 1 To MainForm.SessionManagerTableLayoutPanel.RowCount - 1 Step 1
                'Unloading the form might just re-enable all of them
                MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(12, i - 1).Visible = True
                ' Column 11 is re-shown together with column 12 for the same row.
                MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(11, i - 1).Visible = True
            Next

            ' This second entry is written on every completed close path, after any
            ' branch-specific entry above.
            WriteLog("ExitButton", "", False, False, False)

            For Each additionalscreen In AllCallerScreens
                ' Screens flagged as primary are skipped. Only the others have their handlers
                ' removed through AddOrRemoveHandlers(False, ...).
                If additionalscreen.isPrimaryScreen = False Then
                    AddOrRemoveHandlers(False, additionalscreen)
                End If
            Next
        Catch ex As Exception
            ' e.Cancel is not set here, so after an error the form still closes, but any cleanup
            ' steps after the failing line are skipped.
            MessageBox.Show(ex.Message, NameOf(CallerScreenClass_FormClosing), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' This runs only once the close has gone through, so it never sees a cancelled close.
    ''' </summary>
    Private Sub Caller_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The loaded flag is cleared before the main form's controls come back.
            CallerIsLoaded = False
            ' The main form is re-enabled here rather than in FormClosing, because FormClosing can
            ' still be cancelled.
            MainForm.EnableControls(True) 'So the screen is only activated once closed

            ' The message is sent only if the port is open and the Carrier Detect line is held.
            ' Otherwise nothing is written and no error is raised.
            If BlueToothSerialPort.IsOpen Then
                If BlueToothSerialPort.CDHolding Then
                    'Try to write the exit message if it can
                    BlueToothSerialPort.Write("Session = Ended~")
                    ' The close-ports button is enabled only after a successful write attempt, and
                    ' only if it was disabled.
                    If MainForm.CloseComPortsButton.Enabled = False Then MainForm.CloseComPortsButton.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' This handler uses the Information icon, unlike the Error icon used in FormClosing.
            MessageBox.Show(ex.Message, NameOf(Caller_FormClosed), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Every key press ends with UpdateEditedVariables in edit mode, even for keys that change
    ''' nothing.
    ''' </summary>
    Private Sub Caller_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            ' Outside edit mode only F1 and S are acted on. Every other key returns here.
            If EditModeActive = False Then
                ' F1 toggles the help check box and the tooltip together, so they are always shown
                ' or hidden as a pair.
                If e.KeyCode = Keys.F1 Then
                    If CallerHelpCheckBox.Visible = False Then
                        CallerHelpCheckBox.Visible = True
                        CallerToolTip.Active = True
                    Else
                        CallerHelpCheckBox.Visible = False
                        CallerToolTip.Active = False
                    End If
                ElseIf e.KeyCode = Keys.S Then 'S is for speech
                    ' S flips UseSpeech each time it is pressed.
                    If My.Settings.UseSpeech = True Then
                        My.Settings.UseSpeech = False
                    ElseIf My.Settings.UseSpeech = False Then
                        My.Settings.UseSpeech = True
                    End If
                End If
                Exit Sub 'We aren't in edit mode so don't do anything else
            End If

            ' The target screen is the parent of LastControlEdited, or its grandparent when the
            ' parent is a Panel or GroupBox. Only one level of container is handled, and CType
            ' throws if the resolved parent is not a CallerScreenClass.
            Dim scrnEdit As CallerScreenClass
            Dim ParentCheck As Control = LastControlEdited.Parent
            If TypeOf ParentCheck Is Panel Or TypeOf ParentCheck Is GroupBox Then
                scrnEdit = CType(ParentCheck.Parent, CallerScreenClass)
            Else
                scrnEdit = CType(LastControlEdited.Parent, CallerScreenClass)
            End If

            If LastControlEdited Is Nothing Then Return

            ' cellSize is the per-press step for resizing the flashboard and the ticket. For other
            ' controls it stays 0 x 0.
            Dim cellSize As New Size
            ' Both flags are reset so that each key press sets at most one of them. The checks
            ' after the key branches depend on this.
            scrnEdit.ResizeCtrl = False
            scrnEdit.Dragging = False
            If LastControlEdited Is scrnEdit.FlashBoardPanel Then
                ' The flashboard steps 5 pixels wide, with the height taken from its cell ratio.
                cellSize.Width = 5
                ' The Double result is rounded into an Integer. For example, a ratio of 2 gives
                ' 2.5, which banker's rounding turns into 2.
                cellSize.Height = cellSize.Width / FlashBoard_CellSizeRatio
            ElseIf LastControlEdited Is scrnEdit.TicketLabel Then
                'With a true bingo ticket you only have to expand/shrink by 2 pixels not 5
                If My.Settings.PlayingRegularBingo Then
                    ' A regular ticket steps 2 x 2, which is already even.
                    cellSize.Width = 2
                    cellSize.Height = 2
                Else
                    cellSize.Width = 5
                    ' A quick ticket starts from 5 pixels wide. The evening loops below then
                    ' reduce that width to 4.
                    cellSize.Height = cellSize.Width / Ticket_CellSizeRatio
                End If

                'Height and width must be even to match bingo cards
                If cellSize.Height Mod 2 <> 0 Then
                    ' An odd height is lowered to the next even value, so 5 becomes 4 and 3
                    ' becomes 2. Only the ticket goes through these loops.
                    Do
                        cellSize.Height -= 1
                    Loop Until cellSize.Height Mod 2 = 0
                End If
                ' The width is evened the same way, so the quick width step of 5 ends up as 4.
                If cellSize.Width Mod 2 <> 0 Then
                    Do
                        cellSize.Width -= 1
                    Loop Until cellSize.Width Mod 2 = 0
                End If
            End If
            ' Ctrl with an arrow moves the control 1 pixel. Setting Dragging makes the check after
            ' the branches record the new position.
            If e.Control = True And e.KeyCode = Keys.Down Then
                LastControlEdited.Top += 1
                Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                scrnEdit.Dragging = True
            ElseIf e.Control = True And e.KeyCode = Keys.Up Then
                LastControlEdited.Top -= 1
                Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                scrnEdit.Dragging = True
            ElseIf e.Control = True And e.KeyCode = Keys.Right Then
                LastControlEdited.Left += 1
                Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                scrnEdit.Dragging = True
            ElseIf e.Control = True And e.KeyCode = Keys.Left Then
                LastControlEdited.Left -= 1
                Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                scrnEdit.Dragging = True
            ElseIf e.Alt = True And e.KeyCode = Keys.Right Then
                ' Alt with an arrow resizes. Plain controls change by 1 pixel. The flashboard and
                ' ticket are left at their size here and are rebuilt later from cellSize.
                If LastControlEdited IsNot scrnEdit.FlashBoardPanel And LastControlEdited IsNot scrnEdit.TicketLabel Then LastControlEdited.Width += 1
                scrnEdit.ResizeCtrl = True
            ElseIf e.Alt = True And e.KeyCode = Keys.Left Then
                If LastControlEdited IsNot scrnEdit.FlashBoardPanel And LastControlEdited IsNot scrnEdit.TicketLabel Then
                    LastControlEdited.Width -= 1
                Else 'Make the ratio the same as the grid variable
                    ' Shrinking negates the step, so (5, 2) becomes (-5, -2). The later size
                    ' checks then add a negative amount.
                    cellSize.Width = -cellSize.Width
                    cellSize.Height = -cellSize.Height
                End If
                scrnEdit.ResizeCtrl = True
            ElseIf e.Alt = True And e.KeyCode = Keys.Down Then
                If LastControlEdited IsNot scrnEdit.FlashBoardPanel And LastControlEdited IsNot scrnEdit.TicketLabel Then LastControlEdited.Height += 1
                scrnEdit.ResizeCtrl = True
            ElseIf e.Alt = True And e.KeyCode = Keys.Up Then
                If LastControlEdited IsNot scrnEdit.FlashBoardPanel And LastControlEdited IsNot scrnEdit.TicketLabel Then
                    LastControlEdited.Height -= 1
                Else 'Make the ratio the same as the grid variable
                    cellSize.Width = -cellSize.Width
                    cellSize.Height = -cellSize.Height
                End If
                scrnEdit.ResizeCtrl = True
            ElseIf e.KeyCode = Keys.F Then 'Font change
                ' F opens the target screen's font dialog. Cancelling the dialog changes nothing.
                If scrnEdit.CallerFontDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The global-font check box on the first screen decides whether only the
                    ' selected control or every control on the form gets the new font.
                    If AllCallerScreens(0).LayoutEditorGlobalFontCheckbox.Checked = False Then
                        If LastControlEdited Is scrnEdit.TicketLabel Then
                            scrnEdit.TicketLabel.Font = scrnEdit.CallerFontDialog.Font
                            ' The ticket's fonts are reapplied and CheckTheTicket is run, so the
                            ' ticket is redrawn with the new font.
                            scrnEdit.SetTicketLabelFonts(scrnEdit.CallerFontDialog.Font, scrnEdit.CallerFontDialog.Font.Style)
                            CheckTheTicket()
                        ElseIf LastControlEdited Is scrnEdit.FlashBoardPanel Then
                            'Bingo board current number text size is just the same as last control edited
                            scrnEdit.FlashBoardPanel.Font = New Font(scrnEdit.CallerFontDialog.Font.FontFamily, scrnEdit.CallerFontDialog.Font.Size, scrnEdit.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                            scrnEdit.BingoBoardNonCurrentNumber_FontSize = scrnEdit.CallerFontDialog.Font.Size
                            ' The current-number size is kept 10 points above the other numbers.
                            ' For example, 20 gives 30.
                            scrnEdit.BingoBoardCurrentNumber_FontSize = scrnEdit.BingoBoardNonCurrentNumber_FontSize + 10 'We want to keep the scale the same.
                            scrnEdit.BingoBoardPanelControlsFontStyle = scrnEdit.CallerFontDialog.Font.Style

                            'Reset the bingo board items
                            For i As Integer = 1 To 90
                                ' The flashboard's first 90 child controls, indexes 0 to 89, are
                                ' treated as the number cells.
                                scrnEdit.FlashBoardPanel.Controls(i - 1).Font = New Font(scrnEdit.FlashBoardPanel.Font.FontFamily, scrnEdit.BingoBoardNonCurrentNumber_FontSize, scrnEdit.BingoBoardPanelControlsFontStyle, GraphicsUnit.Point)
                            Next
                        Else
                            LastControlEdited.Font = New Font(scrnEdit.CallerFontDialog.Font.FontFamily, scrnEdit.CallerFontDialog.Font.Size, scrnEdit.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                        End If

                        ' The edit is recorded with the first flag set. Every font change in this
                        ' handler uses this same flag pattern.
                        scrnEdit.UpdateEditedVariables(LastControlEdited, True, False, False, scrnEdit)
                    Else
                        ' This loop walks this form's own top-level controls. The ticket and
                        ' flashboard are matched against the target screen's instances.
                        For Each Ctrl As Control In Controls
                            'Target all the controls on the screen (Only their font settings) and assign the new font to them
                            If Ctrl IsNot LayoutEditorControlPanelGroupBox Then    'We do want to see what we're doing though.
                                'Update the label control
                                If Ctrl Is scrnEdit.TicketLabel Then
                                    scrnEdit.TicketLabel.Font = scrnEdit.CallerFontDialog.Font
                                    scrnEdit.SetTicketLabelFonts(scrnEdit.CallerFontDialog.Font, scrnEdit.CallerFontDialog.Font.Style)
                                    CheckTheTicket()
                                ElseIf Ctrl Is scrnEdit.FlashBoardPanel Then
                                    scrnEdit.FlashBoardPanel.Font = New Font(scrnEdit.CallerFontDialog.Font.FontFamily, scrnEdit.FlashBoardPanel.Font.Size, scrnEdit.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                    scrnEdit.BingoBoardPanelControlsFontStyle = scrnEdit.CallerFontDialog.Font.Style

                                    'Reset the bingo board items
                                    For i As Integer = 1 To 90
                                        scrnEdit.FlashBoardPanel.Controls(i - 1).Font = New Font(scrnEdit.FlashBoardPanel.Font.FontFamily, scrnEdit.BingoBoardNonCurrentNumber_FontSize, scrnEdit.BingoBoardPanelControlsFontStyle, GraphicsUnit.Point)
                                    Next
                                Else
                                    ' Other controls keep their own size and take only the new
                                    ' family and style. Their direct children are updated the same
                                    ' way, one level deep.
                                    Ctrl.Font = New Font(scrnEdit.CallerFontDialog.Font.FontFamily, Ctrl.Font.Size, scrnEdit.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                    Editor_UpdatePosition(Ctrl, scrnEdit.CallerFontDialog)

                                    For Each c As Control In Ctrl.Controls
                                        c.Font = New Font(scrnEdit.CallerFontDialog.Font.FontFamily, c.Font.Size, scrnEdit.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                        scrnEdit.UpdateEditedVariables(c, True, False, False, scrnEdit)
                                    Next

                                End If
                            End If
                            ' Every control on the form is recorded here, including the excluded
                            ' editor group box.
                            scrnEdit.UpdateEditedVariables(Ctrl, True, False, False, scrnEdit)
                        Next
                    End If
                End If
                ' Both flags are cleared after a font change, so the move and resize steps below
                ' are skipped.
                scrnEdit.Dragging = False
                scrnEdit.ResizeCtrl = False
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 in edit mode restores the first screen's editor panel to its stored size and
                ' brings it to the front.
                AllCallerScreens(0).LayoutEditorControlPanelGroupBox.Size = LayoutEditorControlPanel_WindowSize
                ' The text box fills the panel's client area, less its horizontal margins, and in
                ' height less its bottom margin and 50 more pixels. For example, a 300 x 200
                ' client area with margins of 6 horizontal and 3 bottom gives 294 x 147.
                AllCallerScreens(0).LayoutEditorInformationTextBox.Size = New Drawing.Size(AllCallerScreens(0).LayoutEditorControlPanelGroupBox.ClientSize.Width - AllCallerScreens(0).LayoutEditorInformationTextBox.Margin.Horizontal, AllCallerScreens(0).LayoutEditorControlPanelGroupBox.ClientSize.Height - AllCallerScreens(0).LayoutEditorInformationTextBox.Margin.Bottom - 50)
                AllCallerScreens(0).LayoutEditorControlPanelGroupBox.BringToFront()
            End If

            ' After a move, Dragging is cleared before the position is recorded with the second
            ' flag.
            If scrnEdit.Dragging = True Then
                scrnEdit.Dragging = False
                scrnEdit.UpdateEditedVariables(LastControlEdited, False, True, False, scrnEdit)
            End If

            If scrnEdit.ResizeCtrl = True Then
                ' Panels and group boxes are resized in this branch. The ticket label and all
                ' other controls are handled in the later branches.
                If TypeOf LastControlEdited Is Panel Or TypeOf LastControlEdited Is GroupBox Then
                    If LastControlEdited Is scrnEdit.FlashBoardPanel Then
                        'We have to keep the size ratio constant and not go overboard the borders
                        Dim CalculateWidth As Byte
                        Dim CalculateHeight As Byte
                        ' These are the cells across and down for each flashboard layout, for
                        ' example 15 x 6 for regular layout 2. A layout value outside 1 to 4
                        ' (regular) or 5 to 6 (quick) leaves both at 0, so the size checks below
                        ' add nothing.
                        If My.Settings.PlayingRegularBingo Then
                            If My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 1 Then
                                CalculateWidth = FlashBoardBorderWidth
                                CalculateHeight = 9
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 2 Then
                                CalculateWidth = 15
                                CalculateHeight = 6
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 3 Then
                                CalculateWidth = 9
                                CalculateHeight = FlashBoardBorderWidth
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 4 Then
                                CalculateWidth = 6
                                CalculateHeight = 15
                            End If
                        Else
                            If My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout = 5 Then
                                CalculateWidth = 16
                                CalculateHeight = 5
                            ElseIf My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout = 6 Then
                                CalculateWidth = 8
                                CalculateHeight = FlashBoardBorderWidth
                            End If
                        End If

                        Dim isValidHSize As Boolean
                        Dim isValidVSize As Boolean
                        ' The right edge plus one step for every column must stay inside the
                        ' parent's client width. For example, with Right at 700, 15 columns and a
                        ' step of 5, 775 must be less than that width.
                        If LastControlEdited.Right + (CalculateWidth * cellSize.Width) < LastControlEdited.Parent.ClientRectangle.Right - LastControlEdited.Parent.ClientRectangle.Left Then
                            isValidHSize = True
                        End If

                        If LastControlEdited.Bottom + (CalculateHeight * cellSize.Height) < LastControlEdited.Parent.ClientRectangle.Bottom - LastControlEdited.Parent.ClientRectangle.Top Then
                            isValidVSize = True
                        End If
                        ' The cell size changes by one step only when both edges fit and the
                        ' resulting width and height stay above MinimumSize.
                        If isValidHSize And isValidVSize Then
                            'Adjust the bingo boards cellsize
                            If LastControlEdited.Width + (CalculateWidth * cellSize.Width) > LastControlEdited.MinimumSize.Width And LastControlEdited.Height + (CalculateHeight * cellSize.Height) > LastControlEdited.MinimumSize.Height Then scrnEdit.Editor_FlashBoard_CellSize = New Size(scrnEdit.Editor_FlashBoard_CellSize.Width + cellSize.Width, scrnEdit.Editor_FlashBoard_CellSize.Height + cellSize.Height)
                        End If
                        ' The panel is hidden while all 90 cells are resized and is shown again
                        ' after layout, so the in-between states are not painted.
                        scrnEdit.FlashBoardPanel.Visible = False
                        For i = 1 To 90
                            scrnEdit.FlashBoardPanel.Controls(i - 1).Size = scrnEdit.Editor_FlashBoard_CellSize
                        Next
                        ' Controls(1) stands for every cell, since all 90 were just given the same
                        ' size. A 40 x 30 cell on a 15 x 6 layout gives 620 x 200, which includes
                        ' the 20-pixel padding.
                        scrnEdit.FlashBoardPanel_Size = New Size(scrnEdit.FlashBoardPanel.Controls(1).Width * CalculateWidth + 20, scrnEdit.FlashBoardPanel.Controls(1).Height * CalculateHeight + 20)

                        'Calculate the position of each of the boards according to the size of the prompt panel
                        scrnEdit.FlashBoard_XVar = scrnEdit.FlashBoardPanel_Size.Width / 2 - scrnEdit.FlashBoardPanel.Controls(1).Width / 2 - (scrnEdit.FlashBoardPanel_Size.Width - (scrnEdit.FlashBoardPanel.Controls(1).Width * CalculateWidth)) / 2
                        ' Both offsets reduce to a cell size times (cells - 1) / 2, whatever the
                        ' panel size. For a 40-wide cell across 15 columns, that is 280.
                        scrnEdit.FlashBoard_YVar = scrnEdit.FlashBoardPanel_Size.Height / 2 - scrnEdit.FlashBoardPanel.Controls(1).Height / 2 - (scrnEdit.FlashBoardPanel_Size.Height - (scrnEdit.FlashBoardPanel.Controls(1).Height * CalculateHeight)) / 2
                        ' The copies take the same values at the same moment as the offsets they
                        ' mirror.
                        scrnEdit.FlashBoard_XVar_Copy = scrnEdit.FlashBoard_XVar
                        scrnEdit.FlashBoard_YVar_Copy = scrnEdit.FlashBoard_YVar
                        scrnEdit.FlashBoardPanel.Size = scrnEdit.FlashBoardPanel_Size

                        ' The flashboard is laid out only after the panel size and offsets are
                        ' set.
                        LayoutTheFlashboard(scrnEdit)

                        scrnEdit.FlashBoardPanel.Visible = True
                        Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                        scrnEdit.Refresh() 'Refresh the screen
                    Else
                        ' This reverses the 1-pixel growth whenever the panel would extend past
                        ' its parent.
                        If LastControlEdited.Right > LastControlEdited.Parent.ClientRectangle.Right - LastControlEdited.Parent.ClientRectangle.Left Then LastControlEdited.Width -= 1
                        If LastControlEdited.Bottom > LastControlEdited.Parent.ClientRectangle.Bottom - LastControlEdited.Parent.ClientRectangle.Top Then LastControlEdited.Height -= 1
                        For Each Ctrl As Control In LastControlEdited.Controls
                            ' A child touching the right edge is moved 1 pixel left. Once it is at
                            ' Left 2, resizing stops and the panel is set to the child's width
                            ' plus 4. A 100-wide child gives a width of 104, with a 2-pixel margin
                            ' on each side.
                            If Ctrl.Right >= LastControlEdited.Width Then
                                If Ctrl.Left > 2 Then
                                    Ctrl.Left -= 1
                                Else
                                    scrnEdit.ResizeCtrl = False
                                    ' Exit For stops at the first blocking child, so the other
                                    ' children are not adjusted on this press.
                                    LastControlEdited.Width = Ctrl.Width + 4
                                    Ctrl.Left = 2
                                    Exit For
                                End If
                            End If
                            ' Vertical sizing follows the same rule using Top, Bottom and Height.
                            If Ctrl.Bottom >= LastControlEdited.Height Then
                                If Ctrl.Top > 2 Then
                                    Ctrl.Top -= 1
                                Else
                                    scrnEdit.ResizeCtrl = False
                                    LastControlEdited.Height = Ctrl.Height + 4
                                    Ctrl.Top = 2
                                    Exit For
                                End If
                            End If
                        Next
                        ' The panel is refreshed so its moved children are repainted before the
                        ' position update.
                        LastControlEdited.Refresh()
                        Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                    End If
                ElseIf LastControlEdited Is scrnEdit.TicketLabel Then
                    'Size the ticket label for single line and snowball games
                    Dim CalculateWidth As Byte
                    ' The ticket is measured as 9 x 3 cells in regular mode and 4 x 4 in quick
                    ' mode.
                    Dim CalculateHeight As Byte
                    If My.Settings.PlayingRegularBingo Then
                        CalculateWidth = 9
                        CalculateHeight = 3
                    Else
                        CalculateWidth = 4
                        CalculateHeight = 4
                    End If

                    Dim isValidHSize As Boolean
                    Dim isValidVSize As Boolean
                    If LastControlEdited.Right + (CalculateWidth * cellSize.Width) < LastControlEdited.Parent.ClientRectangle.Right - LastControlEdited.Parent.ClientRectangle.Left Then
                        isValidHSize = True
                    End If
                    If LastControlEdited.Bottom + (CalculateHeight * cellSize.Height) < LastControlEdited.Parent.ClientRectangle.Bottom - LastControlEdited.Parent.ClientRectangle.Top Then
                        isValidVSize = True
                    End If
                    If isValidHSize And isValidVSize Then
                        ' The ticket cell size changes by the step only when the ticket still fits
                        ' inside its parent and stays above MinimumSize.
                        If LastControlEdited.Width + (CalculateWidth * cellSize.Width) > LastControlEdited.MinimumSize.Width And LastControlEdited.Height + (CalculateHeight * cellSize.Height) > LastControlEdited.MinimumSize.Height Then
                            scrnEdit.TicketCellWidth += cellSize.Width
                            scrnEdit.TicketCellHeight += cellSize.Height
                        End If
                    End If

                    ' Comparing against the last stored cell size skips the rebuild when a press
                    ' was refused by the checks above.
                    If scrnEdit.Editor_OldTicket_CellSize.Width <> scrnEdit.TicketCellWidth Or scrnEdit.Editor_OldTicket_CellSize.Height <> scrnEdit.TicketCellHeight Then 'Only when we have made a change
                        scrnEdit.TicketLabel.Visible = False
                        If My.Settings.PlayingRegularBingo Then
                            ' A 30 x 20 cell gives 285 x 80. A width of 31 gives 294.5, which CInt
                            ' rounds to 294.
                            scrnEdit.TicketLabel_Size = New Size(CInt(scrnEdit.TicketCellWidth * 9.5), scrnEdit.TicketCellHeight * 4)
                        Else
                            ' In quick mode, a 30 x 20 cell gives 135 x 100.
                            scrnEdit.TicketLabel_Size = New Size(CInt(scrnEdit.TicketCellWidth * 4.5), scrnEdit.TicketCellHeight * 5)
                        End If
                        ' The fonts are reapplied for the new cell size before the label is
                        ' resized and CheckTheTicket redraws it.
                        scrnEdit.SetTicketLabelFonts(scrnEdit.TicketLabel.Font, scrnEdit.TicketLabel.Font.Style)
                        scrnEdit.TicketLabel.Size = scrnEdit.TicketLabel_Size
                        CheckTheTicket()
                        scrnEdit.TicketLabel.Visible = True
                        Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                        scrnEdit.Refresh() 'Refresh the screen
                        ' The new cell size becomes the baseline for the next comparison.
                        scrnEdit.Editor_OldTicket_CellSize = New Size(scrnEdit.TicketCellWidth, scrnEdit.TicketCellHeight)
                    End If
                Else
                    'Other controls
                    If LastControlEdited.Right > LastControlEdited.Parent.ClientRectangle.Right - LastControlEdited.Parent.ClientRectangle.Left Then LastControlEdited.Width -= 1
                    ' As with panels, any growth that pushes the control past its parent is
                    ' reversed by 1 pixel.
                    If LastControlEdited.Bottom > LastControlEdited.Parent.ClientRectangle.Bottom - LastControlEdited.Parent.ClientRectangle.Top Then LastControlEdited.Height -= 1
                    Editor_UpdatePosition(LastControlEdited, scrnEdit.CallerFontDialog)
                End If
            End If

            ' Resizing is cleared, and the third flag is recorded on every press in edit mode,
            ' even when no change was made.
            scrnEdit.ResizeCtrl = False
            scrnEdit.UpdateEditedVariables(LastControlEdited, False, False, True, scrnEdit)
        Catch ex As Exception
            ' Errors in edit mode are reported and the key press is dropped, so any steps after
            ' the failing line do not run.
            MessageBox.Show(ex.Message, NameOf(Caller_KeyDown), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End Try
    End Sub

#End Region

End Class
