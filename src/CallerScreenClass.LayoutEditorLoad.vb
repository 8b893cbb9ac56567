' Prepares every caller screen for on-screen layout editing. For each screen in AllCallerScreens
' it detaches some runtime event handlers and widens the centred text labels to fit their longest
' possible text. It then snapshots each editable control's font, size and locations into two
' parallel arrays, and wires mouse and paint handlers onto the controls. The snapshot is taken
' after the labels are widened, so it records the widened sizes. Primary-only controls are counted
' and saved only when isPrimaryScreen is True, and the editor control panel is shown only there.
' Any exception stops the remaining screens and is reported in a message box.
Option Explicit On

Partial Public Class CallerScreenClass
    Inherits Form

#Region "Layout Editing"

    ''' <summary>
    ''' Everything happens in one loop over AllCallerScreens. Members starting with a dot belong to
    ''' the screen being processed. Unqualified members such as SerialNoInputPanel, SpeedGroupBox,
    ''' LayoutEditorControlPanelGroupBox and Me.Controls belong to the instance this method is
    ''' called on. Handlers are added with AddHandler and none of them are removed here. AddHandler
    ''' does not check for an existing subscription, so a second call without detaching them
    ''' elsewhere would subscribe each handler twice and every event would fire twice.
    ''' </summary>
    Public Sub LayoutEditor_Load()

        ' A single Try covers the whole loop, so a failure on any screen skips the rest of that
        ' screen's steps and every later screen.
        Try

            ' Primary and secondary screens run the same loop body. isPrimaryScreen decides which
            ' extra steps run and which entries are saved.
            For Each CallerScreen As CallerScreenClass In AllCallerScreens

                With CallerScreen

                    ' The per-screen editing flags are cleared and the screen gets a new one-pixel
                    ' dark grey pen, so editing starts from the same state whatever an earlier
                    ' session left behind.
                    .ResizeCtrl = False
                    .Dragging = False

                    .WasTransparent = False
                    .currentPen = New Pen(Color.DarkGray, 1)

                    ' This is assigned inside the loop, so it is set to the same 450 by 140 value
                    ' once per screen. The panel itself is sized later from
                    ' LayoutEditorControlPanel_WindowSize, not from this value.
                    LayoutEditorControlPanel_WindowSizeSmall = New Size(450, 140)

                    ' If this screen is the Primary screen remove unwanted events from the controls
                    If .isPrimaryScreen Then
                        ' Only top-level controls of this instance's own form are visited, not
                        ' CallerScreen.Controls. Only a control whose runtime type name is exactly
                        ' "Button" matches, so a control of a class derived from Button keeps its
                        ' VisibleChanged handler.
                        For Each There As Control In Me.Controls
                            If There.GetType.Name = "Button" Then RemoveHandler There.VisibleChanged, AddressOf Controls_VisibilityChanged
                        Next
                        ' These two containers are not Buttons, so their VisibleChanged handlers
                        ' are detached by name. RemoveHandler has no effect when the handler was
                        ' not attached.
                        RemoveHandler SerialNoInputPanel.VisibleChanged, AddressOf Controls_VisibilityChanged
                        RemoveHandler SpeedGroupBox.VisibleChanged, AddressOf Controls_VisibilityChanged
                    End If

                    ' This is called with False for the screen being processed, before any of the
                    ' editing handlers below are attached.
                    AddOrRemoveHandlers(False, CallerScreen)

                    ' On the primary screen the serial number text box becomes read-only, so
                    ' keystrokes during editing leave its text unchanged while it still receives
                    ' mouse events.
                    If .isPrimaryScreen Then SerialNoInputTextbox.ReadOnly = True ' disable Serial No input on screen

                    ' Set the widths of the Bingolingo and Gametype labels to the size of the largest bingolingo or gametype 
                    ' so that when editing, the caller screen displays the size of the largest bl or gt item that will display

                    Dim _Longest_BingoLingo_String As String = GetLongestBingoLingo_String(.BingoLingoLabel_Font)

                    ' The size is measured with the stored BingoLingoLabel_Font field rather than
                    ' the control's current Font property.
                    Dim _Longest_BingoLingo_Size As Size = GetLongestBingoLingo_Size(.BingoLingoLabel_Font)

                    .BingoLingoLabel.Size = _Longest_BingoLingo_Size
                    ' The widened size must be copied back into BingoLingoLabel_Size before the
                    ' snapshot below, because the snapshot reads that field. As a result the saved
                    ' entry holds the longest-text size, not the size loaded from the layout.
                    .BingoLingoLabel_Size = .BingoLingoLabel.Size
                    ' The label is placed from a stored top-centre point: Top is the point's Y,
                    ' and Left is X minus half the width. For example, a centre X of 640 and a
                    ' width of 300 give Left 490. With a width of 301 the Double result 489.5 is
                    ' rounded when stored in the integer Left. Which point is used depends on
                    ' whether the flash board panel is visible right now.
                    If .FlashBoardPanel.Visible Then
                        .BingoLingoLabel.Top = .BingoLingoLabel_WithFlashboardLocationTopCentre.Y
                        .BingoLingoLabel.Left = .BingoLingoLabel_WithFlashboardLocationTopCentre.X - (.BingoLingoLabel.Width / 2)
                    Else
                        .BingoLingoLabel.Top = .BingoLingoLabel_NoFlashboardLocationTopCentre.Y
                        .BingoLingoLabel.Left = .BingoLingoLabel_NoFlashboardLocationTopCentre.X - (.BingoLingoLabel.Width / 2)
                    End If

                    Dim _Longest_GameType_Size As Size
                    ' The game type list searched depends on My.Settings.PlayingRegularBingo. The
                    ' ticket label's minimum size further down depends on EditRegularBingo
                    ' instead; the two flags are read independently.
                    If My.Settings.PlayingRegularBingo Then
                        _Longest_GameType_Size = GetLongestGameType_Size(BingoTypes.Regular, .CurrentGameLabel_Font)
                    Else
                        _Longest_GameType_Size = GetLongestGameType_Size(BingoTypes.Quick, .CurrentGameLabel_Font)
                    End If

                    ' This follows the same pattern as the BingoLingo label. Set the control, copy
                    ' its size into CurrentGameLabel_Size for the snapshot, then centre it on the
                    ' top-centre point for the current flash board state.
                    .CurrentGameLabel.Size = _Longest_GameType_Size
                    .CurrentGameLabel_Size = .CurrentGameLabel.Size
                    If .FlashBoardPanel.Visible Then
                        .CurrentGameLabel.Top = .CurrentGameLabel_WithFlashboardLocationTopCentre.Y
                        .CurrentGameLabel.Left = .CurrentGameLabel_WithFlashboardLocationTopCentre.X - (.CurrentGameLabel.Width / 2)
                    Else
                        .CurrentGameLabel.Top = .CurrentGameLabel_NoFlashboardLocationTopCentre.Y
                        .CurrentGameLabel.Left = .CurrentGameLabel_NoFlashboardLocationTopCentre.X - (.CurrentGameLabel.Width / 2)
                    End If

                    Dim _Longest_TicketColour_String As String = GetLongestTicketColour_String(.TicketColourLabel.Font)

                    ' This measurement uses the control's current Font property. The snapshot
                    ' entry for this label further down records TicketColourLabel_Font.
                    Dim _Longest_TicketColour_Size As Size = GetLongestTicketColour_Size(.TicketColourLabel.Font)

                    .TicketColourLabel.Size = _Longest_TicketColour_Size
                    .TicketColourLabel_Size = .TicketColourLabel.Size
                    If .FlashBoardPanel.Visible Then
                        .TicketColourLabel.Top = .TicketColourLabel_WithFlashboardLocationTopCentre.Y
                        .TicketColourLabel.Left = .TicketColourLabel_WithFlashboardLocationTopCentre.X - (.TicketColourLabel.Width / 2)
                    Else
                        .TicketColourLabel.Top = .TicketColourLabel_NoFlashboardLocationTopCentre.Y
                        .TicketColourLabel.Left = .TicketColourLabel_NoFlashboardLocationTopCentre.X - (.TicketColourLabel.Width / 2)
                    End If

                    ' BorderStyles_List is rebuilt for each screen. The handler-wiring loop below
                    ' refills it with the name of every borderless Label or Panel that gets the
                    ' Ctrl_Paint handler.
                    .BorderStyles_List.Clear()
                    ' The array length comes from the number of top-level controls on the screen,
                    ' not from the number of entries written below. On the primary screen, the
                    ' child counts of this instance's SerialNoInputPanel and SpeedGroupBox are
                    ' added and 2 is subtracted. For example, 30 top-level controls, 2 serial
                    ' panel children and 4 speed box children give 30 + 2 + 4 - 2 = 34 slots,
                    ' indices 0 to 33. The code writes 33 entries on the primary screen and 14 on
                    ' the others. The length must be at least that, or a write raises
                    ' IndexOutOfRangeException and the Catch reports it.
                    CallerScreen_ControlCount = .Controls.Count

                    ' For the Primary screen only add the controls inside SerialNoInputPanel and SpeedGroupBox, less 2
                    If .isPrimaryScreen Then
                        CallerScreen_ControlCount = CallerScreen_ControlCount + SerialNoInputPanel.Controls.Count
                        CallerScreen_ControlCount = CallerScreen_ControlCount + SpeedGroupBox.Controls.Count
                        CallerScreen_ControlCount -= 2
                    End If

                    ' Setting the array to Nothing and then using ReDim without Preserve discards
                    ' any earlier snapshot. Both arrays get the same length, so an index refers to
                    ' the same control in each.
                    .PriorEditingControlValues = Nothing
                    ReDim .PriorEditingControlValues(CallerScreen_ControlCount - 1)

                    .AllEditedControlValues = Nothing
                    ReDim .AllEditedControlValues(CallerScreen_ControlCount - 1)

                    ' ControlCounter is the write position shared by both arrays. A single
                    ' ControlValue variable is reused for every entry and never cleared, so any
                    ' field an entry does not assign keeps whatever was last assigned to the
                    ' variable. For example, the FlashBoardPanel entry does not set
                    ' EditedControl_NoFlashBoard_Location.
                    Dim ControlCounter As Integer = 0
                    Dim ControlValue As New EditedControlValues

                    ' Save the loaded control values of those visible only on the Primary screen
                    If .isPrimaryScreen Then
                        ' The order of the blocks fixes each control's index in both arrays.
                        ' Primary-only blocks are interleaved with shared ones, so an index
                        ' differs between screens: BingoLingoLabel is at index 5 on the primary
                        ' screen and at index 0 elsewhere.
                        ControlValue.EditedControl_Name = .AutomaticCallingButton.Name
                        ControlValue.EditedControl_Font = .AutomaticCallingButton_Font
                        ControlValue.EditedControl_Size = .AutomaticCallingButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .AutomaticCallingButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .AutomaticCallingButton_WithFlashboardLocation
                        ' Each entry is written to both arrays at the same index, so
                        ' PriorEditingControlValues and AllEditedControlValues start out with
                        ' identical contents.
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .CallerHelpCheckBox.Name
                        ControlValue.EditedControl_Font = .CallerHelpCheckBox_Font
                        ControlValue.EditedControl_Size = .CallerHelpCheckBox_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .CallerHelpCheckBox_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .CallerHelpCheckBox_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .CheckSNButton.Name
                        ControlValue.EditedControl_Font = .CheckSNButton_Font
                        ControlValue.EditedControl_Size = .CheckSNButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .CheckSNButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .CheckSNButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .ClaimBingoButton.Name
                        ControlValue.EditedControl_Font = .ClaimBingoButton_Font
                        ControlValue.EditedControl_Size = .ClaimBingoButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .ClaimBingoButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .ClaimBingoButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .CountdownTimerLabel.Name
                        ControlValue.EditedControl_Font = .CountdownTimerLabel_Font
                        ControlValue.EditedControl_Size = .CountdownTimerLabel_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .CountdownTimerLabel_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .CountdownTimerLabel_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1
                    End If

                    ' The centred labels store top-centre points in the LocationTopCentre fields
                    ' instead of the Location fields that the other entries use. Their saved size
                    ' is the longest-text size set above.
                    ControlValue.EditedControl_Name = .BingoLingoLabel.Name
                    ControlValue.EditedControl_Font = .BingoLingoLabel_Font
                    ControlValue.EditedControl_Size = .BingoLingoLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_LocationTopCentre = .BingoLingoLabel_NoFlashboardLocationTopCentre
                    ControlValue.EditedControl_WithFlashBoard_LocationTopCentre = .BingoLingoLabel_WithFlashboardLocationTopCentre
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' The current called number label has welcome, small and large variants
                    ' instead of one font and size. The small location is taken from the
                    ' with-flashboard location and the large location from the no-flashboard
                    ' location.
                    ControlValue.EditedControl_Name = .CurrentCalledNumberLabel.Name
                    ControlValue.EditedControl_CurrentNumberFontWelcome = .CurrentCalledNumberLabel_WelcomeFont
                    ControlValue.EditedControl_CurrentNumberFontSmall = .CurrentCalledNumberLabel_SmallFont
                    ControlValue.EditedControl_CurrentNumberFontLarge = .CurrentCalledNumberLabel_LargeFont
                    ControlValue.EditedControl_CurrentNumberSizeWelcome = .CurrentCalledNumberLabel_SizeWelcome
                    ControlValue.EditedControl_CurrentNumberSizeSmall = .CurrentCalledNumberLabel_SizeSmall
                    ControlValue.EditedControl_CurrentNumberSizeLarge = .CurrentCalledNumberLabel_SizeLarge
                    ControlValue.EditedControl_CurrentNumberLocationWelcome = .CurrentCalledNumberLabel_WelcomeLocation
                    ControlValue.EditedControl_CurrentNumberLocationSmall = .CurrentCalledNumberLabel_WithFlashboardLocation
                    ControlValue.EditedControl_CurrentNumberLocationLarge = .CurrentCalledNumberLabel_NoFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .CurrentGameLabel.Name
                    ControlValue.EditedControl_Font = .CurrentGameLabel_Font
                    ControlValue.EditedControl_Size = .CurrentGameLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_LocationTopCentre = .CurrentGameLabel_NoFlashboardLocationTopCentre
                    ControlValue.EditedControl_WithFlashBoard_LocationTopCentre = .CurrentGameLabel_WithFlashboardLocationTopCentre
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' Save the loaded control values of those visible only on the Primary screen
                    If .isPrimaryScreen Then
                        ' Adding or removing a block shifts the index of every later entry and
                        ' changes the totals of 33 and 14. The array length computed above must
                        ' still cover all entries written.
                        ControlValue.EditedControl_Name = .ExitButton.Name
                        ControlValue.EditedControl_Font = .ExitButton_Font
                        ControlValue.EditedControl_Size = .ExitButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .ExitButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .ExitButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .FalseCallButton.Name
                        ControlValue.EditedControl_Font = .FalseCallButton_Font
                        ControlValue.EditedControl_Size = .FalseCallButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .FalseCallButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .FalseCallButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1
                    End If

                    ' Save the loaded control values of those visible on all screens

                    ControlValue.EditedControl_Name = .FlashBoardPanel.Name
                    ' The flash board panel has only one location, which is stored in the
                    ' with-flashboard field. The cell size is read from the panel's second child
                    ' (index 1), so the panel must have at least two child controls or this line
                    ' throws. The X and Y values come from the screen's saved copies.
                    ControlValue.EditedControl_Font = .FlashBoardPanel_Font
                    ControlValue.EditedControl_Size = .FlashBoardPanel_Size
                    ControlValue.EditedControl_WithFlashBoard_Location = .FlashBoardPanel_Location
                    ControlValue.EditedControl_FlashBoardCellSize = .FlashBoardPanel.Controls.Item(1).Size
                    ControlValue.EditedControl_FlashBoard_XVar = .FlashBoard_XVar_Copy
                    ControlValue.EditedControl_FlashBoard_YVar = .FlashBoard_YVar_Copy
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .GameNumberLabel.Name
                    ControlValue.EditedControl_Font = .GameNumberLabel_Font
                    ControlValue.EditedControl_Size = .GameNumberLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .GameNumberLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .GameNumberLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .GameNumberTextLabel.Name
                    ControlValue.EditedControl_Font = .GameNumberTextLabel_Font
                    ControlValue.EditedControl_Size = .GameNumberTextLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .GameNumberTextLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .GameNumberTextLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' Save the loaded control values of those visible only on the Primary screen
                    If .isPrimaryScreen Then
                        ControlValue.EditedControl_Name = .GoodCallButton.Name
                        ControlValue.EditedControl_Font = .GoodCallButton_Font
                        ControlValue.EditedControl_Size = .GoodCallButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .GoodCallButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .GoodCallButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .HistoryRibbonRichTextBox.Name
                        ControlValue.EditedControl_Font = .HistoryRibbonRichTextBox_Font
                        ControlValue.EditedControl_Size = .HistoryRibbonRichTextBox_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .HistoryRibbonRichTextBox_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .HistoryRibbonRichTextBox_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .NextGameButton.Name
                        ControlValue.EditedControl_Font = .NextGameButton_Font
                        ControlValue.EditedControl_Size = .NextGameButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .NextGameButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .NextGameButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1
                    End If

                    ControlValue.EditedControl_Name = .PreviousNumberLabel.Name
                    ControlValue.EditedControl_Font = .PreviousNumberLabel_Font
                    ControlValue.EditedControl_Size = .PreviousNumberLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .PreviousNumberLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .PreviousNumberLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .PreviousNumberTextLabel.Name
                    ControlValue.EditedControl_Font = .PreviousNumberTextLabel_Font
                    ControlValue.EditedControl_Size = .PreviousNumberTextLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .PreviousNumberTextLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .PreviousNumberTextLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' Save the loaded control values of those visible only on the Primary screen
                    If .isPrimaryScreen Then
                        ControlValue.EditedControl_Name = .RedoButton.Name
                        ControlValue.EditedControl_Font = .RedoButton_Font
                        ControlValue.EditedControl_Size = .RedoButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .RedoButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .RedoButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SerialNoInputPanel.Name
                        ControlValue.EditedControl_Font = .SerialNoInputPanel_Font
                        ControlValue.EditedControl_Size = .SerialNoInputPanel_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SerialNoInputPanel_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SerialNoInputPanel_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ' This entry takes its name from SerialInputPanelLabel but its font, size
                        ' and locations from the SerialNoInputPanelSerialNumberLabel fields.
                        ControlValue.EditedControl_Name = .SerialInputPanelLabel.Name
                        ControlValue.EditedControl_Font = .SerialNoInputPanelSerialNumberLabel_Font
                        ControlValue.EditedControl_Size = .SerialNoInputPanelSerialNumberLabel_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SerialNoInputTextbox.Name
                        ControlValue.EditedControl_Font = .SerialNoInputTextbox_Font
                        ControlValue.EditedControl_Size = .SerialNoInputTextbox_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SerialNoInputTextbox_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SerialNoInputTextbox_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SpeedGroupBox.Name
                        ControlValue.EditedControl_Font = .SpeedGroupbox_Font
                        ControlValue.EditedControl_Size = .SpeedGroupbox_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SpeedGroupbox_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SpeedGroupbox_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SpeedMinusButton.Name
                        ControlValue.EditedControl_Font = .SpeedMinusButton_Font
                        ControlValue.EditedControl_Size = .SpeedMinusButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SpeedMinusButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SpeedMinusButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SpeedPlusButton.Name
                        ControlValue.EditedControl_Font = .SpeedPlusButton_Font
                        ControlValue.EditedControl_Size = .SpeedPlusButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SpeedPlusButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SpeedPlusButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1

                        ControlValue.EditedControl_Name = .SpeedTextLabel.Name
                        ControlValue.EditedControl_Font = .SpeedTextLabel_Font
                        ControlValue.EditedControl_Size = .SpeedTextLabel_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .SpeedTextLabel_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .SpeedTextLabel_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1
                    End If

                    ControlValue.EditedControl_Name = .TicketColourLabel.Name
                    ControlValue.EditedControl_Font = .TicketColourLabel_Font
                    ControlValue.EditedControl_Size = .TicketColourLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_LocationTopCentre = .TicketColourLabel_NoFlashboardLocationTopCentre
                    ControlValue.EditedControl_WithFlashBoard_LocationTopCentre = .TicketColourLabel_WithFlashboardLocationTopCentre
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .TicketColourTextLabel.Name
                    ControlValue.EditedControl_Font = .TicketColourTextLabel_Font
                    ControlValue.EditedControl_Size = .TicketColourTextLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .TicketColourTextLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .TicketColourTextLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .TicketLabel.Name
                    ControlValue.EditedControl_Font = .TicketLabel_Font
                    ControlValue.EditedControl_Size = .TicketLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .TicketLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .TicketLabel_WithFlashboardLocation
                    ' The ticket cell size is rebuilt from the two saved copy values, width first
                    ' and height second.
                    ControlValue.EditedControl_TicketCellSize = New Size(.TicketCellWidth_Copy, .TicketCellHeight_Copy)
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .TotalNumbersLabel.Name
                    ControlValue.EditedControl_Font = .TotalNumbersLabel_Font
                    ControlValue.EditedControl_Size = .TotalNumbersLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .TotalNumbersLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .TotalNumbersLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ControlValue.EditedControl_Name = .TotalNumbersTextLabel.Name
                    ControlValue.EditedControl_Font = .TotalNumbersTextLabel_Font
                    ControlValue.EditedControl_Size = .TotalNumbersTextLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .TotalNumbersTextLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .TotalNumbersTextLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' Save the loaded control values of those visible only on the Primary screen
                    If .isPrimaryScreen Then
                        ControlValue.EditedControl_Name = .UndoButton.Name
                        ControlValue.EditedControl_Font = .UndoButton_Font
                        ControlValue.EditedControl_Size = .UndoButton_Size
                        ControlValue.EditedControl_NoFlashBoard_Location = .UndoButton_NoFlashboardLocation
                        ControlValue.EditedControl_WithFlashBoard_Location = .UndoButton_WithFlashboardLocation
                        .PriorEditingControlValues(ControlCounter) = ControlValue
                        .AllEditedControlValues(ControlCounter) = ControlValue
                        ControlCounter += 1
                    End If

                    ' WelcomeLabel is the last entry. ControlCounter ends at 33 on the primary
                    ' screen and at 14 elsewhere, which is the number of slots actually filled.
                    ControlValue.EditedControl_Name = .WelcomeLabel.Name
                    ControlValue.EditedControl_Font = .WelcomeLabel_Font
                    ControlValue.EditedControl_Size = .WelcomeLabel_Size
                    ControlValue.EditedControl_NoFlashBoard_Location = .WelcomeLabel_NoFlashboardLocation
                    ControlValue.EditedControl_WithFlashBoard_Location = .WelcomeLabel_WithFlashboardLocation
                    .PriorEditingControlValues(ControlCounter) = ControlValue
                    .AllEditedControlValues(ControlCounter) = ControlValue
                    ControlCounter += 1

                    ' Now that the control information has been saved, reset some of the control's values
                    For Each ctrl As Control In .Controls
                        ' Only top-level controls have their Anchor reset to None, so resizing the
                        ' form does not move or stretch them. Children of containers keep their
                        ' anchors.
                        ctrl.Anchor = AnchorStyles.None ' reset the anchor
                        ' reset the minimum size and all the mouse event handlers
                        If TypeOf ctrl Is GroupBox Then
                            ' The editor's own control panel is found by name prefix. It gets a
                            ' 350 by 100 minimum size and none of the mouse or paint handlers
                            ' given to the layout controls.
                            If ctrl.Name.StartsWith("LayoutEditorControlPanel") Then
                                ' Found the control panel, so no more processing needed
                                ctrl.MinimumSize = New Size(350, 100)
                                Continue For
                            End If
                            ' Found a speed or flashboard panel group box or serial number panel or false call group box
                            AddHandler ctrl.MouseDown, AddressOf Ctrl_MouseDown
                            ' Any other group box gets the three mouse handlers on itself and on
                            ' each direct child. Pressing the mouse on a child therefore raises
                            ' the same handlers as pressing on the box.
                            AddHandler ctrl.MouseMove, AddressOf Ctrl_MouseMove
                            AddHandler ctrl.MouseUp, AddressOf Ctrl_MouseUp
                            ' Using FlashBoardBorderWidth for both dimensions stops a control from
                            ' being sized below that value in either direction.
                            ctrl.MinimumSize = New Size(FlashBoardBorderWidth, FlashBoardBorderWidth)
                            ' This loop visits the direct children of whichever group box reached
                            ' this point.
                            For Each SerialNoControl As Control In ctrl.Controls
                                AddHandler SerialNoControl.MouseDown, AddressOf Ctrl_MouseDown
                                AddHandler SerialNoControl.MouseMove, AddressOf Ctrl_MouseMove
                                AddHandler SerialNoControl.MouseUp, AddressOf Ctrl_MouseUp
                                ' Only borderless Labels and Panels are recorded in
                                ' BorderStyles_List and given Ctrl_Paint. Children with any other
                                ' border style get neither.
                                If TypeOf SerialNoControl Is Label Then
                                    Dim ctrlLabel As Label = CType(SerialNoControl, Label)
                                    If ctrlLabel.BorderStyle = BorderStyle.None Then
                                        .BorderStyles_List.Add(ctrlLabel.Name)
                                        AddHandler SerialNoControl.Paint, AddressOf Ctrl_Paint
                                    End If
                                End If
                                If TypeOf SerialNoControl Is Panel Then
                                    Dim ctrlPanel As Panel = CType(SerialNoControl, Panel)
                                    If ctrlPanel.BorderStyle = BorderStyle.None Then
                                        .BorderStyles_List.Add(ctrlPanel.Name)
                                        AddHandler SerialNoControl.Paint, AddressOf Ctrl_Paint
                                    End If
                                End If
                                SerialNoControl.MinimumSize = New Size(FlashBoardBorderWidth, FlashBoardBorderWidth)
                            Next
                            ' Continue For keeps a group box out of the Panel test and the final
                            ' Else below. GroupBox does not derive from Panel, so without it the
                            ' box would fall into the Else and receive a second set of mouse
                            ' handlers.
                            Continue For
                        End If
                        If TypeOf ctrl Is Panel Then
                            ' FawnResultsPanel is skipped before any handler is attached, so it
                            ' gets no handlers and keeps its current minimum size.
                            If ctrl Is .FawnResultsPanel Then Continue For ' Skip the FawnResultsPanel as it is not visible
                            AddHandler ctrl.MouseDown, AddressOf Ctrl_MouseDown
                            AddHandler ctrl.MouseMove, AddressOf Ctrl_MouseMove
                            AddHandler ctrl.MouseUp, AddressOf Ctrl_MouseUp
                            Dim ctrlPanel As Panel = CType(ctrl, Panel)
                            ' This border check runs before the flash board test, so a borderless
                            ' FlashBoardPanel is also recorded and given Ctrl_Paint.
                            If ctrlPanel.BorderStyle = BorderStyle.None Then
                                .BorderStyles_List.Add(ctrlPanel.Name)
                                AddHandler ctrl.Paint, AddressOf Ctrl_Paint
                            End If
                            If ctrl Is .FlashBoardPanel = True Then
                                'Found the flashboard panel group box
                                ctrl.MinimumSize = New Size(100, 100)
                                ' Each flash board cell gets the mouse handlers and a 5 by 5
                                ' minimum size, whatever its type. Cells get no Paint handler and
                                ' no BorderStyles_List entry. Continue For then skips the generic
                                ' child loop below.
                                For Each FlashBoardCtrl As Control In ctrl.Controls
                                    AddHandler FlashBoardCtrl.MouseDown, AddressOf Ctrl_MouseDown
                                    AddHandler FlashBoardCtrl.MouseMove, AddressOf Ctrl_MouseMove
                                    AddHandler FlashBoardCtrl.MouseUp, AddressOf Ctrl_MouseUp
                                    FlashBoardCtrl.MinimumSize = New Size(5, 5)
                                Next
                                Continue For
                            End If
                            ' Any other panel gets the FlashBoardBorderWidth minimum, and its
                            ' direct children are wired like group box children. The difference is
                            ' that only Label children, not Panel children, are checked for
                            ' Ctrl_Paint.
                            ctrl.MinimumSize = New Size(FlashBoardBorderWidth, FlashBoardBorderWidth)
                            ' Found the FalseCall or Speed group box
                            For Each GroupCtrl As Control In ctrl.Controls
                                AddHandler GroupCtrl.MouseDown, AddressOf Ctrl_MouseDown
                                AddHandler GroupCtrl.MouseMove, AddressOf Ctrl_MouseMove
                                AddHandler GroupCtrl.MouseUp, AddressOf Ctrl_MouseUp
                                If TypeOf GroupCtrl Is Label Then
                                    Dim ctrlLabel As Label = CType(GroupCtrl, Label)
                                    If ctrlLabel.BorderStyle = BorderStyle.None Then
                                        .BorderStyles_List.Add(ctrlLabel.Name)
                                        AddHandler GroupCtrl.Paint, AddressOf Ctrl_Paint
                                    End If
                                End If
                                GroupCtrl.MinimumSize = New Size(FlashBoardBorderWidth, FlashBoardBorderWidth)
                            Next
                        Else
                            ' It is not a group box or a panel
                            AddHandler ctrl.MouseDown, AddressOf Ctrl_MouseDown
                            ' Every remaining top-level control, such as buttons, text boxes and
                            ' labels, gets the three mouse handlers. Only a borderless Label also
                            ' gets Ctrl_Paint.
                            AddHandler ctrl.MouseMove, AddressOf Ctrl_MouseMove
                            AddHandler ctrl.MouseUp, AddressOf Ctrl_MouseUp
                            If TypeOf ctrl Is Label Then
                                Dim ctrlLabel As Label = CType(ctrl, Label)
                                If ctrlLabel.BorderStyle = BorderStyle.None Then
                                    .BorderStyles_List.Add(ctrlLabel.Name)
                                    AddHandler ctrl.Paint, AddressOf Ctrl_Paint
                                End If
                            End If
                            ' The ticket label's minimum is 115 by 60 when EditRegularBingo is
                            ' True and 60 by 60 otherwise, so only the width limit changes.
                            If ctrl Is .TicketLabel Then
                                If EditRegularBingo = True Then
                                    ctrl.MinimumSize = New Size(115, 60)
                                Else
                                    ctrl.MinimumSize = New Size(60, 60)
                                End If
                            Else
                                ctrl.MinimumSize = New Size(FlashBoardBorderWidth, FlashBoardBorderWidth)
                            End If
                        End If
                    Next

                    ' Now show the Control Panel in the centre of the screen
                    ' It needs to be on the primary screen so that the buttons can be clicked etc.
                    If .isPrimaryScreen Then
                        ' Only the primary screen shows the editor control panel. Its title always
                        ' gives the layout name as default.
                        LayoutEditorInformationTextBox.Text = EditorInstructionsString
                        LayoutEditorControlPanelGroupBox.Text = EditorControlPanelText & " - (Layout Name: default)"
                        LayoutEditorControlPanelGroupBox.Size = LayoutEditorControlPanel_WindowSize
                        ' The information text box fills the group box's client area, less its
                        ' horizontal margin in width and less its bottom margin plus 50 pixels in
                        ' height. For example, a 440 by 120 client area with margins of 3 gives a
                        ' 434 by 67 text box.
                        LayoutEditorInformationTextBox.Size = New Size(LayoutEditorControlPanelGroupBox.ClientSize.Width - LayoutEditorInformationTextBox.Margin.Horizontal _
                            , LayoutEditorControlPanelGroupBox.ClientSize.Height - LayoutEditorInformationTextBox.Margin.Bottom - 50)
                        ' The panel is centred in this instance's client area. For example, a 1920
                        ' pixel wide client and a 450 pixel wide panel give Left = (1920 - 450) /
                        ' 2 = 735.
                        LayoutEditorControlPanelGroupBox.Left = (Me.ClientSize.Width - LayoutEditorControlPanelGroupBox.Width) / 2
                        LayoutEditorControlPanelGroupBox.Top = (Me.ClientSize.Height - LayoutEditorControlPanelGroupBox.Height) / 2
                        LayoutEditorControlPanelGroupBox.Visible = True
                        ' BringToFront lifts the panel above any layout control that overlaps it.
                        ' LastControlEdited is then set to the panel.
                        LayoutEditorControlPanelGroupBox.BringToFront()
                        LastControlEdited = LayoutEditorControlPanelGroupBox
                    End If
                    ' Refresh repaints the screen and its children at once, so the widened labels
                    ' and any Ctrl_Paint drawing show straight away.
                    .Refresh()
                End With

            Next

        Catch ex As Exception
            ' Any exception ends the whole method. Screens after the failing one are not prepared,
            ' and the failing screen may already have had its handlers changed and its arrays
            ' resized. Only the exception message is shown, with the method name as the caption.
            MessageBox.Show(ex.Message, "LayoutEditor_Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

#End Region

End Class
