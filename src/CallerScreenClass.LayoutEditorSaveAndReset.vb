' Saves the layout editor's state to a file, puts each caller screen's controls back to their
' values from before editing, and records which control the user has started to move or resize.
' Saving walks AllCallerScreens and writes each screen's AllEditedControlValues as pipe-delimited
' text, then refreshes MainForm's list of layouts and selects the saved file. Reset reads each
' screen's PriorEditingControlValues back onto its controls, then rebuilds AllEditedControlValues
' as a copy of those prior values, so later saves start from the restored state. Ctrl_MouseDown
' finds the screen and control under the mouse, redirects flashboard cells to their panel, and
' sets Dragging or ResizeCtrl, CurrentMouseLocation and LastControlEdited. Move and resize
' handling reads these values afterwards.
Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region "Layout Editor"

    ''' <summary>
    ''' Save layout for the Caller screens 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LayoutEditorSaveButton_Click(sender As Object, e As EventArgs) Handles LayoutEditorSaveButton.Click
        ' Any exception from building the text, showing the dialog or writing the file goes to an
        ' information message box and is not raised further. If the failure happens before
        ' WriteAllText, nothing is written.
        Try
            ' The whole file is built in memory first, so the save dialog only appears once every
            ' screen has been serialised without error.
            Dim sLayoutWrite As String = ""

            ' Each screen writes a header line, then one line per entry in AllEditedControlValues,
            ' then a "##" line that closes its block. A header looks like
            ' "Primary|ScreenName|1024,768".
            For Each EditedCallerScreen In AllCallerScreens
                ' The header uses ClientSize, so the stored width and height leave out the window
                ' border and title bar.
                If EditedCallerScreen.isPrimaryScreen Then
                    sLayoutWrite &= "Primary|" & EditedCallerScreen.Name & "|" & EditedCallerScreen.ClientSize.Width.ToString & "," & EditedCallerScreen.ClientSize.Height.ToString & vbCrLf
                Else
                    sLayoutWrite &= "Secondary|" & EditedCallerScreen.Name & "|" & EditedCallerScreen.ClientSize.Width.ToString & "," & EditedCallerScreen.ClientSize.Height.ToString & vbCrLf
                End If

                ' Entries are written in array order, so a reader of the file sees the controls in
                ' the same order as AllEditedControlValues.
                For iControl As Integer = 0 To EditedCallerScreen.AllEditedControlValues.Count - 1
                    ' These three labels store top-centre points instead of top-left locations,
                    ' and reset turns them back into a left edge using the label's width. The line
                    ' is name|font name,size,style|width,height|no-flashboard x,y|with-flashboard
                    ' x,y.
                    If ((EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = EditedCallerScreen.BingoLingoLabel.Name) Or
                        (EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = EditedCallerScreen.CurrentGameLabel.Name) Or
                        (EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = EditedCallerScreen.TicketColourLabel.Name)) Then
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name & "|"
                        ' Concatenating the FontStyle enum with & writes its numeric value, so
                        ' Bold is written as 1 and Bold plus Italic as 3.
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_LocationTopCentre.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_LocationTopCentre.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_LocationTopCentre.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_LocationTopCentre.Y
                        sLayoutWrite &= vbCrLf
                    ElseIf EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = CurrentCalledNumberLabel.Name Then
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontWelcome.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontWelcome.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontWelcome.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontSmall.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontSmall.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontSmall.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontLarge.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontLarge.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberFontLarge.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeWelcome.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeWelcome.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeSmall.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeSmall.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeLarge.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberSizeLarge.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationWelcome.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationWelcome.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationSmall.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationSmall.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationLarge.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_CurrentNumberLocationLarge.Y
                        sLayoutWrite &= vbCrLf
                    ElseIf EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = FlashBoardPanel.Name Then
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_FlashBoardCellSize.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_FlashBoardCellSize.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_FlashBoard_XVar & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_FlashBoard_YVar
                        sLayoutWrite &= vbCrLf
                    ElseIf EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name = TicketLabel.Name Then
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_TicketCellSize.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_TicketCellSize.Height
                        sLayoutWrite &= vbCrLf
                    Else
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Name & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Name & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Size & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Font.Style & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Width & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_Size.Height & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_NoFlashBoard_Location.Y & "|"
                        sLayoutWrite &= EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.X & "," & EditedCallerScreen.AllEditedControlValues(iControl).EditedControl_WithFlashBoard_Location.Y
                        sLayoutWrite &= vbCrLf
                    End If
                Next
                ' "##" on its own line marks the end of one screen's block, so screens can be told
                ' apart in a single file.
                sLayoutWrite &= "##" & vbCrLf
            Next

            ' Set properties of the layout editor savefiledialog control
            If My.Settings.PlayingRegularBingo Then
                ' The game mode sets the extension (.rbl or .qbl) and the starting folder. The
                ' same extension is added back to the layout name after saving to find the
                ' matching radio button.
                LayoutEditorSaveFileDialog.Filter = "Regular Bingo Layout (*.rbl)|*.rbl"
                LayoutEditorSaveFileDialog.Title = strSaveSessionManagerData
                LayoutEditorSaveFileDialog.InitialDirectory = PathToRegularLayoutData
            Else
                LayoutEditorSaveFileDialog.Filter = "Quick Bingo Layout (*.qbl)|*.qbl"
                LayoutEditorSaveFileDialog.Title = strSaveSessionManagerData
                LayoutEditorSaveFileDialog.InitialDirectory = PathToQuickLayoutData
            End If

            ' With no remembered layout name, the dialog proposes strUntitled as the file name.
            If EditorLastFileNameUsed = "" Then
                LayoutEditorSaveFileDialog.FileName = strUntitled
            Else
                LayoutEditorSaveFileDialog.FileName = EditorLastFileNameUsed
            End If

            ' Launch the savefiledialog control
            If LayoutEditorSaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty file name after OK is skipped, so nothing is written and the caption is
                ' unchanged.
                If LayoutEditorSaveFileDialog.FileName <> "" Then
                    ' Folder and extension are dropped, for example "C:\Layouts\Hall.rbl" gives
                    ' "Hall". Only the last extension is dropped.
                    EditorLastFileNameUsed = IO.Path.GetFileNameWithoutExtension(LayoutEditorSaveFileDialog.FileName)
                    ' Rewriting the caption without the " *" that Ctrl_MouseDown adds shows the
                    ' layout as saved under its new name.
                    LayoutEditorControlPanelGroupBox.Text = EditorControlPanelText & " - (Layout Name " & EditorLastFileNameUsed & ")"
                    ' Passing False for append overwrites any existing file at that path.
                    My.Computer.FileSystem.WriteAllText(LayoutEditorSaveFileDialog.FileName, sLayoutWrite, False)

                    ' The default-layout setting is turned off and the layout list is rebuilt, so
                    ' the new file shows up before its radio button is looked up.
                    If My.Settings.PlayingRegularBingo Then
                        My.Settings.UseRegularDefaultLayout = False
                        My.Forms.MainForm.GetRegularBingoLayouts()

                        ' ControlCollection's string indexer returns Nothing when no control has
                        ' that name. For example, a file saved as "Hall.txt" gives the name
                        ' "Hall", the lookup for "Hall.rbl" finds nothing, and no button is
                        ' checked.
                        Dim SavedLayoutRadioButton As RadioButton = My.Forms.MainForm.RegularLayoutsPanel.Controls(EditorLastFileNameUsed & ".rbl")
                        If SavedLayoutRadioButton IsNot Nothing Then SavedLayoutRadioButton.Checked = True
                    Else
                        ' This mirrors the regular branch, using the quick-layout setting, list
                        ' and .qbl extension.
                        My.Settings.UseQuickDefaultLayout = False
                        My.Forms.MainForm.GetQuickBingoLayouts()

                        Dim SavedLayoutRadioButton As RadioButton = My.Forms.MainForm.QuickLayoutsPanel.Controls(EditorLastFileNameUsed & ".qbl")
                        If SavedLayoutRadioButton IsNot Nothing Then SavedLayoutRadioButton.Checked = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' The handler's name in the caption tells which editor action failed.
            MessageBox.Show(ex.Message, "LayoutEditorSaveButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Sub to handle Reset button on the control panel. Restores all the controls for each caller screen back to what they were when the layout was last saved or loaded
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LayoutEditorResetButton_Click(sender As Object, e As EventArgs) Handles LayoutEditorResetButton.Click
        ' Any failure, including an index outside PriorEditingControlValues, stops the reset for
        ' the remaining screens and is shown in a message box.
        Try

            ' iTotalControls is the index into PriorEditingControlValues. It rises with each
            ' non-matching entry and returns to 0 for each new control, so it moves in step with
            ' iControls. If a control matches entry 3, entries 0 to 2 fail first, the index
            ' reaches 3, and Exit For stops the search.
            Dim iTotalControls As Integer = 0
            For Each CallerScreen As CallerScreenClass In AllCallerScreens
                With CallerScreen
                    ' Only the screen's top-level controls are searched here. Children of panels
                    ' and group boxes are restored in the final branch below.
                    For Each CurrentControl As Control In .Controls
                        For iControls As Integer = 0 To .PriorEditingControlValues.Count - 1
                            If .PriorEditingControlValues(iTotalControls).EditedControl_Name = CurrentControl.Name Then

                                ' Size is set before Location, so the centring below uses the
                                ' restored width.
                                If (CurrentControl Is .BingoLingoLabel) Or
                                   (CurrentControl Is .CurrentGameLabel) Or
                                   (CurrentControl Is .TicketColourLabel) Then
                                    CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_Font
                                    CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_Size
                                    ' Whether the flashboard is showing decides which of the two
                                    ' stored positions is used.
                                    If .FlashBoardPanel.Visible = False Then
                                        ' The left edge is the top-centre X minus half the width.
                                        ' For example, centre 500 and width 200 give a left edge
                                        ' of 400. With width 201, the result 399.5 rounds to even
                                        ' and gives 400.
                                        CurrentControl.Location = New Point(.PriorEditingControlValues(iTotalControls).EditedControl_NoFlashBoard_LocationTopCentre.X - (CurrentControl.Width / 2), .PriorEditingControlValues(iTotalControls).EditedControl_NoFlashBoard_LocationTopCentre.Y)
                                    Else
                                        CurrentControl.Location = New Point(.PriorEditingControlValues(iTotalControls).EditedControl_WithFlashBoard_LocationTopCentre.X - (CurrentControl.Width / 2), .PriorEditingControlValues(iTotalControls).EditedControl_WithFlashBoard_LocationTopCentre.Y)
                                    End If
                                    Exit For
                                ElseIf CurrentControl Is .CurrentCalledNumberLabel Then
                                    ' The current-number label has three stored variants. While
                                    ' TotalNumbersCalled is 0, the welcome variant is used whether
                                    ' or not the flashboard shows. After numbers are called, the
                                    ' large variant is used without the flashboard and the small
                                    ' one with it. TotalNumbersCalled is read from this form, not
                                    ' from the screen being reset.
                                    If .FlashBoardPanel.Visible = False Then
                                        If TotalNumbersCalled = 0 Then
                                            CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberFontWelcome
                                            CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberSizeWelcome
                                            CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberLocationWelcome
                                        Else
                                            CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberFontLarge
                                            CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberSizeLarge
                                            CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberLocationLarge
                                        End If
                                    Else
                                        If TotalNumbersCalled = 0 Then
                                            CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberFontWelcome
                                            CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberSizeWelcome
                                            CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberLocationWelcome
                                        Else
                                            CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberFontSmall
                                            CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberSizeSmall
                                            CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_CurrentNumberLocationSmall
                                        End If
                                    End If
                                    Exit For

                                ElseIf CurrentControl Is .TicketLabel Then   '---------- if the control is .TicketLabel
                                    ' The ticket label is hidden while its font, size and cell
                                    ' sizes change. CheckTheTicket runs before it is shown again,
                                    ' and only if it was visible when reset began.
                                    Dim bWasVisible As Boolean = False
                                    If .TicketLabel.Visible = True Then
                                        .TicketLabel.Visible = False
                                        bWasVisible = True
                                    End If
                                    CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_Font
                                    CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_Size
                                    ' The ticket label always takes its with-flashboard location,
                                    ' whatever the flashboard's visibility.
                                    CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_WithFlashBoard_Location
                                    ' The cell sizes and TicketLabel_Size are restored before
                                    ' SetTicketLabelFonts is called with the restored font and
                                    ' style.
                                    .TicketCellWidth = .PriorEditingControlValues(iTotalControls).EditedControl_TicketCellSize.Width
                                    .TicketCellHeight = .PriorEditingControlValues(iTotalControls).EditedControl_TicketCellSize.Height
                                    .TicketLabel_Size = .PriorEditingControlValues(iTotalControls).EditedControl_Size
                                    .SetTicketLabelFonts(CurrentControl.Font, CurrentControl.Font.Style)
                                    If bWasVisible Then
                                        CheckTheTicket()
                                        .TicketLabel.Visible = True
                                    End If
                                    Exit For
                                ElseIf CurrentControl Is .FlashBoardPanel Then   '---------- if the control is .FlashBoardPanel
                                    ' The panel is hidden while its cells are resized and laid out
                                    ' again. It is shown again only if it was visible before.
                                    Dim bWasVisible As Boolean = False
                                    If .FlashBoardPanel.Visible = True Then
                                        .FlashBoardPanel.Visible = False
                                        bWasVisible = True
                                    End If
                                    CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_Font
                                    CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_Size
                                    CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_WithFlashBoard_Location
                                    .BingoBoardPanelControlsFontStyle = .PriorEditingControlValues(iTotalControls).EditedControl_Font.Style
                                    'need to reset all the flashboard cells now
                                    For iControl As Integer = 1 To 90
                                        .FlashBoardPanel.Controls(iControl - 1).Size = .PriorEditingControlValues(iTotalControls).EditedControl_FlashBoardCellSize
                                        .FlashBoardPanel.Controls(iControl - 1).Font = .PriorEditingControlValues(iTotalControls).EditedControl_Font
                                    Next
                                    .FlashBoard_XVar = .PriorEditingControlValues(iTotalControls).EditedControl_FlashBoard_XVar
                                    .FlashBoard_YVar = .PriorEditingControlValues(iTotalControls).EditedControl_FlashBoard_YVar
                                    ' The current-number font size is the panel font size plus 10.
                                    ' For example, a 20-point panel font gives 20 for other
                                    ' numbers and 30 for the current number.
                                    .BingoBoardNonCurrentNumber_FontSize = CurrentControl.Font.Size
                                    .BingoBoardCurrentNumber_FontSize = CurrentControl.Font.Size + 10
                                    ' XVar, YVar and the cell sizes are all restored before
                                    ' LayoutTheFlashboard runs, so the cells are placed with the
                                    ' restored values.
                                    LayoutTheFlashboard(CallerScreen)
                                    If bWasVisible Then .FlashBoardPanel.Visible = True
                                    Exit For
                                Else  '---------- all other controls
                                    ' Other controls get font and size, then the location chosen
                                    ' by flashboard visibility, the same rule the centred labels
                                    ' use.
                                    CurrentControl.Font = .PriorEditingControlValues(iTotalControls).EditedControl_Font
                                    CurrentControl.Size = .PriorEditingControlValues(iTotalControls).EditedControl_Size
                                    If .FlashBoardPanel.Visible = False Then
                                        CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_NoFlashBoard_Location
                                    Else
                                        CurrentControl.Location = .PriorEditingControlValues(iTotalControls).EditedControl_WithFlashBoard_Location
                                    End If
                                    ' Children are found by the same linear search through
                                    ' PriorEditingControlValues, with iChildControls reset for
                                    ' each child. Their stored locations are relative to the
                                    ' parent control.
                                    If CurrentControl.HasChildren = True Then
                                        Dim iChildControls As Integer = 0
                                        For Each ChildControl As Control In CurrentControl.Controls
                                            For iControls1 As Integer = 0 To .PriorEditingControlValues.Count - 1
                                                If .PriorEditingControlValues(iChildControls).EditedControl_Name = ChildControl.Name Then
                                                    ChildControl.Font = .PriorEditingControlValues(iChildControls).EditedControl_Font
                                                    ChildControl.Size = .PriorEditingControlValues(iChildControls).EditedControl_Size
                                                    If .FlashBoardPanel.Visible = False Then
                                                        ChildControl.Location = .PriorEditingControlValues(iChildControls).EditedControl_NoFlashBoard_Location
                                                    Else
                                                        ChildControl.Location = .PriorEditingControlValues(iChildControls).EditedControl_WithFlashBoard_Location
                                                    End If
                                                    Exit For
                                                End If
                                                iChildControls += 1
                                            Next
                                            iChildControls = 0
                                        Next
                                    End If
                                    Exit For
                                End If
                            End If
                            iTotalControls += 1
                        Next
                        iTotalControls = 0
                    Next
                    ' Each screen is repainted once after all of its controls have been restored.
                    .Refresh()

                    ' CallerScreen_ControlCount is a field of this form and is recomputed for
                    ' every screen. For the primary screen, children of this form's serial-number
                    ' panel and speed group box are added and 2 are taken off. For example, 20 + 4
                    ' + 3 - 2 gives 25.
                    CallerScreen_ControlCount = .Controls.Count

                    If .isPrimaryScreen Then
                        CallerScreen_ControlCount += SerialNoInputPanel.Controls.Count
                        CallerScreen_ControlCount += SpeedGroupBox.Controls.Count
                        CallerScreen_ControlCount -= 2 ' take away the serialno inputbox and play ticket button
                    End If
                    ' ReDim without Preserve gives a fresh array of CallerScreen_ControlCount
                    ' entries. The copy below then needs PriorEditingControlValues to be no longer
                    ' than that, or the exception handler reports it.
                    .AllEditedControlValues = Nothing
                    ReDim .AllEditedControlValues(0 To CallerScreen_ControlCount - 1)

                    ' After the copy, the edited values match the restored state, so a save
                    ' straight after reset writes what is now on screen.
                    For iControlValues = 0 To .PriorEditingControlValues.Length - 1
                        .AllEditedControlValues(iControlValues) = .PriorEditingControlValues(iControlValues)
                    Next
                End With
            Next

        Catch ex As Exception
            ' The handler's name in the caption tells which editor action failed.
            MessageBox.Show(ex.Message, "LayoutEditorResetButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub
    ''' <summary>
    ''' When the mouse is pressed down on a child panel of the caller screen register which control is to be edited
    ''' </summary>
    ''' <param name="sender">object sending the mouse down event (the control)</param>
    ''' <param name="e">the standard mouse event</param>
    ''' <remarks>changes to this routine maybe reflected in CtrlPanel_MouseDown and Screen_MouseDown</remarks>
    Private Sub Ctrl_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'set which control we are clicking and the current caller screen, setting Ctrl to the flashboard panel if this is a flashboard cell
        Try
            ' sender is the control that was pressed. It may be a direct child of a caller screen
            ' or a child one level down inside a Panel or GroupBox.
            Dim Ctrl As Control = sender
            Dim CurrentCallerScreen As CallerScreenClass
            Dim PCtrl As Control = CType(sender, Control).Parent

            ' The screen is found by climbing one level for direct children and two levels for
            ' controls inside a Panel or GroupBox. Deeper nesting is not handled.
            If TypeOf PCtrl Is Panel Or TypeOf PCtrl Is GroupBox Then
                CurrentCallerScreen = PCtrl.Parent
            Else
                CurrentCallerScreen = Ctrl.Parent
            End If


            ' A name starting with "FlashBoard" redirects editing to the whole panel, and the
            ' pressed control's position is kept as the cell offset. The panel's own name matches
            ' too, so pressing the panel stores the panel's position as the offset.
            If Ctrl.Name.StartsWith("FlashBoard") Then
                CurrentCallerScreen.Edit_FlashBoardCellOffset = New Point(Ctrl.Left, Ctrl.Top)
                Ctrl = CurrentCallerScreen.FlashBoardPanel
            End If
            ' BringToFront keeps the control drawn above its siblings while it is moved or
            ' resized.
            Ctrl.BringToFront()
            ' The font dialog opens on the control's current font.
            CurrentCallerScreen.CallerFontDialog.Font = Ctrl.Font

            ' FlashBoard1's size stands for every cell's size. It is recorded with the ticket cell
            ' size so the sizes from before this edit are available afterwards.
            CurrentCallerScreen.Editor_FlashBoard_CellSize = CurrentCallerScreen.FlashBoard1.Size
            CurrentCallerScreen.Editor_OldTicket_CellSize = New Size(CurrentCallerScreen.TicketCellWidth, CurrentCallerScreen.TicketCellHeight)
            ' A transparent control is given the standard Control back colour while it is being
            ' edited. WasTransparent keeps the original state on the screen so it can be put back.
            If Ctrl.BackColor = Color.Transparent Then
                Ctrl.BackColor = Color.FromKnownColor(KnownColor.Control)
                CurrentCallerScreen.WasTransparent = True
            Else
                CurrentCallerScreen.WasTransparent = False
            End If
            ' The trailing " *" in the caption marks the layout as changed since it was last
            ' saved. Saving rewrites the caption without it.
            LayoutEditorControlPanelGroupBox.Text = EditorControlPanelText & " - (Layout Name " & EditorLastFileNameUsed & " *)"

            ' When the control panel is not at its small size, it is shrunk. The information box
            ' then takes the panel's client width less its horizontal margin, and its client
            ' height less the bottom margin and 50 more.
            If LayoutEditorControlPanelGroupBox.Size <> LayoutEditorControlPanel_WindowSizeSmall Then
                LayoutEditorControlPanelGroupBox.Size = LayoutEditorControlPanel_WindowSizeSmall
                LayoutEditorInformationTextBox.Size = New Size(LayoutEditorControlPanelGroupBox.ClientSize.Width - LayoutEditorInformationTextBox.Margin.Horizontal, LayoutEditorControlPanelGroupBox.ClientSize.Height - LayoutEditorInformationTextBox.Margin.Bottom - 50)
            End If

            'by default for now left button down = moving, right button down = resize
            'set the flags accordingly
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Mouse coordinates from e are relative to the pressed control, so
                ' CurrentMouseLocation holds the grab point inside that control.
                CurrentCallerScreen.Dragging = True
                CurrentMouseLocation.X = e.X
                CurrentMouseLocation.Y = e.Y
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                CurrentCallerScreen.ResizeCtrl = True
                'set the new mouse down size with the original offset of the mouse click to the current flashboard cell's top left point.
                'otherwise the cell can't get to the size of the mouse
                If Ctrl Is CurrentCallerScreen.FlashBoardPanel Then
                    ' e is relative to the pressed cell, so adding the cell's offset gives a point
                    ' relative to the panel. For example, a cell at (40,30) pressed at (5,5) gives
                    ' (45,35).
                    CurrentMouseLocation.X = e.X + CurrentCallerScreen.Edit_FlashBoardCellOffset.X
                    CurrentMouseLocation.Y = e.Y + CurrentCallerScreen.Edit_FlashBoardCellOffset.Y
                Else
                    CurrentMouseLocation.X = e.X
                    CurrentMouseLocation.Y = e.Y
                End If
            End If
            ' For flashboard cells, LastControlEdited is the panel, not the cell that was pressed.
            CurrentCallerScreen.LastControlEdited = Ctrl
        Catch ex As Exception
            ' The handler's name in the caption tells which editor action failed.
            MessageBox.Show(ex.Message, "Ctrl_MouseDown", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

#End Region
End Class
