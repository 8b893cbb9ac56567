' Lets the layout editor move, resize and restyle controls on a caller screen with the mouse, and
' records each change in that screen's AllEditedControlValues list. Ctrl_MouseMove reads the
' Dragging and ResizeCtrl flags and the reference point in CurrentMouseLocation. It then moves or
' resizes the control under the mouse, or the whole flashboard panel when a flashboard cell is
' hit, and reports the new position through Editor_UpdatePosition. Ctrl_MouseUp clears those flags
' and opens the font dialog on a middle click. It then hands the final font, location or size to
' UpdateEditedVariables, which finds the control's entry by name and stores the value in the slot
' that fits the flashboard visibility and game state. Ctrl_Paint draws a dashed frame around the
' control it paints, and every handler finds its target screen through the sender's parent chain
' and shows its own exceptions in a message box instead of letting them escape.
Option Explicit On
Imports System.Deployment.Application

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles mouse movement over an editable control. While Dragging is set, the control follows
    ''' the cursor. While ResizeCtrl is set, the flashboard and the ticket grow or shrink in whole
    ''' cell steps, and other panels and controls grow by the raw mouse delta while staying inside
    ''' the parent's client area. If both flags are set, both blocks run in the same event.
    ''' </summary>
    Private Sub Ctrl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim originalCtrl As Control = CType(sender, Control)  'the original ctrl that called the SUB
            Dim parentctrl As Control = originalCtrl.Parent 'most controls will have a parent, but not all
            Dim CallerScreen As CallerScreenClass
            ' A control inside a Panel or GroupBox sits one level deeper, so the screen is its
            ' grandparent; any other control is taken to sit directly on the screen. If the cast
            ' fails, or the parent is Nothing and CallerScreen ends up Nothing, the exception
            ' lands in the Catch below.
            If TypeOf parentctrl Is Panel Or TypeOf parentctrl Is GroupBox Then
                CallerScreen = CType(parentctrl.Parent, CallerScreenClass)
            Else
                CallerScreen = CType(originalCtrl.Parent, CallerScreenClass)
            End If
            ' A flashboard cell is never moved or resized by itself, because the edit is
            ' redirected to FlashBoardPanel. The cell's offset inside the panel is saved first, so
            ' the resize code can turn mouse coordinates, which arrive relative to the cell, into
            ' panel coordinates.
            If originalCtrl.Name.StartsWith("FlashBoard") Then
                CallerScreen.Edit_FlashBoardCellOffset = New Point(originalCtrl.Left, originalCtrl.Top)
                originalCtrl = CallerScreen.FlashBoardPanel
            End If

            ' CurrentMouseLocation is not updated while dragging. Moving the control by the delta
            ' puts it back under the cursor, so the next event again reports the grab point plus
            ' only the new movement. Example: grab point (10,5) and event at (14,3) move the
            ' control 4 right and 2 up.
            If CallerScreen.Dragging Then
                originalCtrl.Left = originalCtrl.Left + (e.X - CurrentMouseLocation.X)
                originalCtrl.Top = originalCtrl.Top + (e.Y - CurrentMouseLocation.Y)
                Editor_UpdatePosition(originalCtrl, CallerFontDialog)
            End If
            ' Panels and group boxes are checked first, and the flashboard panel gets its own
            ' cell-based branch inside that check.
            If CallerScreen.ResizeCtrl Then
                If TypeOf originalCtrl Is Panel Or TypeOf originalCtrl Is GroupBox Then
                    ' The flashboard is resized by changing the size of its cells one step at a
                    ' time and then rebuilding the panel around them, so the panel size always
                    ' follows from the cell size.
                    If originalCtrl Is CallerScreen.FlashBoardPanel Then
                        Dim OutlierTest As Integer
                        Dim CellSize As Size
                        ' The multipliers are the number of cells across and down for the active
                        ' layout, for example 15 across and 6 down in regular layout 2. If no
                        ' layout value matches, both stay 0.
                        Dim CellMultiplierX As Byte = 0
                        Dim CellMultiplierY As Byte = 0
                        'all flashboardcards are the same size. Get this once and use it repeatedly
                        CellSize.Width = 5
                        ' CInt(5 / 1.25) = 4, so one step adds or removes 5 pixels of width and 4
                        ' of height together, keeping the 5:4 cell proportion.
                        CellSize.Height = CInt(CellSize.Width / 1.25)
                        'get a flashboard size and apply it to the flashboardcontrols. the flashboard is simply a panel to move them all around
                        If My.Settings.PlayingRegularBingo Then
                            If My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 1 Then
                                CellMultiplierX = FlashBoardBorderWidth
                                CellMultiplierY = 9
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 2 Then
                                CellMultiplierX = 15
                                CellMultiplierY = 6
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 3 Then
                                CellMultiplierX = 9
                                CellMultiplierY = FlashBoardBorderWidth
                            ElseIf My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = 4 Then
                                CellMultiplierX = 6
                                CellMultiplierY = 15
                            End If
                        ElseIf My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout = 5 Then
                            CellMultiplierX = 16
                            CellMultiplierY = 5
                        ElseIf My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout = 6 Then
                            CellMultiplierX = 8
                            CellMultiplierY = FlashBoardBorderWidth
                        End If
                        'we changed the size of the flashboardcells, but the flashboard itself is still the same before we started this edit
                        'it looks best with resizing of the flashboard cells has them spaced out evenly so we change the Cell Spacing to compensate
                        If (e.X + CallerScreen.Edit_FlashBoardCellOffset.X) - CurrentMouseLocation.X < 0 - CellSize.Width Then
                            OutlierTest = originalCtrl.Width - (CellMultiplierX * CellSize.Width)
                            ' A shrink is refused unless the panel, minus one step for every cell
                            ' across and down, would still exceed MinimumSize in both directions.
                            ' Example: layout 2 needs Width - 75 > MinimumSize.Width and Height -
                            ' 24 > MinimumSize.Height.
                            If OutlierTest > originalCtrl.MinimumSize.Width And originalCtrl.Height - (CellMultiplierY * CellSize.Height) > originalCtrl.MinimumSize.Height Then
                                ' After an accepted step the reference point jumps to the current
                                ' pointer, so the next step needs another full step of travel.
                                CurrentMouseLocation.X = e.X + CallerScreen.Edit_FlashBoardCellOffset.X
                                CurrentMouseLocation.Y = e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y
                                CallerScreen.Editor_FlashBoard_CellSize = New Size(CallerScreen.Editor_FlashBoard_CellSize.Width - CellSize.Width, CallerScreen.Editor_FlashBoard_CellSize.Height - CellSize.Height)
                            End If
                        ElseIf (e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y) - CurrentMouseLocation.Y < 0 - CellSize.Height Then
                            OutlierTest = originalCtrl.Width - (CellMultiplierX * CellSize.Width)
                            If OutlierTest > originalCtrl.MinimumSize.Width And originalCtrl.Height - (CellMultiplierY * CellSize.Height) > originalCtrl.MinimumSize.Height Then
                                CurrentMouseLocation.X = e.X + CallerScreen.Edit_FlashBoardCellOffset.X
                                CurrentMouseLocation.Y = e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y
                                CallerScreen.Editor_FlashBoard_CellSize = New Size(CallerScreen.Editor_FlashBoard_CellSize.Width - CellSize.Width, CallerScreen.Editor_FlashBoard_CellSize.Height - CellSize.Height)
                            End If
                        ElseIf (e.X + CallerScreen.Edit_FlashBoardCellOffset.X) - CurrentMouseLocation.X > CellSize.Width Then
                            ' A grow is refused unless the panel, plus one step for every cell,
                            ' would still end inside the parent's client width and height. With
                            ' layout 2 that means Right + 75 and Bottom + 24 must stay below them.
                            If originalCtrl.Right + (CellMultiplierX * CellSize.Width) < originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left And originalCtrl.Bottom + (CellMultiplierY * CellSize.Height) < originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                                CurrentMouseLocation.X = e.X + CallerScreen.Edit_FlashBoardCellOffset.X
                                CurrentMouseLocation.Y = e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y
                                CallerScreen.Editor_FlashBoard_CellSize = New Size(CallerScreen.Editor_FlashBoard_CellSize.Width + CellSize.Width, CallerScreen.Editor_FlashBoard_CellSize.Height + CellSize.Height)
                            End If
                        ElseIf (e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y) - CurrentMouseLocation.Y > CellSize.Height Then
                            If originalCtrl.Right + (CellMultiplierX * CellSize.Width) < originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left And originalCtrl.Bottom + (CellMultiplierY * CellSize.Height) < originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                                CurrentMouseLocation.X = e.X + CallerScreen.Edit_FlashBoardCellOffset.X
                                CurrentMouseLocation.Y = e.Y + CallerScreen.Edit_FlashBoardCellOffset.Y
                                CallerScreen.Editor_FlashBoard_CellSize = New Size(CallerScreen.Editor_FlashBoard_CellSize.Width + CellSize.Width, CallerScreen.Editor_FlashBoard_CellSize.Height + CellSize.Height)
                            End If
                        End If
                        'to set the new flashboardcell size we set the visibility of the flashboard to false without doing a me.refresh. if we set the 
                        'visibility to true again the flashboardcells should be given the correct Sizes which are spaced out best
                        CallerScreen.FlashBoardPanel.Visible = False
                        ' Indexes 0 to 89 are written, so the panel must hold at least 90 child
                        ' controls or this throws into the Catch. Every cell gets the same size,
                        ' which is why Controls(1) stands for any cell below.
                        For GetCellSize = 1 To 90 'set all the flashboardcells
                            CallerScreen.FlashBoardPanel.Controls(GetCellSize - 1).Size = CallerScreen.Editor_FlashBoard_CellSize
                        Next
                        'the size of the flashboard follows from the number of cells in the X and Y directions
                        CallerScreen.FlashBoardPanel_Size = New Size(CallerScreen.FlashBoardPanel.Controls(1).Width * CellMultiplierX + 20, CallerScreen.FlashBoardPanel.Controls(1).Height * CellMultiplierY + 20)
                        'the FlashBoard_XVar and FlashBoard_YVar determine the distance between the screen cells within the flashboard
                        CallerScreen.FlashBoard_XVar = CInt((CallerScreen.FlashBoardPanel_Size.Width / 2) - (CallerScreen.FlashBoardPanel.Controls(1).Width / 2) - ((CallerScreen.FlashBoardPanel_Size.Width - (CallerScreen.FlashBoardPanel.Controls(1).Width * CellMultiplierX)) / 2))
                        CallerScreen.FlashBoard_YVar = CInt((CallerScreen.FlashBoardPanel_Size.Height / 2) - (CallerScreen.FlashBoardPanel.Controls(1).Height / 2) - ((CallerScreen.FlashBoardPanel_Size.Height - (CallerScreen.FlashBoardPanel.Controls(1).Height * CellMultiplierY)) / 2))
                        'when resizing the flashboardcontrols if variables aren't set correctly they are not placed correctly
                        'these variables are kept so they can be used each time the GUI changes with the help of subs like 'SetSizeAndFont_To_LowerResolution' or 'EditLayout_UpdateCtrlsForScreenResolution'
                        'These subs are called often (window resize/restore, 'remote access' connected/disconnected, video window opened/closed) and each time they shouldn't jump to a
                        'different flashboardcell-layout as it was before. So here we copy the FlashBoard_Xvar and FlashBoard_YVar
                        CallerScreen.FlashBoard_XVar_Copy = CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoard_YVar_Copy = CallerScreen.FlashBoard_YVar
                        'resize the flashboard
                        CallerScreen.FlashBoardPanel.Size = CallerScreen.FlashBoardPanel_Size
                        'relocate the flashboard controls
                        LayoutTheFlashboard(CallerScreen)
                        ' The panel is shown again only after cell sizes, panel size and cell
                        ' positions are all set.
                        CallerScreen.FlashBoardPanel.Visible = True
                        ' Editor_UpdatePosition receives the panel, not the cell that raised the
                        ' event, because originalCtrl was redirected above.
                        Editor_UpdatePosition(originalCtrl, CallerScreen.CallerFontDialog)
                        'restore the sizing of the flahBoard
                        CallerScreen.Refresh()
                    Else 'resize panels which are used to group controls 
                        ' Ordinary panels and group boxes follow the mouse delta directly. Each
                        ' axis is applied, tested against the parent's client area and undone if
                        ' it overflows, so width and height are limited independently. Example: a
                        ' dx of 8 that pushes Right past the client width is taken back while dy
                        ' is still applied.
                        originalCtrl.Width = originalCtrl.Width + (e.X - CurrentMouseLocation.X)
                        If originalCtrl.Right > originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left Then
                            originalCtrl.Width = originalCtrl.Width - (e.X - CurrentMouseLocation.X)
                        End If
                        originalCtrl.Height = originalCtrl.Height + (e.Y - CurrentMouseLocation.Y)
                        If originalCtrl.Bottom > originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                            originalCtrl.Height = originalCtrl.Height - (e.Y - CurrentMouseLocation.Y)
                        End If
                        'resize the panels. If a controls lies on the edge of a panel the control is allowed to move to accomodate the resizing
                        For Each ctrl As Control In originalCtrl.Controls
                            ' A child that touches or passes the right or bottom edge is carried
                            ' along with that edge. If the move would leave its Left or Top at 2
                            ' or less, the panel is set to the child's size plus 4 and the child
                            ' is pinned at 2, keeping a 2 pixel margin. The loop then stops, so
                            ' later children are not adjusted in this event. Example: Left 10 and
                            ' dx -12 fail 10 > 14, so the width becomes child width + 4.
                            If ctrl.Right >= originalCtrl.Width Then
                                If ctrl.Left > 2 - (e.X - CurrentMouseLocation.X) Then
                                    ctrl.Left = ctrl.Left + (e.X - CurrentMouseLocation.X)
                                Else
                                    originalCtrl.Width = ctrl.Width + 4
                                    ctrl.Left = 2
                                    Exit For
                                End If
                            End If
                            If ctrl.Bottom >= originalCtrl.Height Then
                                If ctrl.Top > 2 - (e.Y - CurrentMouseLocation.Y) Then
                                    ctrl.Top = ctrl.Top + (e.Y - CurrentMouseLocation.Y)
                                Else
                                    originalCtrl.Height = ctrl.Height + 4
                                    ctrl.Top = 2
                                    Exit For
                                End If
                            End If
                        Next
                        ' The current mouse point becomes the reference after every event, so each
                        ' delta is relative to the previous event. This differs from the
                        ' flashboard and ticket branches, which move the reference only after a
                        ' full step.
                        originalCtrl.Refresh()
                        CurrentMouseLocation.X = e.X
                        CurrentMouseLocation.Y = e.Y
                        ' Editor_UpdatePosition is called after the reference point moves, so it
                        ' sees the size this event produced.
                        Editor_UpdatePosition(originalCtrl, CallerScreen.CallerFontDialog)
                    End If
                ElseIf originalCtrl Is CallerScreen.TicketLabel Then
                    Dim OutlierTest As Integer
                    Dim CellMultiplierX As Byte = 0
                    Dim CellMultiplierY As Byte = 0
                    Dim CellSize As Size
                    If My.Settings.PlayingRegularBingo Then
                        CellSize.Width = 2
                        CellSize.Height = 2
                        CellMultiplierX = 9
                        CellMultiplierY = 3
                    Else
                        CellSize.Width = 5
                        CellSize.Height = CInt(CellSize.Width / 1.25)
                        CellMultiplierX = 4
                        CellMultiplierY = 4
                    End If
                    If CInt(e.X - CurrentMouseLocation.X) < 0 - CellSize.Width Then
                        OutlierTest = originalCtrl.Width - (CellMultiplierX * CellSize.Width)
                        ' Example, regular bingo: a shrink needs Width - 18 > MinimumSize.Width
                        ' and Height - 6 > MinimumSize.Height. Each accepted step takes 2 from
                        ' both cell dimensions.
                        If OutlierTest > originalCtrl.MinimumSize.Width And originalCtrl.Height - (CellMultiplierY * CellSize.Height) > originalCtrl.MinimumSize.Height Then
                            CurrentMouseLocation.X = e.X
                            CurrentMouseLocation.Y = e.Y
                            CallerScreen.TicketCellWidth -= CellSize.Width
                            CallerScreen.TicketCellHeight -= CellSize.Height
                        End If
                    ElseIf (e.Y - CurrentMouseLocation.Y) < 0 - CellSize.Height Then
                        OutlierTest = originalCtrl.Width - (CellMultiplierX * CellSize.Width)
                        If OutlierTest > originalCtrl.MinimumSize.Width And originalCtrl.Height - (CellMultiplierY * CellSize.Height) > originalCtrl.MinimumSize.Height Then
                            CurrentMouseLocation.X = e.X
                            CurrentMouseLocation.Y = e.Y
                            CallerScreen.TicketCellWidth -= CellSize.Width
                            CallerScreen.TicketCellHeight -= CellSize.Height
                        End If
                    ElseIf (e.X - CurrentMouseLocation.X) > CellSize.Width Then
                        ' A grow needs Right + 18 and Bottom + 6 to stay inside the parent's
                        ' client area in regular bingo, and Right + 20 and Bottom + 16 otherwise.
                        If originalCtrl.Right + (CellMultiplierX * CellSize.Width) < originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left And originalCtrl.Bottom + (CellMultiplierY * CellSize.Height) < originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                            CurrentMouseLocation.X = e.X
                            CurrentMouseLocation.Y = e.Y
                            CallerScreen.TicketCellWidth += CellSize.Width
                            CallerScreen.TicketCellHeight += CellSize.Height
                        End If
                    ElseIf (e.Y - CurrentMouseLocation.Y) > CellSize.Height Then
                        If originalCtrl.Right + (CellMultiplierX * CellSize.Width) < originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left And originalCtrl.Bottom + (CellMultiplierY * CellSize.Height) < originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                            CurrentMouseLocation.X = e.X
                            CurrentMouseLocation.Y = e.Y
                            CallerScreen.TicketCellWidth += CellSize.Width
                            CallerScreen.TicketCellHeight += CellSize.Height
                        End If
                    End If
                    ' The label is rebuilt only when the cell size differs from the last rebuilt
                    ' one, so events that accepted no step do no work. Editor_OldTicket_CellSize
                    ' is set at the end to make this size the new reference.
                    If CallerScreen.Editor_OldTicket_CellSize.Width <> CallerScreen.TicketCellWidth Or CallerScreen.Editor_OldTicket_CellSize.Height <> CallerScreen.TicketCellHeight Then
                        ' The label stays hidden while its fonts, size and ticket contents are
                        ' redone, and is shown again only after all three.
                        CallerScreen.TicketLabel.Visible = False
                        If My.Settings.PlayingRegularBingo Then
                            ' Example: regular cells of 20 by 20 give CInt(190) by 80, and other
                            ' games with cells of 20 by 16 give 90 by 80.
                            CallerScreen.TicketLabel_Size = New Size(CInt(CallerScreen.TicketCellWidth * 9.5), CallerScreen.TicketCellHeight * 4)
                        Else
                            CallerScreen.TicketLabel_Size = New Size(CInt(CallerScreen.TicketCellWidth * 4.5), CallerScreen.TicketCellHeight * 5)
                        End If
                        CallerScreen.SetTicketLabelFonts(CallerScreen.TicketLabel.Font, CallerScreen.TicketLabel.Font.Style)
                        CallerScreen.TicketLabel.Size = CallerScreen.TicketLabel_Size
                        CheckTheTicket()
                        CallerScreen.TicketLabel.Visible = True
                        Editor_UpdatePosition(originalCtrl, CallerScreen.CallerFontDialog)
                        'restore the sizing of the ticket
                        CallerScreen.Refresh()
                        CallerScreen.Editor_OldTicket_CellSize = New Size(CallerScreen.TicketCellWidth, CallerScreen.TicketCellHeight)
                    End If
                Else
                    ' Any other control is resized the same way as a grouping panel, but it has no
                    ' children to carry along.
                    originalCtrl.Width = originalCtrl.Width + (e.X - CurrentMouseLocation.X)
                    If originalCtrl.Right > originalCtrl.Parent.ClientRectangle.Right - originalCtrl.Parent.ClientRectangle.Left Then
                        originalCtrl.Width = originalCtrl.Width - (e.X - CurrentMouseLocation.X)
                    End If
                    originalCtrl.Height = originalCtrl.Height + (e.Y - CurrentMouseLocation.Y)
                    If originalCtrl.Bottom > originalCtrl.Parent.ClientRectangle.Bottom - originalCtrl.Parent.ClientRectangle.Top Then
                        originalCtrl.Height = originalCtrl.Height - (e.Y - CurrentMouseLocation.Y)
                    End If
                    originalCtrl.Refresh()
                    CurrentMouseLocation.X = e.X
                    CurrentMouseLocation.Y = e.Y
                    Editor_UpdatePosition(originalCtrl, CallerScreen.CallerFontDialog)
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed, so one failing event does not stop later mouse
            ' events. Changes made before the failure stay in place.
            MessageBox.Show(ex.Message, "Ctrl_MouseMove", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Ends an edit gesture. A middle-button release first opens the font dialog, for the one
    ''' control or for every control when the global font box is checked. Every release then clears
    ''' Dragging and ResizeCtrl, records the final location or size, restores a transparent
    ''' background if WasTransparent is set, and refreshes the editor info.
    ''' </summary>
    Private Sub Ctrl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim originalCtrl As Control = CType(sender, Control)  'the original ctrl that called the SUB
            Dim parentctrl As Control = originalCtrl.Parent 'most controls will have a parent, but not all
            Dim CallerScreen As CallerScreenClass
            If TypeOf parentctrl Is Panel Or TypeOf parentctrl Is GroupBox Then
                CallerScreen = CType(parentctrl.Parent, CallerScreenClass)
            Else
                CallerScreen = CType(originalCtrl.Parent, CallerScreenClass)
            End If
            ' As in Ctrl_MouseMove, a flashboard cell stands for the whole flashboard panel.
            If originalCtrl.Name.StartsWith("FlashBoard") Then
                originalCtrl = CallerScreen.FlashBoardPanel
            End If
            ' Only the middle button opens the font dialog, and closing it with anything other
            ' than OK changes nothing.
            If e.Button = MouseButtons.Middle Then  'middle mouse button
                Editor_GetInfo(originalCtrl, Nothing) 'in this case Nothing because the Editor is not yet visible, but we want the value of originalCtrl.name in the Editor        
                If CallerScreen.CallerFontDialog.ShowDialog() = DialogResult.OK Then
                    If LayoutEditorGlobalFontCheckbox.Checked = False Then
                        If originalCtrl Is CallerScreen.TicketLabel Then
                            CallerScreen.TicketLabel.Font = CallerScreen.CallerFontDialog.Font
                            CallerScreen.SetTicketLabelFonts(CallerScreen.CallerFontDialog.Font, CallerScreen.CallerFontDialog.Font.Style)
                            CheckTheTicket()
                        ElseIf originalCtrl Is CallerScreen.FlashBoardPanel Then
                            'when the flashboard is changed with a younger or older version in some preloaded Layout, also the Cells within the flashboard should change
                            'therefor we set the flashboard cells the same as the flashboards and change the font used for future cells
                            CallerScreen.FlashBoardPanel.Font = New Font(CallerScreen.CallerFontDialog.Font.FontFamily, CallerScreen.CallerFontDialog.Font.Size, CallerScreen.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                            'When the current font size of a non current number is chosen, the new fontsize of actual or future control must be updated. Same for the font style
                            CallerScreen.BingoBoardNonCurrentNumber_FontSize = CallerScreen.CallerFontDialog.Font.Size
                            ' Current numbers are always 10 points larger than the rest. Picking
                            ' 24 pt sets 24 for non-current cells and 34 for the current one.
                            CallerScreen.BingoBoardCurrentNumber_FontSize = CallerScreen.BingoBoardNonCurrentNumber_FontSize + 10
                            CallerScreen.BingoBoardPanelControlsFontStyle = CallerScreen.CallerFontDialog.Font.Style
                            ' All 90 cells get the non-current size and the new style, which again
                            ' needs at least 90 child controls.
                            For FlashBoardCtrlNr = 1 To 90
                                'the flashboardcontrols should have the same font as the new flbCallerFontDialog.Font font and the same fontsize as the flashboard nonCurrent cards
                                CallerScreen.FlashBoardPanel.Controls(FlashBoardCtrlNr - 1).Font = New Font(CallerScreen.FlashBoardPanel.Font.FontFamily, CallerScreen.BingoBoardNonCurrentNumber_FontSize, CallerScreen.BingoBoardPanelControlsFontStyle, GraphicsUnit.Point)
                            Next
                        Else
                            originalCtrl.Font = New Font(CallerScreen.CallerFontDialog.Font.FontFamily, CallerScreen.CallerFontDialog.Font.Size, CallerScreen.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                        End If
                        ' Only the font is recorded for the edited control, not its size or
                        ' position.
                        CallerScreen.UpdateEditedVariables(originalCtrl, True, False, False, CallerScreen)
                    Else 'update all controls on the caller
                        ' Global mode keeps each control's own size and changes only family and
                        ' style, so relative sizes are preserved. Example: a 12 pt and a 40 pt
                        ' label switch family but stay 12 and 40.
                        For Each ctrl As Control In CallerScreen.Controls
                            If ctrl IsNot LayoutEditorControlPanelGroupBox Then
                                If ctrl Is CallerScreen.TicketLabel Then
                                    CallerScreen.TicketLabel.Font = CallerScreen.CallerFontDialog.Font
                                    CallerScreen.SetTicketLabelFonts(CallerScreen.CallerFontDialog.Font, CallerScreen.CallerFontDialog.Font.Style)
                                    CheckTheTicket()
                                ElseIf ctrl Is CallerScreen.FlashBoardPanel Then
                                    'when the flashboard is changed with a younger or older version in some preloaded Layout, also the Cells within the flashboard should change
                                    'therefor we set the flashboard cells the same as the flashboards and change the font used for future cells
                                    CallerScreen.FlashBoardPanel.Font = New Font(CallerScreen.CallerFontDialog.Font.FontFamily, CallerScreen.FlashBoardPanel.Font.Size, CallerScreen.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                    'When the current font style of a control within the flashboardpanel changes 
                                    CallerScreen.BingoBoardPanelControlsFontStyle = CallerScreen.CallerFontDialog.Font.Style
                                    For FlashBoardCtrlNr = 1 To 90
                                        'the flashboardcontrols should have the same font as the new flbCallerFontDialog.Font font and the same fontsize as the previous flashboard
                                        CallerScreen.FlashBoardPanel.Controls(FlashBoardCtrlNr - 1).Font = New Font(CallerScreen.FlashBoardPanel.Font.FontFamily, CallerScreen.BingoBoardNonCurrentNumber_FontSize, CallerScreen.BingoBoardPanelControlsFontStyle, GraphicsUnit.Point)
                                    Next
                                Else
                                    ctrl.Font = New Font(CallerScreen.CallerFontDialog.Font.FontFamily, ctrl.Font.Size, CallerScreen.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                    ' Children one level down are restyled and recorded one by
                                    ' one, and deeper descendants are not visited.
                                    For Each subctrl As Control In ctrl.Controls
                                        subctrl.Font = New Font(CallerScreen.CallerFontDialog.Font.FontFamily, subctrl.Font.Size, CallerScreen.CallerFontDialog.Font.Style, GraphicsUnit.Point)
                                        CallerScreen.UpdateEditedVariables(subctrl, True, False, False, CallerScreen)
                                    Next
                                End If
                            End If
                            ' This runs for every top-level control, including the editor group
                            ' box skipped above. It records something only when the control's name
                            ' has an entry.
                            CallerScreen.UpdateEditedVariables(ctrl, True, False, False, CallerScreen)
                        Next
                    End If
                End If
            End If

            ' Each flag is cleared and its kind of value recorded: location after a drag, size
            ' after a resize. Both run if both flags were set.
            If CallerScreen.Dragging Then
                CallerScreen.Dragging = False
                CallerScreen.UpdateEditedVariables(originalCtrl, False, True, False, CallerScreen)
            End If
            If CallerScreen.ResizeCtrl Then
                CallerScreen.ResizeCtrl = False
                CallerScreen.UpdateEditedVariables(originalCtrl, False, False, True, CallerScreen)
            End If
            If CallerScreen.WasTransparent Then
                originalCtrl.BackColor = Color.Transparent
            End If
            'after mouseup get the final info to show in the Editor
            If originalCtrl.Name.StartsWith("FlashBoard") Then
                Editor_GetInfo(CallerScreen.FlashBoardPanel, Nothing) 'in this case Nothing because the Editor is not yet visible, but we want the value of originalCtrl.name in the Editor        
            Else
                Editor_GetInfo(originalCtrl, Nothing) 'in this case Nothing because the Editor is not yet visible, but we want the value of originalCtrl.name in the Editor        
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Ctrl_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a one pixel dashed rectangle on the control's own surface with currentPen, a shared
    ''' pen whose DashStyle is set to Dash on every paint.
    ''' </summary>
    Private Sub Ctrl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        'draw the dashed border around the control
        Try
            Dim originalCtrl As Control = CType(sender, Control)  'the original ctrl that called the SUB
            currentPen.DashStyle = Drawing2D.DashStyle.Dash
            'draw a line around the resizing area
            Dim Corner As Point() = {New Point(0, 0), New Point(originalCtrl.Width - 1, 0), _
                                    New Point(originalCtrl.Width - 1, originalCtrl.Height - 1), _
                                    New Point(0, originalCtrl.Height - 1), _
                                    New Point(0, 0)}
            e.Graphics.DrawLines(currentPen, Corner)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Ctrl_Paint", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Stores one edited value of a control in its entry in AllEditedControlValues, matched by
    ''' name. newFont takes precedence over newLocation, and a call with neither flag is treated as
    ''' a size change. With no matching name, nothing is stored.
    ''' </summary>
    Private Sub UpdateEditedVariables(ByVal newCtrl As Control, ByVal newFont As Boolean, ByVal newLocation As Boolean, ByVal newSize As Boolean, ByVal CallerScreen As CallerScreenClass)
        'Lookup in which number set this variable/control will be updated and call the right Sub
        Try
            ' nrset goes up by one on each pass, so it always equals the loop counter, which is
            ' the index being tested.
            Dim nrset As Integer = 0 'indicates which of the number-sets we are editing
            For CheckAllEditedControlValues = 0 To CallerScreen.AllEditedControlValues.Count - 1
                If CallerScreen.AllEditedControlValues(nrset).EditedControl_Name = newCtrl.Name Then
                    ' These three labels are stored by their top centre, X + Width/2, so their
                    ' position survives width changes. Example: X 100 with Width 300 stores (250,
                    ' Y). Position is kept separately for the flashboard shown and hidden.
                    If newCtrl Is CallerScreen.CurrentGameLabel Or newCtrl Is CallerScreen.TicketColourLabel Or newCtrl Is CallerScreen.BingoLingoLabel Then
                        If newFont Then
                            CallerScreen.AllEditedControlValues(nrset).EditedControl_Font = newCtrl.Font
                        Else
                            If newLocation Then
                                If CallerScreen.FlashBoardPanel.Visible = False Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_NoFlashBoard_LocationTopCentre = New Point(CInt(newCtrl.Location.X + (newCtrl.Width / 2)), newCtrl.Location.Y)
                                Else
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_WithFlashBoard_LocationTopCentre = New Point(CInt(newCtrl.Location.X + (newCtrl.Width / 2)), newCtrl.Location.Y)
                                End If
                            Else
                                ' A size change also moves the centre, so the top centre is stored
                                ' again along with the size.
                                CallerScreen.AllEditedControlValues(nrset).EditedControl_Size = newCtrl.Size
                                If CallerScreen.FlashBoardPanel.Visible = False Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_NoFlashBoard_LocationTopCentre = New Point(CInt(newCtrl.Location.X + (newCtrl.Width / 2)), newCtrl.Location.Y)
                                Else
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_WithFlashBoard_LocationTopCentre = New Point(CInt(newCtrl.Location.X + (newCtrl.Width / 2)), newCtrl.Location.Y)
                                End If
                            End If
                        End If
                    ElseIf newCtrl Is CallerScreen.CurrentCalledNumberLabel Then
                        ' The called-number label has three sets of font, location and size.
                        ' Welcome is used while TotalNumbersCalled is 0, whatever the flashboard
                        ' state. Once numbers are called, Large is used with the flashboard hidden
                        ' and Small with it shown.
                        If CallerScreen.FlashBoardPanel.Visible = False Then  'The controls currentcallednumber font and location is different when the flashboard is visible or invisible
                            If TotalNumbersCalled = 0 Then
                                If newFont Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberFontWelcome = newCtrl.Font
                                Else
                                    If newLocation Then
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberLocationWelcome = newCtrl.Location
                                    Else
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberSizeWelcome = newCtrl.Size
                                    End If
                                End If
                            Else
                                If newFont Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberFontLarge = newCtrl.Font
                                Else
                                    If newLocation Then
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberLocationLarge = newCtrl.Location
                                    Else
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberSizeLarge = newCtrl.Size
                                    End If
                                End If
                            End If
                        Else
                            If TotalNumbersCalled = 0 Then
                                If newFont Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberFontWelcome = newCtrl.Font
                                Else
                                    If newLocation Then
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberLocationWelcome = newCtrl.Location
                                    Else
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberSizeWelcome = newCtrl.Size
                                    End If
                                End If
                            Else
                                If newFont Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberFontSmall = newCtrl.Font
                                Else
                                    If newLocation Then
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberLocationSmall = newCtrl.Location
                                    Else
                                        CallerScreen.AllEditedControlValues(nrset).EditedControl_CurrentNumberSizeSmall = newCtrl.Size
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If newFont Then
                            If newCtrl Is CallerScreen.FlashBoardPanel Then
                                CallerScreen.AllEditedControlValues(nrset).EditedControl_Font = newCtrl.Font
                            Else
                                CallerScreen.AllEditedControlValues(nrset).EditedControl_Font = newCtrl.Font
                            End If
                        Else
                            ' Other controls store their top-left location, again in separate
                            ' slots for the flashboard shown and hidden.
                            If newLocation Then
                                If CallerScreen.FlashBoardPanel.Visible = False Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_NoFlashBoard_Location = newCtrl.Location
                                Else
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_WithFlashBoard_Location = newCtrl.Location
                                End If
                            Else

                                ' The flashboard's size is stored with its first cell's size and
                                ' the XVar and YVar that Ctrl_MouseMove computes. Reading
                                ' Controls.Item(0) needs at least one cell.
                                If newCtrl Is CallerScreen.FlashBoardPanel Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_Size = newCtrl.Size
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_FlashBoardCellSize = newCtrl.Controls.Item(0).Size
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_FlashBoard_XVar = CallerScreen.FlashBoard_XVar
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_FlashBoard_YVar = CallerScreen.FlashBoard_YVar
                                ElseIf newCtrl Is CallerScreen.TicketLabel Then
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_Size = newCtrl.Size
                                    ' The ticket's cell size is stored alongside its label size,
                                    ' because Ctrl_MouseMove derives the label size from it.
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_TicketCellSize = New Size(CallerScreen.TicketCellWidth, CallerScreen.TicketCellHeight)
                                Else
                                    CallerScreen.AllEditedControlValues(nrset).EditedControl_Size = newCtrl.Size
                                End If
                            End If
                        End If
                    End If
                    ' Leaving after the first match means later entries with the same name are
                    ' never touched.
                    Exit Sub
                End If
                nrset += 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateEditedVariables", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
