' Handles right-click recolouring and left-click number calling for the caller screens, which are
' all instances of this form kept in AllCallerScreens and told apart by isPrimaryScreen. Each
' recolour handler shows ColorPaletteDialog, reaches the screen that owns the clicked control
' through its Parent chain, and finds the matching control on other screens by Name, so every
' screen must use the same names for its labels and panels. A change made on the primary screen
' goes into the PrimaryScreen settings and, when SetSameColours is on, is copied to every
' secondary screen and into the SecondaryScreen settings. A change made on a secondary screen
' reaches all secondary screens, but only while SetSameColours is off. Each handler catches its
' own errors from casts or lookups and shows them in a message box.
Option Strict On
Option Explicit On
Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region " Form Control "

    ''' <summary>
    ''' A right-click recolours the text of one information label. The label is identified by
    ''' comparing its Name with the names of this instance's own labels, which works across screens
    ''' because each screen uses the same names. A label that matches none of the seven names still
    ''' gets its ForeColor changed, but no setting or screen property is stored for it.
    ''' </summary>
    Private Sub LabelColourChanger_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = MouseButtons.Right Then
                ' The dialog belongs to the instance handling the event, and its Color after OK is
                ' the single value applied to every target below.
                If ColorPaletteDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim Old_X_Label As Label = DirectCast(sender, Label)
                    ' The clicked label must sit directly on the form for this cast to succeed; a
                    ' label inside a panel makes it fail, and the catch reports the error.
                    Dim Called_Screen = DirectCast(Old_X_Label.Parent, CallerScreenClass)
                    If Called_Screen.isPrimaryScreen Then
                        ' The control is looked up by name on the owning screen.
                        ' ControlCollection.Item returns Nothing for an unknown name, and the
                        ' resulting exception is reported by the catch.
                        Called_Screen.Controls.Item(Old_X_Label.Name).ForeColor = ColorPaletteDialog.Color
                        ' Each branch keeps two more values in step with the recolour above: the
                        ' PrimaryScreen setting and the owning screen's colour property for that
                        ' label.
                        If Old_X_Label.Name = PreviousNumberTextLabel.Name Then
                            My.Settings.PrimaryScreen_PreviousNumberText_FontColour = ColorPaletteDialog.Color
                            Called_Screen.PreviousNumber_Text_ForeColor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = PreviousNumberLabel.Name Then
                            My.Settings.PrimaryScreen_PreviousNumber_FontColour = ColorPaletteDialog.Color
                            Called_Screen.PreviousNumber_ForeColor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = TotalNumbersTextLabel.Name Then
                            My.Settings.PrimaryScreen_TotalNumbersCalledText_FontColour = ColorPaletteDialog.Color
                            Called_Screen.TotalNumbersCalled_Text_ForeColor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = TotalNumbersLabel.Name Then
                            My.Settings.PrimaryScreen_TotalNumbersCalled_FontColour = ColorPaletteDialog.Color
                            Called_Screen.TotalNumbersCalled_ForeColor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = TicketColourTextLabel.Name Then
                            My.Settings.PrimaryScreen_TicketColourText_FontColour = ColorPaletteDialog.Color
                            Called_Screen.TicketColor_Text_ForeColor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = GameNumberTextLabel.Name Then
                            My.Settings.PrimaryScreen_GameNumberText_FontColour = ColorPaletteDialog.Color
                            Called_Screen.GameNumber_Text_Forecolor = ColorPaletteDialog.Color
                        ElseIf Old_X_Label.Name = BingoLingoLabel.Name Then
                            My.Settings.PrimaryScreen_BingoLingoLabel_FontColour = ColorPaletteDialog.Color
                            Called_Screen.BingoLingo_ForeColour = ColorPaletteDialog.Color
                        End If
                        ' With SetSameColours on, the choice is mirrored to the secondary screens.
                        ' The single-line If guards only the control recolour, while the name
                        ' chain below runs for each screen in AllCallerScreens, writing the
                        ' SecondaryScreen setting and that screen's property.
                        If My.Settings.SetSameColours Then
                            For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                If Additional_Screen.isPrimaryScreen = False Then Additional_Screen.Controls.Item(Old_X_Label.Name).ForeColor = ColorPaletteDialog.Color
                                If Old_X_Label.Name = PreviousNumberTextLabel.Name Then
                                    My.Settings.SecondaryScreen_PreviousNumberText_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.PreviousNumber_Text_ForeColor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = PreviousNumberLabel.Name Then
                                    My.Settings.SecondaryScreen_PreviousNumber_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.PreviousNumber_ForeColor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = TotalNumbersTextLabel.Name Then
                                    My.Settings.SecondaryScreen_TotalNumbersCalledText_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.TotalNumbersCalled_Text_ForeColor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = TotalNumbersLabel.Name Then
                                    My.Settings.SecondaryScreen_TotalNumbersCalled_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.TotalNumbersCalled_ForeColor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = TicketColourTextLabel.Name Then
                                    My.Settings.SecondaryScreen_TicketColourText_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.TicketColor_Text_ForeColor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = GameNumberTextLabel.Name Then
                                    My.Settings.SecondaryScreen_GameNumberText_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.GameNumber_Text_Forecolor = ColorPaletteDialog.Color
                                ElseIf Old_X_Label.Name = BingoLingoLabel.Name Then
                                    My.Settings.SecondaryScreen_BingoLingoLabel_FontColour = ColorPaletteDialog.Color
                                    Additional_Screen.BingoLingo_ForeColour = ColorPaletteDialog.Color
                                End If
                            Next Additional_Screen
                        End If
                    Else
                        ' The click came from a secondary screen. All secondary screens share one
                        ' set of SecondaryScreen settings, so the colour goes to every one of
                        ' them, not just the clicked one. While SetSameColours is on, nothing
                        ' changes here, and the dialog choice has no effect.
                        If Not My.Settings.SetSameColours Then
                            For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                If Additional_Screen.isPrimaryScreen = False Then
                                    Additional_Screen.Controls.Item(Old_X_Label.Name).ForeColor = ColorPaletteDialog.Color
                                    If Old_X_Label.Name = PreviousNumberTextLabel.Name Then
                                        My.Settings.SecondaryScreen_PreviousNumberText_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.PreviousNumber_Text_ForeColor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = PreviousNumberLabel.Name Then
                                        My.Settings.SecondaryScreen_PreviousNumber_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.PreviousNumber_ForeColor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = TotalNumbersTextLabel.Name Then
                                        My.Settings.SecondaryScreen_TotalNumbersCalledText_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.TotalNumbersCalled_Text_ForeColor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = TotalNumbersLabel.Name Then
                                        My.Settings.SecondaryScreen_TotalNumbersCalled_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.TotalNumbersCalled_ForeColor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = TicketColourTextLabel.Name Then
                                        My.Settings.SecondaryScreen_TicketColourText_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.TicketColor_Text_ForeColor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = GameNumberTextLabel.Name Then
                                        My.Settings.SecondaryScreen_GameNumberText_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.GameNumber_Text_Forecolor = ColorPaletteDialog.Color
                                    ElseIf Old_X_Label.Name = BingoLingoLabel.Name Then
                                        My.Settings.SecondaryScreen_BingoLingoLabel_FontColour = ColorPaletteDialog.Color
                                        Additional_Screen.BingoLingo_ForeColour = ColorPaletteDialog.Color
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failed cast or missing control ends the handler here, and any recolouring done
            ' before the failure stays in place.
            MessageBox.Show(ex.Message, "LabelColourChanger_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' A right-click on a board number recolours a whole class of numbers: the clicked number's
    ''' current ForeColor decides whether the not-called or the called colour is replaced. A
    ''' left-click calls the clicked number when UseBlower is on.
    ''' </summary>
    Private Sub FlashBoardGrid_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim Old_X_Label As Label = DirectCast(sender, Label)
            ' Board number labels sit in a panel on the screen form, so two Parent steps reach the
            ' owning screen.
            Dim Old_X_Panel As Panel = DirectCast(Old_X_Label.Parent, Panel)

            Dim Called_Screen = DirectCast(Old_X_Panel.Parent, CallerScreenClass)

            ' The casts above run for any mouse button, so a sender that is not a label in a panel
            ' on a caller screen fails on every click.
            If e.Button = MouseButtons.Right Then
                If ColorPaletteDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Called_Screen.isPrimaryScreen Then
                        Dim Panels_To_Change As Panel = DirectCast(Called_Screen.Controls(Old_X_Panel.Name), Panel)
                        ' A number showing the not-called colour selects the not-called colour for
                        ' change; any other colour, including one matching neither property, is
                        ' treated as the called colour. Example: with not-called set to white and
                        ' a white number clicked, every white number among the 90 becomes the
                        ' chosen colour, and called numbers keep theirs.
                        If Panels_To_Change.Controls(Old_X_Label.Name).ForeColor = Called_Screen.FlashBoard_NotCalled_Color Then
                            'change to the new not called colour
                            For I = 1 To 90
                                ' Children are read by index 0 to 89, so the panel needs at least
                                ' 90 of them. Numbers are matched by their current colour, so only
                                ' those still showing the old colour change.
                                If Panels_To_Change.Controls(I - 1).ForeColor = Called_Screen.FlashBoard_NotCalled_Color Then Panels_To_Change.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                            Next
                            ' Regular and quick games keep separate board colour settings, and
                            ' PlayingRegularBingo picks which one is written.
                            If My.Settings.PlayingRegularBingo Then
                                My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                            Else
                                My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                            End If
                            ' The property is updated only after the loop, because the loop
                            ' compares each label against the old colour.
                            Called_Screen.FlashBoard_NotCalled_Color = ColorPaletteDialog.Color
                            If My.Settings.SetSameColours Then
                                'change the other screens also
                                For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                    If Additional_Screen.isPrimaryScreen = False Then
                                        Dim Panels_To_Change_Other As Panel = DirectCast(Additional_Screen.Controls(Old_X_Panel.Name), Panel)
                                        For I = 1 To 90
                                            If Panels_To_Change_Other.Controls(I - 1).ForeColor = Additional_Screen.FlashBoard_NotCalled_Color Then Panels_To_Change_Other.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                                        Next
                                    End If
                                    ' This is set for every screen in the list; for the primary
                                    ' screen it repeats the value already assigned above.
                                    Additional_Screen.FlashBoard_NotCalled_Color = ColorPaletteDialog.Color

                                Next Additional_Screen
                                If My.Settings.PlayingRegularBingo Then
                                    My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                                Else
                                    My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                                End If
                            End If

                        Else
                            'change to the new called colour
                            For I = 1 To 90
                                ' This is the same pass as the not-called case but matches the
                                ' called colour, so not-called numbers keep their colour.
                                If Panels_To_Change.Controls(I - 1).ForeColor = Called_Screen.FlashBoard_Called_Color Then Panels_To_Change.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                            Next
                            If My.Settings.PlayingRegularBingo Then
                                My.Settings.PrimaryScreen_FlashBoardCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                            Else
                                My.Settings.PrimaryScreen_FlashBoardCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                            End If
                            Called_Screen.FlashBoard_Called_Color = ColorPaletteDialog.Color
                            If My.Settings.SetSameColours Then
                                'change the other screens also
                                For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                    If Additional_Screen.isPrimaryScreen = False Then
                                        Dim Panels_To_Change_Other As Panel = DirectCast(Additional_Screen.Controls(Old_X_Panel.Name), Panel)
                                        For I = 1 To 90
                                            If Panels_To_Change_Other.Controls(I - 1).ForeColor = Additional_Screen.FlashBoard_Called_Color Then Panels_To_Change_Other.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                                        Next
                                    End If
                                    Additional_Screen.FlashBoard_Called_Color = ColorPaletteDialog.Color
                                Next
                                If My.Settings.PlayingRegularBingo Then
                                    My.Settings.SecondaryScreen_FlashBoardCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                                Else
                                    My.Settings.SecondaryScreen_FlashBoardCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                                End If
                            End If
                        End If
                    Else
                        ' On a secondary-screen click, each secondary screen checks its own copy
                        ' of the clicked label, found by the same panel and label names, and
                        ' recolours either its not-called or its called numbers.
                        If Not My.Settings.SetSameColours Then
                            ' The flag starts True and turns False as soon as any secondary screen
                            ' takes the called branch. The properties and setting written after
                            ' the loop follow this one flag, so if screens disagree, all of them
                            ' get the new colour as their called colour.
                            Dim Change_other_Backgrounds As Boolean = True
                            For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                If Additional_Screen.isPrimaryScreen = False Then
                                    Dim Panels_To_Change As Panel = DirectCast(Additional_Screen.Controls(Old_X_Panel.Name), Panel)
                                    If Panels_To_Change.Controls(Old_X_Label.Name).ForeColor = Additional_Screen.FlashBoard_NotCalled_Color Then
                                        'change to the new not called colour
                                        For I = 1 To 90
                                            If Panels_To_Change.Controls(I - 1).ForeColor = Additional_Screen.FlashBoard_NotCalled_Color Then Panels_To_Change.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                                        Next
                                    Else
                                        'change to the new called colour
                                        Change_other_Backgrounds = False
                                        For I = 1 To 90
                                            If Panels_To_Change.Controls(I - 1).ForeColor = Additional_Screen.FlashBoard_Called_Color Then Panels_To_Change.Controls(I - 1).ForeColor = ColorPaletteDialog.Color
                                        Next
                                    End If

                                End If
                            Next
                            ' Properties are assigned only after every screen's pass has run,
                            ' since each pass compares against the old property value.
                            If Change_other_Backgrounds Then
                                For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                    If Additional_Screen.isPrimaryScreen = False Then Additional_Screen.FlashBoard_NotCalled_Color = ColorPaletteDialog.Color
                                Next
                                If My.Settings.PlayingRegularBingo Then
                                    My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                                Else
                                    My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                                End If
                            Else
                                'change the other screens also
                                For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                    If Additional_Screen.isPrimaryScreen = False Then Additional_Screen.FlashBoard_Called_Color = ColorPaletteDialog.Color
                                Next
                                If My.Settings.PlayingRegularBingo Then
                                    My.Settings.SecondaryScreen_FlashBoardCalled_Colour_RegularBingo = ColorPaletteDialog.Color
                                Else
                                    My.Settings.SecondaryScreen_FlashBoardCalled_Colour_QuickBingo = ColorPaletteDialog.Color
                                End If
                            End If
                        End If
                    End If

                End If
            ElseIf (e.Button = MouseButtons.Left) And (My.Settings.UseBlower = True) Then
                'Get the number if it is not already called
                BoardNumberClicked = DirectCast(sender, Label)
                ' Calling is allowed while the claim button is shown, or while it is hidden and
                ' NumbersBeenCalled is still empty. These members belong to the instance handling
                ' the event, not necessarily to the screen that owns the label. BoardNumberClicked
                ' is already set above, even when no number ends up called.
                If ClaimBingoButton.Visible = True Or (ClaimBingoButton.Visible = False And NumbersBeenCalled.Count = 0) Then
                    ' The label's Tag, as a string, must still be in AllAvailableNumbers, so
                    ' clicking a label whose Tag has left that list does nothing.
                    If AllAvailableNumbers.Contains(CStr(BoardNumberClicked.Tag)) Then
                        CallANumberFromBlower()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashBoardGrid_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' A right-click on the board panel recolours the background of its first 90 child controls,
    ''' not the panel's own BackColor. Only settings are stored; unlike the board text handler, no
    ''' screen colour property is updated.
    ''' </summary>
    Private Sub FlashBoardPanel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = MouseButtons.Right Then
                If ColorPaletteDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The sender is used only to reach the owning screen; the recolouring works on
                    ' each screen's FlashBoardPanel field.
                    Dim Called_Screen = DirectCast(DirectCast(sender, Panel).Parent, CallerScreenClass)
                    If Called_Screen.isPrimaryScreen Then
                        For Counter_2 = 1 To 90
                            Called_Screen.FlashBoardPanel.Controls.Item(Counter_2 - 1).BackColor = ColorPaletteDialog.Color
                        Next Counter_2
                        ' The primary setting is written whether or not the secondary screens are
                        ' changed too.
                        My.Settings.PrimaryScreen_FlashBoardBackground_Colour = ColorPaletteDialog.Color
                        If My.Settings.SetSameColours Then
                            My.Settings.SecondaryScreen_FlashBoardBackground_Colour = ColorPaletteDialog.Color
                            For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                If Additional_Screen.isPrimaryScreen = False Then
                                    For Counter_2 = 1 To 90
                                        Additional_Screen.FlashBoardPanel.Controls.Item(Counter_2 - 1).BackColor = ColorPaletteDialog.Color
                                    Next Counter_2
                                End If
                            Next
                        End If
                    Else
                        ' From a secondary screen, every secondary screen is recoloured while
                        ' SetSameColours is off; with it on, the click changes nothing.
                        If Not My.Settings.SetSameColours Then
                            For Each Additional_Screen As CallerScreenClass In AllCallerScreens
                                If Additional_Screen.isPrimaryScreen = False Then
                                    For Counter_2 = 1 To 90
                                        Additional_Screen.FlashBoardPanel.Controls.Item(Counter_2 - 1).BackColor = ColorPaletteDialog.Color
                                    Next Counter_2
                                    ' This is written once per secondary screen, each time with
                                    ' the same value.
                                    My.Settings.SecondaryScreen_FlashBoardBackground_Colour = ColorPaletteDialog.Color

                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashBoardPanel_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' The first click hides the help check box, marks it checked and turns off CallerToolTip. The
    ''' Visible test makes any later call do nothing, and nothing in this handler turns the tool
    ''' tips back on.
    ''' </summary>
    Private Sub CallerHelpCheckBox_Click(sender As Object, e As EventArgs)
        Try
            If CallerHelpCheckBox.Visible = True Then
                CallerHelpCheckBox.Visible = False
                CallerHelpCheckBox.Checked = True
                CallerToolTip.Active = False
			End If

		Catch ex As Exception
			' Errors here are shown with an information icon, while the label colour handler uses
			' an error icon.
			MessageBox.Show(ex.Message, "CallerHelpCheckBox_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End Try
	End Sub

#End Region

End Class
