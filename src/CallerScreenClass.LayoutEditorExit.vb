' Ends layout editing on every caller screen. It first offers to save when the editor panel
' caption marks unsaved changes. For each screen it then copies the font, size and location values
' recorded in AllEditedControlValues into that screen's per-control layout fields, including the
' children of SerialNoInputPanel and SpeedGroupBox. It also builds one pipe-delimited text row per
' recorded entry, clears anchors, detaches the drag and border-paint handlers and resets borders
' named in BorderStyles_List. Last, it reattaches the normal handlers, leaves edit mode, repaints
' each screen, and restarts AutoCallTimer and DisplayNagScreen_Timer as their flags require.
Partial Public Class CallerScreenClass
    Inherits Form

    ''' <summary>
    ''' All the work, from the save prompt to the timer restarts, runs in this one handler on the UI
    ''' thread, so the order of the blocks below is the order the screens leave edit mode.
    ''' </summary>
    Private Sub LayoutEditorExitButton_Click(sender As Object, e As EventArgs) Handles LayoutEditorExitButton.Click
        ' An exception anywhere below jumps straight to the Catch block. The remaining screens are
        ' then skipped and the timers at the end are not restarted, so a failure leaves edit mode
        ' partly undone.
        Try
            ' check is a save needed
            If LayoutEditorControlPanelGroupBox.Text.EndsWith("*)") Then
                ' A caption ending in "*)" is the only unsaved-changes test used here. Button1
                ' (Yes) is the default, so pressing Enter saves. Answering No skips the save, but
                ' the restore below runs either way.
                Dim rVal As Windows.Forms.DialogResult = MessageBox.Show(EditorSaveYourWorkText, strSaveYourWorkCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                ' Only an explicit Yes triggers the save; closing the box any other way counts as
                ' not saving.
                If rVal = Windows.Forms.DialogResult.Yes Then
                    ' Calls the save handler directly with Me and empty EventArgs. It finishes
                    ' before any restore step, so it runs while every screen still has its editor
                    ' handlers and borders in place.
                    LayoutEditorSaveButton_Click(Me, EventArgs.Empty)
                End If
            End If

            ' put control's X Y co-ordinates back to original values. Restore all borders. Restore the anchors settings
            For Each Scrn As CallerScreenClass In AllCallerScreens
                ' Restore all resizing and reposition to all controls
                For Each Ctrl As Control In Scrn.Controls
                    ' For each top-level control, this scans the screen's recorded entries for one
                    ' whose EditedControl_Name matches. Controls with no entry are left alone. If
                    ' a name matches but the control is none of the instances tested below, the
                    ' scan keeps going to the end of the list.
                    For indx As Integer = 0 To Scrn.AllEditedControlValues.Count - 1
                        ' Names pick the candidate entry, and the Is tests below then pick which
                        ' set of fields it feeds. Each screen reads only its own
                        ' AllEditedControlValues list.
                        If Scrn.AllEditedControlValues(indx).EditedControl_Name = Ctrl.Name Then
                            ' Reference comparison with Is, not the name, decides the branch, so
                            ' values are applied only when the control is the exact instance held
                            ' in that screen's field.
                            If Ctrl Is Scrn.AutomaticCallingButton Then
                                ' Only the screen's fields are written here, not the control's own
                                ' Font, Size or Location properties.
                                Scrn.AutomaticCallingButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.AutomaticCallingButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.AutomaticCallingButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.AutomaticCallingButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                ' Leaves the indx scan only, so the next top-level control is
                                ' examined; any later entry with the same name is ignored.
                                Exit For
                            ElseIf Ctrl Is Scrn.BingoLingoLabel Then
                                ' This label keeps a top-centre point instead of a top-left
                                ' location for both layouts. The same holds for CurrentGameLabel
                                ' and TicketColourLabel, the three names that get their own row
                                ' format further down.
                                Scrn.BingoLingoLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.BingoLingoLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.BingoLingoLabel_NoFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_LocationTopCentre
                                Scrn.BingoLingoLabel_WithFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_LocationTopCentre
                                Exit For
                            ElseIf Ctrl Is Scrn.CallerHelpCheckBox Then
                                Scrn.CallerHelpCheckBox_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.CallerHelpCheckBox_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.CallerHelpCheckBox_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.CallerHelpCheckBox_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.ClaimBingoButton Then
                                Scrn.ClaimBingoButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.ClaimBingoButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.ClaimBingoButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.ClaimBingoButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.CurrentCalledNumberLabel Then
                                ' The current-number label holds three variants (welcome, small
                                ' and large) of font, size and location, instead of one font, one
                                ' size and two locations.
                                Scrn.CurrentCalledNumberLabel_WelcomeFont = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontWelcome
                                Scrn.CurrentCalledNumberLabel_SmallFont = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontSmall
                                Scrn.CurrentCalledNumberLabel_LargeFont = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontLarge
                                Scrn.CurrentCalledNumberLabel_SizeWelcome = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeWelcome
                                Scrn.CurrentCalledNumberLabel_SizeSmall = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeSmall
                                Scrn.CurrentCalledNumberLabel_SizeLarge = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeLarge
                                Scrn.CurrentCalledNumberLabel_WelcomeLocation = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationWelcome
                                ' The small location goes to the with-flashboard field and the
                                ' large location to the no-flashboard field. The small variant
                                ' therefore pairs with the flashboard layout and the large one
                                ' with the layout without it.
                                Scrn.CurrentCalledNumberLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationSmall
                                Scrn.CurrentCalledNumberLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationLarge
                                Exit For
                            ElseIf Ctrl Is Scrn.CurrentGameLabel Then
                                Scrn.CurrentGameLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.CurrentGameLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                ' Top-centre points, as for BingoLingoLabel.
                                Scrn.CurrentGameLabel_NoFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_LocationTopCentre
                                Scrn.CurrentGameLabel_WithFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_LocationTopCentre
                                Exit For
                            ElseIf Ctrl Is Scrn.ExitButton Then
                                Scrn.ExitButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.ExitButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.ExitButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.ExitButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.FalseCallButton Then
                                Scrn.FalseCallButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.FalseCallButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.FalseCallButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.FalseCallButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.FlashBoardPanel Then
                                ' The flashboard panel has a single location field. It is filled
                                ' from the with-flashboard value, and its no-flashboard value is
                                ' not copied.
                                Scrn.FlashBoardPanel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.FlashBoardPanel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                ' Only this one location is restored for the panel.
                                Scrn.FlashBoardPanel_Location = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.GameNumberLabel Then
                                Scrn.GameNumberLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.GameNumberLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.GameNumberLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.GameNumberLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.GameNumberTextLabel Then
                                Scrn.GameNumberTextLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.GameNumberTextLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.GameNumberTextLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.GameNumberTextLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.GoodCallButton Then
                                Scrn.GoodCallButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.GoodCallButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.GoodCallButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.GoodCallButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.NextGameButton Then
                                Scrn.NextGameButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.NextGameButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.NextGameButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.NextGameButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.PreviousNumberLabel Then
                                Scrn.PreviousNumberLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.PreviousNumberLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.PreviousNumberLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.PreviousNumberLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.PreviousNumberTextLabel Then
                                Scrn.PreviousNumberTextLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.PreviousNumberTextLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.PreviousNumberTextLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.PreviousNumberTextLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.RedoButton Then
                                Scrn.RedoButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.RedoButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.RedoButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.RedoButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.SerialNoInputPanel Then
                                ' The serial-number panel itself is restored first; then each of
                                ' its direct children is looked up in the same list.
                                Scrn.SerialNoInputPanel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.SerialNoInputPanel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.SerialNoInputPanel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.SerialNoInputPanel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                ' A second scan with indx2 walks the whole list again for each
                                ' child, matching by name and then by identity. Children other
                                ' than the three tested below are skipped.
                                For Each SNPCtrl As Control In Ctrl.Controls
                                    For indx2 As Integer = 0 To Scrn.AllEditedControlValues.Count - 1
                                        If Scrn.AllEditedControlValues(indx2).EditedControl_Name = SNPCtrl.Name Then
                                            ' The Is tests compare against this screen's own child
                                            ' fields, so a child from another screen's panel never
                                            ' matches.
                                            If SNPCtrl Is Scrn.CheckSNButton Then
                                                Scrn.CheckSNButton_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.CheckSNButton_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.CheckSNButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.CheckSNButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                ' Exits only the indx2 scan and moves on to the next
                                                ' child of the panel.
                                                Exit For
                                            ElseIf SNPCtrl Is Scrn.SerialInputPanelLabel Then
                                                ' The control held in SerialInputPanelLabel feeds
                                                ' the fields named
                                                ' SerialNoInputPanelSerialNumberLabel.
                                                Scrn.SerialNoInputPanelSerialNumberLabel_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.SerialNoInputPanelSerialNumberLabel_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            ElseIf SNPCtrl Is Scrn.SerialNoInputTextbox Then
                                                Scrn.SerialNoInputTextbox_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.SerialNoInputTextbox_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.SerialNoInputTextbox_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.SerialNoInputTextbox_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            End If
                                        End If
                                    Next
                                Next
                                ' Reached after all the panel's children are done; it ends the
                                ' outer indx scan for the panel itself.
                                Exit For
                            ElseIf Ctrl Is Scrn.SpeedGroupBox Then
                                Scrn.SpeedGroupbox_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.SpeedGroupbox_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.SpeedGroupbox_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.SpeedGroupbox_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                ' Same nested pattern for the speed group box.
                                ' CountdownTimerLabel, SpeedMinusButton, SpeedPlusButton and
                                ' SpeedTextLabel each get their entry through an indx2 scan, and
                                ' any other child is skipped.
                                For Each SGBCtrl As Control In Ctrl.Controls
                                    For indx2 As Integer = 0 To Scrn.AllEditedControlValues.Count - 1
                                        If Scrn.AllEditedControlValues(indx2).EditedControl_Name = SGBCtrl.Name Then
                                            ' Nested controls are found only here; a top-level
                                            ' control with one of these names would not reach this
                                            ' branch.
                                            If SGBCtrl Is Scrn.CountdownTimerLabel Then
                                                Scrn.CountdownTimerLabel_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.CountdownTimerLabel_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.CountdownTimerLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.CountdownTimerLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            ElseIf SGBCtrl Is Scrn.SpeedMinusButton Then
                                                Scrn.SpeedMinusButton_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.SpeedMinusButton_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.SpeedMinusButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.SpeedMinusButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            ElseIf SGBCtrl Is Scrn.SpeedPlusButton Then
                                                Scrn.SpeedPlusButton_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.SpeedPlusButton_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.SpeedPlusButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.SpeedPlusButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            ElseIf SGBCtrl Is Scrn.SpeedTextLabel Then
                                                Scrn.SpeedTextLabel_Font = Scrn.AllEditedControlValues(indx2).EditedControl_Font
                                                Scrn.SpeedTextLabel_Size = Scrn.AllEditedControlValues(indx2).EditedControl_Size
                                                Scrn.SpeedTextLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_NoFlashBoard_Location
                                                Scrn.SpeedTextLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx2).EditedControl_WithFlashBoard_Location
                                                Exit For
                                            End If
                                        End If
                                    Next
                                Next
                                ' Ends the outer scan once the group box and its children have
                                ' been restored.
                                Exit For
                            ElseIf Ctrl Is Scrn.TicketColourLabel Then
                                ' Like BingoLingoLabel, this label uses top-centre points for both
                                ' layouts.
                                Scrn.TicketColourLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.TicketColourLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.TicketColourLabel_NoFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_LocationTopCentre
                                Scrn.TicketColourLabel_WithFlashboardLocationTopCentre = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_LocationTopCentre
                                Exit For
                            ElseIf Ctrl Is Scrn.TicketColourTextLabel Then
                                Scrn.TicketColourTextLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.TicketColourTextLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.TicketColourTextLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.TicketColourTextLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.TicketLabel Then
                                Scrn.TicketLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.TicketLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.TicketLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.TicketLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.TotalNumbersLabel Then
                                Scrn.TotalNumbersLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.TotalNumbersLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.TotalNumbersLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.TotalNumbersLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.TotalNumbersTextLabel Then
                                Scrn.TotalNumbersTextLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.TotalNumbersTextLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.TotalNumbersTextLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.TotalNumbersTextLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.UndoButton Then
                                Scrn.UndoButton_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.UndoButton_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.UndoButton_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.UndoButton_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            ElseIf Ctrl Is Scrn.WelcomeLabel Then
                                ' Last branch; a named match that is none of the controls above
                                ' just continues the scan.
                                Scrn.WelcomeLabel_Font = Scrn.AllEditedControlValues(indx).EditedControl_Font
                                Scrn.WelcomeLabel_Size = Scrn.AllEditedControlValues(indx).EditedControl_Size
                                Scrn.WelcomeLabel_NoFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location
                                Scrn.WelcomeLabel_WithFlashboardLocation = Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location
                                Exit For
                            End If
                        End If
                    Next
                Next Ctrl
                ' Hides the editor control panel on this form. It sits inside the screen loop, so
                ' it runs once per screen with the same result each time.
                LayoutEditorControlPanelGroupBox.Visible = False

                ' restore the border style of each control and restore the anchor settings
                Dim strAsString As String = ""
                ' put back int original Co_Ordinates and sizes after the save
                For indx As Integer = 0 To Scrn.AllEditedControlValues.Count - 1
                    ' Builds strAsString, starting empty for each screen, with one CRLF-ended row
                    ' per recorded entry: fields split by "|" and sub-values by ",". Fonts are
                    ' written as Name,Size,Style, where Style is the FontStyle flag value (Regular
                    ' 0, Bold 1, Italic 2, Bold Italic 3). The three title labels use top-centre
                    ' points in their last two fields.
                    If Scrn.AllEditedControlValues(indx).EditedControl_Name = Scrn.BingoLingoLabel.Name _
                    Or Scrn.AllEditedControlValues(indx).EditedControl_Name = Scrn.CurrentGameLabel.Name _
                    Or Scrn.AllEditedControlValues(indx).EditedControl_Name = Scrn.TicketColourLabel.Name Then
                        ' 1 Control Name
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Name & "|"
                        '2  Font and Size
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Font.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_Font.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_Font.Style) & "|"
                        ' 3 Control Size X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Size.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_Size.Height & "|"
                        ' 4 Control No_Flashboard_Location_TopCentre
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_LocationTopCentre.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_LocationTopCentre.Y & "|"
                        ' 5 Control With_Flashboard_Location_TopCentre
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_LocationTopCentre.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_LocationTopCentre.Y
                        ' A title-label row has five "|"-separated fields, for example
                        ' "BingoLingoLabel|Arial,12,1|300,50|400,10|400,10" for a bold Arial 12
                        ' label of 300 by 50 at top-centre 400,10.
                        strAsString = strAsString & vbCrLf
                    ElseIf Scrn.AllEditedControlValues(indx).EditedControl_Name = CurrentCalledNumberLabel.Name Then
                        ' 1 Control Name
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Name & "|"
                        '2 Font Welcome
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontWelcome.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontWelcome.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontWelcome.Style) & "|"
                        ' 3 Font Small
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontSmall.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontSmall.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontSmall.Style) & "|"
                        ' 4 Font Large
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontWelcome.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontLarge.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberFontLarge.Style) & "|"
                        ' 5 Control Size Welcome X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeWelcome.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeWelcome.Height & "|"
                        ' 6 Control Size Small X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeSmall.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeSmall.Height & "|"
                        ' 7 Control Size Large X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeLarge.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberSizeLarge.Height & "|"
                        ' 8 Control Location Welcome
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationWelcome.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationWelcome.Y & "|"
                        ' 9 Control Location Small
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationSmall.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationSmall.Y & "|"
                        ' 10 Control Location Large
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationLarge.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_CurrentNumberLocationLarge.Y
                        ' The current-number row has ten fields: the name, three fonts, three
                        ' sizes and three locations, each group in welcome, small, large order. A
                        ' reader of this row must expect ten parts, not five.
                        strAsString = strAsString & vbCrLf
                    ElseIf Scrn.AllEditedControlValues(indx).EditedControl_Name = FlashBoardPanel.Name Then
                        ' 1 Control Name
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Name & "|"
                        '2  Font and Size
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Font.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_Font.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_Font.Style) & "|"
                        ' 3 Control Size X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Size.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_Size.Height & "|"
                        ' 4 Control No_Flashboard_Location
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location.Y & "|"
                        ' 5 Control With_Flashboard_Location
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location.Y & "|"
                        ' The flashboard panel row writes its plain Location values rather than
                        ' the top-centre values.
                        strAsString = strAsString & vbCrLf
                    Else
                        ' 1 Control Name
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Name & "|"
                        '2  Font and Size
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Font.Name & "," & Scrn.AllEditedControlValues(indx).EditedControl_Font.Size & "," & CInt(Scrn.AllEditedControlValues(indx).EditedControl_Font.Style) & "|"
                        ' 3 Control Size X,Y
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_Size.Width & "," & Scrn.AllEditedControlValues(indx).EditedControl_Size.Height & "|"
                        ' 4 Control No_Flashboard_Location
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_NoFlashBoard_Location.Y & "|"
                        ' 5 Control With_Flashboard_Location
                        strAsString = strAsString & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location.X & "," & Scrn.AllEditedControlValues(indx).EditedControl_WithFlashBoard_Location.Y
                        ' Default row for every other entry:
                        ' Name|FontName,Size,Style|Width,Height|NoFlashX,NoFlashY|WithFlashX,WithFlashY.
                        ' For example, an Arial 12 regular button of 120 by 40 at 10,20 and 10,60
                        ' becomes "Name|Arial,12,0|120,40|10,20|10,60".
                        strAsString = strAsString & vbCrLf
                    End If
                Next indx

                ' Second pass over the top-level controls: it sets every anchor to None and
                ' detaches Ctrl_MouseDown, Ctrl_MouseMove and Ctrl_MouseUp. Removing a handler
                ' that was never attached does nothing in .NET, so controls without one are
                ' unaffected.
                For Each Ctrl As Control In Scrn.Controls
                    ' Restore all Anchors to original setting
                    Ctrl.Anchor = AnchorStyles.None
                    ' In group boxes, the editor's own LayoutEditorControlPanel boxes are skipped
                    ' so their controls keep working. Other boxes and each of their direct
                    ' children lose the mouse handlers, and Label or Panel children get the border
                    ' treatment. Grandchildren are not visited.
                    If TypeOf Ctrl Is GroupBox Then
                        ' remove the Paint event handler which draws the border
                        If Not Ctrl.Name.StartsWith("LayoutEditorControlPanel") Then
                            ' Unhooks the drag handlers from the group box itself.
                            RemoveHandler Ctrl.MouseDown, AddressOf Ctrl_MouseDown
                            RemoveHandler Ctrl.MouseMove, AddressOf Ctrl_MouseMove
                            RemoveHandler Ctrl.MouseUp, AddressOf Ctrl_MouseUp
                            ' Only direct children are visited; a control nested two levels down
                            ' keeps any handlers it has.
                            For Each TbCtrl As Control In Ctrl.Controls
                                RemoveHandler TbCtrl.MouseDown, AddressOf Ctrl_MouseDown
                                RemoveHandler TbCtrl.MouseMove, AddressOf Ctrl_MouseMove
                                RemoveHandler TbCtrl.MouseUp, AddressOf Ctrl_MouseUp
                                If TypeOf TbCtrl Is Label Then
                                    ' The Paint test runs before the border reset. A listed child
                                    ' that still shows a border therefore keeps its Ctrl_Paint
                                    ' handler in this pass, and swapping the two If blocks would
                                    ' change which controls lose it.
                                    If CType(TbCtrl, Label).BorderStyle = BorderStyle.None Then
                                        RemoveHandler TbCtrl.Paint, AddressOf Ctrl_Paint
                                    End If
                                    ' BorderStyles_List is matched by Name, so renaming a control
                                    ' takes it out of this reset.
                                    If Scrn.BorderStyles_List.Contains(CType(TbCtrl, Label).Name) Then
                                        CType(TbCtrl, Label).BorderStyle = BorderStyle.None
                                    End If
                                End If
                                ' Panel children of a group box get the same Paint-then-border
                                ' sequence as Label children.
                                If TypeOf TbCtrl Is Panel Then
                                    If CType(TbCtrl, Panel).BorderStyle = BorderStyle.None Then
                                        RemoveHandler TbCtrl.Paint, AddressOf Ctrl_Paint
                                    End If
                                    If Scrn.BorderStyles_List.Contains(CType(TbCtrl, Panel).Name) Then
                                        CType(TbCtrl, Panel).BorderStyle = BorderStyle.None
                                    End If
                                End If
                            Next
                        End If
                    ElseIf TypeOf Ctrl Is Panel Then
                        ' Panels other than FawnResultsPanel get the mouse, Paint and border
                        ' treatment on the panel itself. Among its children only Labels have Paint
                        ' and border handled; other children lose just the mouse handlers.
                        If Not Ctrl Is FawnResultsPanel Then
                            RemoveHandler Ctrl.MouseDown, AddressOf Ctrl_MouseDown
                            RemoveHandler Ctrl.MouseMove, AddressOf Ctrl_MouseMove
                            RemoveHandler Ctrl.MouseUp, AddressOf Ctrl_MouseUp
                            ' Checked before the BorderStyles_List reset just below, for the same
                            ' ordering reason as the group-box children.
                            If CType(Ctrl, Panel).BorderStyle = BorderStyle.None Then
                                RemoveHandler Ctrl.Paint, AddressOf Ctrl_Paint
                            End If
                            If Scrn.BorderStyles_List.Contains(CType(Ctrl, Panel).Name) Then
                                CType(Ctrl, Panel).BorderStyle = BorderStyle.None
                            End If
                            ' Direct children only, as in the group-box branch.
                            For Each tbCtrl As Control In Ctrl.Controls
                                RemoveHandler tbCtrl.MouseDown, AddressOf Ctrl_MouseDown
                                RemoveHandler tbCtrl.MouseMove, AddressOf Ctrl_MouseMove
                                RemoveHandler tbCtrl.MouseUp, AddressOf Ctrl_MouseUp
                                If TypeOf tbCtrl Is Label Then
                                    If CType(tbCtrl, Label).BorderStyle = BorderStyle.None Then
                                        RemoveHandler tbCtrl.Paint, AddressOf Ctrl_Paint
                                    End If
                                    If Scrn.BorderStyles_List.Contains(CType(tbCtrl, Label).Name) Then
                                        CType(tbCtrl, Label).BorderStyle = BorderStyle.None
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' Every other top-level control, whatever its type, loses the mouse
                        ' handlers; of these, only Labels get the Paint and border handling.
                        RemoveHandler Ctrl.MouseDown, AddressOf Ctrl_MouseDown
                        RemoveHandler Ctrl.MouseMove, AddressOf Ctrl_MouseMove
                        RemoveHandler Ctrl.MouseUp, AddressOf Ctrl_MouseUp
                        If TypeOf Ctrl Is Label Then
                            ' Same order as above: Paint is removed only from labels that are
                            ' already borderless, then listed labels are reset to no border.
                            If CType(Ctrl, Label).BorderStyle = BorderStyle.None Then
                                RemoveHandler Ctrl.Paint, AddressOf Ctrl_Paint
                            End If
                            If Scrn.BorderStyles_List.Contains(CType(Ctrl, Label).Name) Then
                                CType(Ctrl, Label).BorderStyle = BorderStyle.None
                            End If
                        End If
                    End If
                Next Ctrl

                ' Called with True for this screen only after its editor mouse and paint handlers
                ' have been detached.
                AddOrRemoveHandlers(True, Scrn)
                ' re-enable pop-up numbers on flash board for click events other than mouse down on AutomaticCalling buttons
                If Scrn.isPrimaryScreen Then
                    ' Only for the primary screen, this form's own Controls are scanned, and
                    ' VisibleChanged is hooked only where the runtime type name is exactly
                    ' "Button"; a class derived from Button under another name is not matched.
                    For Each btn As Control In Controls
                        If btn.[GetType]().Name = "Button" Then
                            AddHandler btn.VisibleChanged, AddressOf Controls_VisibilityChanged
                        End If
                    Next

                    ' These two containers are hooked by field rather than by the type-name scan
                    ' above, because neither is a Button.
                    AddHandler SerialNoInputPanel.VisibleChanged, AddressOf Controls_VisibilityChanged
                    AddHandler SpeedGroupBox.VisibleChanged, AddressOf Controls_VisibilityChanged
                End If

                ' Unlocks this form's serial-number textbox and clears EditModeActive. Both sit
                ' inside the screen loop, so they repeat once per screen with the same result.
                SerialNoInputTextbox.ReadOnly = False
                EditModeActive = False

                ' Forces a repaint so the border and handler changes show before the next screen
                ' is processed.
                Scrn.Refresh()
            Next Scrn

            ' AutoCallTimer is re-enabled only when Editor_CallerTimerWasRunning is set, and only
            ' after every screen has been restored, so no timer tick runs while a screen is still
            ' in edit state.
            If Editor_CallerTimerWasRunning Then
                AutoCallTimer.Enabled = True
            End If
            ' DisplayNagScreen_Timer is started only while RegistrationVerified is False;
            ' otherwise it is left as it is.
            If RegistrationVerified = False Then
                DisplayNagScreen_Timer.Enabled = True
            End If
        Catch ex As Exception
            ' The exception is shown with the handler's name as the caption and is not rethrown,
            ' so the exit ends here in whatever state it had reached.
            MessageBox.Show(ex.Message, "LayoutEditorExitButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


End Class
