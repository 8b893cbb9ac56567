' Applies a saved custom layout to a caller screen. It picks this screen's text block from the
' Regular or Quick layout array and parses each pipe-separated control record into
' CallerScreen.AllEditedControlValues. It then matches records to the screen's controls by name
' and copies fonts, sizes and locations into the class's per-control fields, pulling up any
' location that IsControlWithinYHeight rejects. Next it fills BoardCollection with 90 flashboard
' cells, sets starting texts and colours, applies the stored values to the controls, and calls
' LayoutTheFlashboard and SetTicketLabelFonts. Any exception ends the work early with a message
' box.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Configuration
Imports System.IO.Ports
Imports System.Drawing.Printing


Partial Public Class CallerScreenClass
    Inherits Form

    ''' <summary>
    ''' Takes the screen to set up as CallerScreen, but many statements use unqualified members
    ''' (FlashBoardPanel, TicketLabel, the *_Font, *_Size and *_Location fields and so on). Those
    ''' belong to the instance the method is called on, and the NOTES block describes it being
    ''' called on the same screen it is given. Results go into class fields rather than a return
    ''' value, so each step below writes shared state on the instance.
    ''' </summary>
    Public Sub SetupBingoScreen_CustomLayout(ByVal CallerScreen As CallerScreenClass)

        'NOTES
        'CallerScreen.Setup_CallerScreen_CustomLayout() runs first and sets-up the resulting screen.  It passes control to here - CallerScreen.SetupBingoScreen_CustomLayout()
        '                       - Setup_CallerScreen_CustomLayout(0 ensures that the control passed through are sized and placed as per the layout master - but it does not change the contents or specific control types (eg FlashboardPanel.BackColor etc.)
        'CallerScreen.SetupBingoScreen_CustomLayout() now takes over and ensures that the relevant control parameters are set as per the user's settings
        'This routine sets the fonts, size and locations.  The user settings are generally then used to set the contents and the specific control paremeters like .FlashBoardPanel.BackColor etc. 
        '***************************************************************************************************************************************************************************

        Dim TicketCellSize As Size

        ' Everything below is inside one Try. A missing layout block, a record with too few
        ' fields, or a flashboard panel with fewer than 90 children raises an exception, and the
        ' Catch only shows its message. Whatever had been applied by then stays as it is, and the
        ' remaining steps are skipped.
        Try
            ' Counts position corrections, not successes. Each stored location moved up to fit
            ' YHeight adds one, and a non-zero total at the end triggers the out-of-bounds
            ' message.
            Dim successful As Integer

            ' Index into AllEditedControlValues, used while searching for the record whose name
            ' matches the control being visited.
            Dim ControlPos As Integer
            successful = 0

            'Get the Layout data from the correct string array
            Dim strData() As String
            strData = Nothing

            ' Holds the lines of the chosen layout block. It stays Nothing when no matching block
            ' is found, and strData later takes this same array.
            Dim LineBreaks_strDataArray() As String
            LineBreaks_strDataArray = Nothing

            ' Reused for two jobs: first the fields of a Secondary block's header line, then the
            ' fields of each control record in the parse loop.
            Dim ControlLayout_strDataArray() As String
            ControlLayout_strDataArray = Nothing

            'find the correct row in the string array that holds the primary screen data as loaded at startup
            If CallerScreen.isPrimaryScreen Then
                ' The layout source follows My.Settings.PlayingRegularBingo:
                ' Regular_CustomLayoutData_Array when True, Quick_CustomLayoutData_Array
                ' otherwise. Both arrays are searched in the same way.
                If My.Settings.PlayingRegularBingo Then
                    ' Each array entry is a whole multi-line block whose first line names its
                    ' screen type. Only the first entry that starts with "Primary" is used; any
                    ' later Primary entries are never read because of the Exit For.
                    For I = 0 To Regular_CustomLayoutData_Array.Length - 1
                        If Regular_CustomLayoutData_Array(I).StartsWith("Primary") Then
                            ' Splitting on vbCrLf turns the block into its lines. Element 0 is the
                            ' header, and each later element is one control record, apart from the
                            ' empty piece after a trailing vbCrLf.
                            LineBreaks_strDataArray = Split(Regular_CustomLayoutData_Array(I), vbCrLf)
                            ' The slot count covers the top-level controls plus the children of
                            ' SerialNoInputPanel and SpeedGroupBox, because those children have
                            ' records of their own. Example: 22 top-level controls, 3 panel
                            ' children and 4 group box children give 22 + 3 + 4 - 2 = 27.
                            CallerScreen_ControlCount = CallerScreen.Controls.Count
                            CallerScreen_ControlCount += SerialNoInputPanel.Controls.Count
                            CallerScreen_ControlCount += SpeedGroupBox.Controls.Count
                            CallerScreen_ControlCount -= 2 'to account for collection and reference to the boardcollection and Speed Groupbox
                            ' Clearing the array and then using ReDim without Preserve gives a
                            ' fresh array of default entries, so no record from an earlier layout
                            ' survives into this one.
                            CallerScreen.AllEditedControlValues = Nothing
                            ' ReDim takes the upper bound, so the array gets count + 1 slots. With
                            ' a count of 27 the indices run from 0 to 27, which is 28 slots.
                            ' Records are stored from index 0, so a block holding more records
                            ' than this makes the store in the parse loop go out of range.
                            ReDim CallerScreen.AllEditedControlValues(CallerScreen_ControlCount) 'as each coontrol, once edited has to be re-written back to the ALLEditedControlValues array, they have to have an array entry set up for them, so we have to dimension this array to the number of control on the caller screen (say 50 hence dimensions of must be at least 50) from 0 to 49 (say)
                            Exit For
                        End If
                    Next I
                Else
                    ' Same search over the Quick layouts. Keep this branch in step with the
                    ' Regular one above if the block format or the slot count changes.
                    For I = 0 To Quick_CustomLayoutData_Array.Length - 1
                        If Quick_CustomLayoutData_Array(I).StartsWith("Primary") Then
                            LineBreaks_strDataArray = Split(Quick_CustomLayoutData_Array(I), vbCrLf)
                            ' Same count as the Regular branch: top-level controls plus the two
                            ' containers' children, minus 2.
                            CallerScreen_ControlCount = CallerScreen.Controls.Count
                            CallerScreen_ControlCount += SerialNoInputPanel.Controls.Count
                            CallerScreen_ControlCount += SpeedGroupBox.Controls.Count
                            CallerScreen_ControlCount -= 2 'to account for collection and reference to the boardcollection and Speed Groupbox
                            CallerScreen.AllEditedControlValues = Nothing
                            ReDim CallerScreen.AllEditedControlValues(CallerScreen_ControlCount) 'as each coontrol, once edited has to be re-written back to the ALLEditedControlValues array, they have to have an array entry set up for them, so we have to dimension this array to the number of control on the caller screen (say 50 hence dimensions of must be at least 50) from 0 to 49 (say)
                            Exit For
                        End If
                    Next I
                End If
            Else
                'find the correct row in the string array that holds the secondary screen data for screen X as loaded at startup - X being CallerScreen.screennumber defined at creation time
                'find the correct size of CallerScreen.AllEditedControlValues() and ReDim it only only if it is smaller.
                'each secondary caller screen has slightly more controls than it's primary - if the primary ReDim'ed the array smaller then we must re-dimension it here, otherwise it fails!
                If My.Settings.PlayingRegularBingo Then
                    ' All secondary screens draw from the same set of Secondary blocks. A block is
                    ' told apart by the screen number in field 1 of its header line, and
                    ' SecondaryDiplaysLoaded_List records which numbers have already been handed
                    ' out.
                    For I = 0 To Regular_CustomLayoutData_Array.Length - 1
                        If Regular_CustomLayoutData_Array(I).StartsWith("Secondary") Then
                            LineBreaks_strDataArray = Split(Regular_CustomLayoutData_Array(I), vbCrLf) 'will hold the Array Strings for each line
                            ' The header needs at least one "|". A header without it makes index 1
                            ' out of range, which ends in the Catch.
                            ControlLayout_strDataArray = Split(LineBreaks_strDataArray(0), "|") 'will hold each Array string on the first line of this string - i.e. the screen number
                            ' The first Secondary block whose number is not yet in the list is
                            ' taken, so screens receive blocks in array order, one block each.
                            ' LineBreaks_strDataArray is assigned before this test. If every
                            ' Secondary block is already claimed, the loop therefore ends holding
                            ' the last Secondary block it split, and AllEditedControlValues is not
                            ' resized.
                            If Not SecondaryDiplaysLoaded_List.Contains(ControlLayout_strDataArray(1)) Then
                                'this is a secondary screen setup data line, but the screen number is not in the list, hence we need to set it up
                                SecondaryDiplaysLoaded_List.Add(ControlLayout_strDataArray(1)) 'add the screen number to the list so that we don't set it up again!
                                'now that we know the correct line (I) for the screen number - size the AllEditedControlValues array up/down to the correct number of controls
                                CallerScreen_ControlCount = CallerScreen.Controls.Count
                                ' Here the count is CallerScreen.Controls.Count alone, without the
                                ' container children and without the minus 2, so the ReDim gives
                                ' Controls.Count + 1 slots.
                                CallerScreen.AllEditedControlValues = Nothing
                                ReDim CallerScreen.AllEditedControlValues(CallerScreen_ControlCount) 'as each coontrol, once edited has to be re-written back to the ALLEditedControlValues array, they have to have an array entry set up for them, so we have to dimension this array to the number of control on the caller screen (say 50 hence dimensions of must be at least 50) from 0 to 49 (say)
                                Exit For
                            End If
                        End If
                    Next I
                Else
                    ' Same claim-the-first-unused-number search over the Quick layouts, using the
                    ' same SecondaryDiplaysLoaded_List as the Regular branch.
                    For I = 0 To Quick_CustomLayoutData_Array.Length - 1
                        If Quick_CustomLayoutData_Array(I).StartsWith("Secondary") Then
                            LineBreaks_strDataArray = Split(Quick_CustomLayoutData_Array(I), vbCrLf) 'will hold the Array Strings for each line
                            ControlLayout_strDataArray = Split(LineBreaks_strDataArray(0), "|") 'will hold each Array string on the first line of this string - i.e. the screen number
                            If Not SecondaryDiplaysLoaded_List.Contains(ControlLayout_strDataArray(1)) Then
                                'this is a secondary screen setup data line, but the screen number is not in the list, hence we need to set it up
                                SecondaryDiplaysLoaded_List.Add(ControlLayout_strDataArray(1)) 'add the screen number to the list so that we don't set it up again!
                                'now that we know the correct line (I) for the screen number - size the AllEditedControlValues array up/down to the correct number of controls
                                CallerScreen_ControlCount = CallerScreen.Controls.Count
                                CallerScreen.AllEditedControlValues = Nothing
                                ReDim CallerScreen.AllEditedControlValues(CallerScreen_ControlCount) 'as each coontrol, once edited has to be re-written back to the ALLEditedControlValues array, they have to have an array entry set up for them, so we have to dimension this array to the number of control on the caller screen (say 50 hence dimensions of must be at least 50) from 0 to 49 (say)
                                Exit For
                            End If
                        End If
                    Next I
                End If
            End If

            ' If no block was found, strData is Nothing here. strData.Length in the loop below
            ' then raises a NullReferenceException, which lands in the Catch and ends the setup.
            strData = LineBreaks_strDataArray
            ' One variable is filled for every record and then stored. Fields that a branch does
            ' not set keep whatever an earlier record put into them.
            Dim EditedControlValues As EditedControlValues
            EditedControlValues = Nothing
            'Create a strings array of all the controls on the window - this presumes we have already checked that the allcontrols collection item refers to a control with the same name!
            For I = 1 To strData.Length - 2 'Length - 2 as the field carries on to a vbcrlf so ends in a dud entry
                ' Field 0 is the control name, and the branch taken decides how many further
                ' fields are read. A record with fewer fields than its branch reads raises
                ' IndexOutOfRangeException.
                ControlLayout_strDataArray = Split(strData(I), "|") '3 or more values 1) Name 2) Font 3) Size 4) location of control edited in table 1 of 4.'if its the flashboard then add value 4) TICKET SIZE and 5) FLASHBOARD X & Y variables
                ' These three labels store top-centre points rather than top-left locations, so
                ' their fields 3 and 4 go to the ...LocationTopCentre fields. Before the
                ' no-flashboard point is used, the apply step below subtracts half the width from
                ' it.
                If ControlLayout_strDataArray(0) = CurrentGameLabel.Name Or ControlLayout_strDataArray(0) = TicketColourLabel.Name Or ControlLayout_strDataArray(0) = BingoLingoLabel.Name Then
                    EditedControlValues.EditedControl_Name = ControlLayout_strDataArray(0)
                    EditedControlValues.EditedControl_Font = GetFont(ControlLayout_strDataArray(1))
                    EditedControlValues.EditedControl_Size = GetSize(ControlLayout_strDataArray(2))
                    EditedControlValues.EditedControl_NoFlashBoard_LocationTopCentre = GetLocation(ControlLayout_strDataArray(3))
                    EditedControlValues.EditedControl_WithFlashBoard_LocationTopCentre = GetLocation(ControlLayout_strDataArray(4))
                ElseIf ControlLayout_strDataArray(0) = CurrentCalledNumberLabel.Name Then
                    EditedControlValues.EditedControl_Name = ControlLayout_strDataArray(0)
                    EditedControlValues.EditedControl_CurrentNumberFontWelcome = GetFont(ControlLayout_strDataArray(1))
                    EditedControlValues.EditedControl_CurrentNumberFontSmall = GetFont(ControlLayout_strDataArray(2))
                    EditedControlValues.EditedControl_CurrentNumberFontLarge = GetFont(ControlLayout_strDataArray(3))
                    EditedControlValues.EditedControl_CurrentNumberSizeWelcome = GetSize(ControlLayout_strDataArray(4))
                    EditedControlValues.EditedControl_CurrentNumberSizeSmall = GetSize(ControlLayout_strDataArray(5))
                    EditedControlValues.EditedControl_CurrentNumberSizeLarge = GetSize(ControlLayout_strDataArray(6))
                    EditedControlValues.EditedControl_CurrentNumberLocationWelcome = GetLocation(ControlLayout_strDataArray(7))
                    EditedControlValues.EditedControl_CurrentNumberLocationSmall = GetLocation(ControlLayout_strDataArray(8))
                    EditedControlValues.EditedControl_CurrentNumberLocationLarge = GetLocation(ControlLayout_strDataArray(9))
                ElseIf ControlLayout_strDataArray(0) = FlashBoardPanel.Name Then
                    EditedControlValues.EditedControl_Name = ControlLayout_strDataArray(0)
                    EditedControlValues.EditedControl_Font = GetFont(ControlLayout_strDataArray(1))
                    EditedControlValues.EditedControl_Size = GetSize(ControlLayout_strDataArray(2))
                    EditedControlValues.EditedControl_NoFlashBoard_Location = GetLocation(ControlLayout_strDataArray(3))
                    EditedControlValues.EditedControl_WithFlashBoard_Location = GetLocation(ControlLayout_strDataArray(4))
                    EditedControlValues.EditedControl_FlashBoardCellSize = GetSize(ControlLayout_strDataArray(5))
                    EditedControlValues.EditedControl_FlashBoard_XVar = ControlLayout_strDataArray(6)
                    EditedControlValues.EditedControl_FlashBoard_YVar = ControlLayout_strDataArray(7)
                ElseIf ControlLayout_strDataArray(0) = TicketLabel.Name Then
                    EditedControlValues.EditedControl_Name = ControlLayout_strDataArray(0)
                    EditedControlValues.EditedControl_Font = GetFont(ControlLayout_strDataArray(1))
                    EditedControlValues.EditedControl_Size = GetSize(ControlLayout_strDataArray(2))
                    EditedControlValues.EditedControl_NoFlashBoard_Location = GetLocation(ControlLayout_strDataArray(3))
                    EditedControlValues.EditedControl_WithFlashBoard_Location = GetLocation(ControlLayout_strDataArray(4))
                    EditedControlValues.EditedControl_TicketCellSize = GetSize(ControlLayout_strDataArray(5))
                Else
                    ' Every other control uses the plain five-field layout: name, font, size,
                    ' location without flashboard, location with flashboard. This includes the
                    ' children of SerialNoInputPanel and SpeedGroupBox.
                    EditedControlValues.EditedControl_Name = ControlLayout_strDataArray(0)
                    EditedControlValues.EditedControl_Font = GetFont(ControlLayout_strDataArray(1))
                    EditedControlValues.EditedControl_Size = GetSize(ControlLayout_strDataArray(2))
                    EditedControlValues.EditedControl_NoFlashBoard_Location = GetLocation(ControlLayout_strDataArray(3))
                    EditedControlValues.EditedControl_WithFlashBoard_Location = GetLocation(ControlLayout_strDataArray(4))
                End If

                'in Setup_CallerScreen_CustomLayout() we size the window to be big enough to hold the Layout_Master().  When we did this I asked the routine to allocate all the control references to.... "CallerScreen.AllEditedControlValues(ControlPos) = AllEditedControlValues"
                'So - CallerScreen.AllEditedControlValues(0) relates to Layout_Master(0), similarly CallerScreen.AllEditedControlValues(1) relates to Layout_Master(1)
                CallerScreen.AllEditedControlValues(I - 1) = EditedControlValues
            Next I

            'now iterate through all the controls in this caller screen....
            'we will have to test - all the font sizes, control size & locations will have to be tested that they are within yheight
            'if any are outside yheight then we foce them within
            For Each CollectionControl As Control In CallerScreen.Controls 'loops Thru all Controls on the Caller Screen
                ' For each control on the screen, a linear search finds the record with the same
                ' name, and the identity tests that follow pick which fields to fill. Only the
                ' screen's direct controls are visited by the outer loop. Container children are
                ' handled inside the SerialNoInputPanel and SpeedGroupBox branches.
                For ControlPos = 0 To CallerScreen.AllEditedControlValues.Count - 1 'loops through all the Layout_master() items
                    ' A name match alone does nothing. One of the Is tests below must also match,
                    ' or the search carries on through the remaining records. Slots that no record
                    ' filled keep their default values.
                    If CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Name = CollectionControl.Name Then

                        ' The stored values are copied first. The two checks below then overwrite
                        ' a copied location only when IsControlWithinYHeight returns False for
                        ' that location's Y and the control's height.
                        If CollectionControl Is CallerScreen.AutomaticCallingButton Then
                            ' Fonts and sizes are taken exactly as parsed. Only locations are ever
                            ' corrected in this loop.
                            AutomaticCallingButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            AutomaticCallingButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            AutomaticCallingButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            AutomaticCallingButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            ' When a location is rejected, X is kept and Y becomes YHeight minus
                            ' the control height, which puts the bottom edge on YHeight. Example:
                            ' YHeight 900, height 60 and stored Y 870 give a new Y of 840. The
                            ' record in AllEditedControlValues is left unchanged; only the field
                            ' receives the new point.
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                AutomaticCallingButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                AutomaticCallingButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            ' Exit For leaves only the record search. The outer loop then moves on
                            ' to the next control.
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.BingoLingoLabel Then
                            BingoLingoLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            BingoLingoLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            BingoLingoLabel_NoFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre
                            BingoLingoLabel_WithFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                BingoLingoLabel_WithFlashboardLocationTopCentre = New Point(CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.CallerHelpCheckBox Then
                            CallerHelpCheckBox_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            CallerHelpCheckBox_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            CallerHelpCheckBox_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            CallerHelpCheckBox_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                CallerHelpCheckBox_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                CallerHelpCheckBox_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.ClaimBingoButton Then
                            ClaimBingoButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            ClaimBingoButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            ClaimBingoButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            ClaimBingoButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                ClaimBingoButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                ClaimBingoButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.CurrentCalledNumberLabel Then
                            CurrentCalledNumberLabel_WelcomeFont = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberFontWelcome
                            CurrentCalledNumberLabel_SmallFont = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberFontSmall
                            CurrentCalledNumberLabel_LargeFont = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberFontLarge
                            CurrentCalledNumberLabel_SizeWelcome = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeWelcome
                            CurrentCalledNumberLabel_SizeSmall = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeSmall
                            CurrentCalledNumberLabel_SizeLarge = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeLarge
                            CurrentCalledNumberLabel_WelcomeLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationWelcome
                            CurrentCalledNumberLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationSmall
                            CurrentCalledNumberLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationLarge
                            ' Each of the three locations is checked against the height of its own
                            ' state, because the three sizes differ. Example: YHeight 800, large
                            ' height 300 and large Y 600 give 800 - 300 = 500 for the large
                            ' position, while the small position may pass unchanged.
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationWelcome.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeWelcome.Height) Then
                                CurrentCalledNumberLabel_WelcomeLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationWelcome.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeWelcome.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationSmall.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeSmall.Height) Then
                                CurrentCalledNumberLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationSmall.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeSmall.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationLarge.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeLarge.Height) Then
                                CurrentCalledNumberLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_CurrentNumberLocationLarge.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_CurrentNumberSizeLarge.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.CurrentGameLabel Then
                            CurrentGameLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            CurrentGameLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            CurrentGameLabel_NoFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre
                            CurrentGameLabel_WithFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                CurrentGameLabel_NoFlashboardLocationTopCentre = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                CurrentGameLabel_WithFlashboardLocationTopCentre = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.ExitButton Then
                            ExitButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            ExitButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            ExitButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            ExitButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                ExitButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                ExitButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.FalseCallButton Then
                            FalseCallButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            FalseCallButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            FalseCallButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            FalseCallButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                FalseCallButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                FalseCallButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.FlashBoardPanel Then
                            FlashBoardPanel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            FlashBoardPanel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            FlashBoardPanel_Location = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            ' TicketCellSize is local to this method and sizes each of the 90
                            ' cells below. If no FlashBoardPanel record matched, it keeps its
                            ' default Size of 0 by 0.
                            TicketCellSize = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_FlashBoardCellSize
                            ' Copied as parsed. Copies of both values are taken after the board
                            ' reset further down.
                            FlashBoard_XVar = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_FlashBoard_XVar
                            FlashBoard_YVar = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_FlashBoard_YVar
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                FlashBoardPanel_Location = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.GameNumberLabel Then
                            GameNumberLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            GameNumberLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            GameNumberLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            GameNumberLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GameNumberLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GameNumberLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.GameNumberTextLabel Then
                            GameNumberTextLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            GameNumberTextLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            GameNumberTextLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            GameNumberTextLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GameNumberTextLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GameNumberTextLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.GoodCallButton Then
                            GoodCallButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            GoodCallButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            GoodCallButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            GoodCallButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GoodCallButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                GoodCallButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.HistoryRibbonRichTextBox Then
                            HistoryRibbonRichTextBox_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            HistoryRibbonRichTextBox_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            HistoryRibbonRichTextBox_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            HistoryRibbonRichTextBox_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                HistoryRibbonRichTextBox_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                HistoryRibbonRichTextBox_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.NextGameButton Then
                            NextGameButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            NextGameButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            NextGameButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            NextGameButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                NextGameButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                NextGameButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.PreviousNumberLabel Then
                            PreviousNumberLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            PreviousNumberLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            PreviousNumberLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            PreviousNumberLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                PreviousNumberLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                PreviousNumberLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.PreviousNumberTextLabel Then
                            PreviousNumberTextLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            PreviousNumberTextLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            PreviousNumberTextLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            PreviousNumberTextLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                PreviousNumberTextLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                PreviousNumberTextLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.RedoButton Then
                            RedoButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            RedoButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            RedoButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            RedoButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                RedoButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                RedoButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.SerialNoInputPanel Then
                            SerialNoInputPanel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            SerialNoInputPanel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            SerialNoInputPanel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            SerialNoInputPanel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                SerialNoInputPanel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                SerialNoInputPanel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            ' Children are matched by name against the same record array. Their
                            ' locations are relative to the panel, and no YHeight check or
                            ' correction is done for them. A child that has no record, or is not
                            ' one of the three named controls, leaves the fields untouched.
                            If CollectionControl.HasChildren Then
                                For Each child As Control In CollectionControl.Controls
                                    For ChildControlPos = 0 To CallerScreen.AllEditedControlValues.Count - 1
                                        If CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Name = child.Name Then
                                            If child Is CallerScreen.CheckSNButton Then
                                                CheckSNButton_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                CheckSNButton_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                CheckSNButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                CheckSNButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            ElseIf child Is CallerScreen.SerialInputPanelLabel Then
                                                SerialNoInputPanelSerialNumberLabel_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                SerialNoInputPanelSerialNumberLabel_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            ElseIf child Is CallerScreen.SerialNoInputTextbox Then
                                                SerialNoInputTextbox_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                SerialNoInputTextbox_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                SerialNoInputTextbox_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                SerialNoInputTextbox_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            End If
                                            Exit For
                                        End If
                                    Next ChildControlPos
                                Next child
                            End If
                            ' The record search is left only after all children have been handled.
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.SpeedGroupBox Then
                            SpeedGroupbox_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            SpeedGroupbox_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            SpeedGroupbox_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            SpeedGroupbox_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                SpeedGroupbox_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                SpeedGroupbox_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            ' Same child handling as SerialNoInputPanel, for the four speed
                            ' controls. Again there are no YHeight checks for the children.
                            If CollectionControl.HasChildren Then
                                For Each child As Control In CollectionControl.Controls
                                    For ChildControlPos = 0 To CallerScreen.AllEditedControlValues.Count - 1
                                        If CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Name = child.Name Then
                                            If child Is CallerScreen.CountdownTimerLabel Then
                                                CountdownTimerLabel_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                CountdownTimerLabel_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                CountdownTimerLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                CountdownTimerLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            ElseIf child Is CallerScreen.SpeedMinusButton Then
                                                SpeedMinusButton_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                SpeedMinusButton_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                SpeedMinusButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                SpeedMinusButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            ElseIf child Is CallerScreen.SpeedPlusButton Then
                                                SpeedPlusButton_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                SpeedPlusButton_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                SpeedPlusButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                SpeedPlusButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            ElseIf child Is CallerScreen.SpeedTextLabel Then
                                                SpeedTextLabel_Font = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Font
                                                SpeedTextLabel_Size = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_Size
                                                SpeedTextLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_NoFlashBoard_Location
                                                SpeedTextLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ChildControlPos).EditedControl_WithFlashBoard_Location
                                            End If
                                            Exit For
                                        End If
                                    Next ChildControlPos
                                Next child
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.TicketColourLabel Then
                            TicketColourLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            TicketColourLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            TicketColourLabel_NoFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre
                            TicketColourLabel_WithFlashboardLocationTopCentre = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketColourLabel_NoFlashboardLocationTopCentre = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketColourLabel_WithFlashboardLocationTopCentre = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_LocationTopCentre.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.TicketColourTextLabel Then
                            TicketColourTextLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            TicketColourTextLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            TicketColourTextLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            TicketColourTextLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketColourTextLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketColourTextLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.TicketLabel Then
                            TicketLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            TicketLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            TicketLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            TicketLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            ' The cell size from field 5 of the ticket record is split into width
                            ' and height. The _Copy fields hold the same numbers beside them.
                            TicketCellWidth = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_TicketCellSize.Width
                            TicketCellHeight = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_TicketCellSize.Height
                            TicketCellWidth_Copy = TicketCellWidth
                            TicketCellHeight_Copy = TicketCellHeight
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TicketLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.TotalNumbersLabel Then
                            TotalNumbersLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            TotalNumbersLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            TotalNumbersLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            TotalNumbersLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TotalNumbersLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TotalNumbersLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.TotalNumbersTextLabel Then
                            TotalNumbersTextLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            TotalNumbersTextLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            TotalNumbersTextLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            TotalNumbersTextLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TotalNumbersTextLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                TotalNumbersTextLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.UndoButton Then
                            UndoButton_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            UndoButton_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            UndoButton_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            UndoButton_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                UndoButton_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                UndoButton_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        ElseIf CollectionControl Is CallerScreen.WelcomeLabel Then
                            WelcomeLabel_Font = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Font
                            WelcomeLabel_Size = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size
                            WelcomeLabel_NoFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location
                            WelcomeLabel_WithFlashboardLocation = CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then
                                WelcomeLabel_NoFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_NoFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            If Not IsControlWithinYHeight(YHeight, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.Y, CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height) Then 'will not have a "click to start" message when using a custom layout
                                WelcomeLabel_WithFlashboardLocation = New Point(AllEditedControlValues(ControlPos).EditedControl_WithFlashBoard_Location.X, YHeight - CallerScreen.AllEditedControlValues(ControlPos).EditedControl_Size.Height)
                                successful += 1
                            End If
                            Exit For
                        End If

                    End If
                Next ControlPos
            Next CollectionControl

            'complete the BoardCollection
            For Counter_2 = 1 To 90
                ' BoardCollection gets the first 90 children of CallerScreen.FlashBoardPanel in
                ' their Controls order, so the cell order in the collection follows the panel's
                ' child order. The collection is not cleared here, so each call appends another 90
                ' entries. A panel with fewer than 90 children raises ArgumentOutOfRangeException,
                ' which ends in the Catch.
                BoardCollection.Add(CallerScreen.FlashBoardPanel.Controls(Counter_2 - 1))
            Next Counter_2

            'Board Variable Resets and Setups 

            'renumber the board depending on the type of bingo being played
            If My.Settings.PlayingRegularBingo Then
                Select Case My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout
                    Case 1
                        'Bottom to top - left to right
                    Case 2
                        'Left to right - Top to bottom
                    Case 3
                        'Right to left - Bottom to top
                    Case 4
                        'Top to bottom - right to left
                End Select
            Else
                Select Case My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout
                    Case 5
                        'Reversed - calling the lowest number first as we want the flasboard in 1 line with all the lowest numbers left to right then next line filling with the higher numbers
                End Select
            End If


            'initialise the numbers row of the flashboard presenter
            For I As Integer = 1 To 90
                ' The same 90 cells, indices 0 to 89, are reset to empty text, the TicketCellSize
                ' dimensions, the flashboard font and the not-called and background colours.
                FlashBoardPanel.Controls(I - 1).Text = ""
                FlashBoardPanel.Controls(I - 1).Width = TicketCellSize.Width
                FlashBoardPanel.Controls(I - 1).Height = TicketCellSize.Height
                FlashBoardPanel.Controls(I - 1).Font = FlashBoardPanel_Font
                FlashBoardPanel.Controls(I - 1).ForeColor = FlashBoard_NotCalled_Color
                FlashBoardPanel.Controls(I - 1).BackColor = FlashBoard_BackColor
            Next I

            ' From here FlashBoardPanel_Font holds FlashBoard1's font. The board font sizes below
            ' and the panel font applied further down both come from it.
            FlashBoardPanel_Font = FlashBoard1.Font 'FlashBoardPanel_Font should have been correctly Set as per the settings

            'board Font Sizes
            BingoBoardNonCurrentNumber_FontSize = CInt(FlashBoardPanel_Font.Size)
            ' The current number is drawn 8 points larger. CInt rounds the Single point size, with
            ' halves going to the even number. Example: 18 points gives 18 and 26. A 20.5-point
            ' font gives 20 for the other numbers and 28.5, rounded to 28, for the current one.
            BingoBoardCurrentNumber_FontSize = CInt(FlashBoardPanel_Font.Size + 8)

            ' Copies of the XVar and YVar values parsed from the FlashBoardPanel record are kept
            ' next to the originals.
            FlashBoard_XVar_Copy = FlashBoard_XVar
            FlashBoard_YVar_Copy = FlashBoard_YVar

            'Some Setups
            PreviousNumberLabel.Text = ""
            ' Start values: the previous number label is blank with Tag 0, and the total shows 0.
            PreviousNumberLabel.Tag = 0
            TotalNumbersLabel.Text = "0"

            'Set Ticket Colour or Colour Being Played
            If ColourBeingPlayed = My.Settings.strWhite Then
                ' ColourBeingPlayed is compared with the colour names held in settings, in this
                ' order. The first match sets both the label's back colour and its text. If
                ' nothing matches, both keep whatever they already had.
                TicketColourLabel.BackColor = My.Settings.TicketColourWhite
                TicketColourLabel.Text = My.Settings.strWhite
            ElseIf ColourBeingPlayed = My.Settings.strRed Then
                TicketColourLabel.BackColor = My.Settings.TicketColourRed
                TicketColourLabel.Text = My.Settings.strRed
            ElseIf ColourBeingPlayed = My.Settings.strOrange Then
                TicketColourLabel.BackColor = My.Settings.TicketColourOrange
                TicketColourLabel.Text = My.Settings.strOrange
            ElseIf ColourBeingPlayed = My.Settings.strYellow Then
                TicketColourLabel.BackColor = My.Settings.TicketColourYellow
                TicketColourLabel.Text = My.Settings.strYellow
            ElseIf ColourBeingPlayed = My.Settings.strGreen Then
                TicketColourLabel.BackColor = My.Settings.TicketColourGreen
                TicketColourLabel.Text = My.Settings.strGreen
            ElseIf ColourBeingPlayed = My.Settings.strBlue Then
                TicketColourLabel.BackColor = My.Settings.TicketColourBlue
                TicketColourLabel.Text = My.Settings.strBlue
            ElseIf ColourBeingPlayed = My.Settings.strPink Then
                TicketColourLabel.BackColor = My.Settings.TicketColourPink
                TicketColourLabel.Text = My.Settings.strPink
            ElseIf ColourBeingPlayed = My.Settings.strBrown Then
                TicketColourLabel.BackColor = My.Settings.TicketColourBrown
                TicketColourLabel.Text = My.Settings.strBrown
            ElseIf ColourBeingPlayed = My.Settings.strLilac Then
                TicketColourLabel.BackColor = My.Settings.TicketColourLilac
                TicketColourLabel.Text = My.Settings.strLilac
            ElseIf ColourBeingPlayed = My.Settings.strGold Then
                TicketColourLabel.BackColor = My.Settings.TicketColourGold
                TicketColourLabel.Text = My.Settings.strGold
            ElseIf ColourBeingPlayed = My.Settings.strGrey Then
                TicketColourLabel.BackColor = My.Settings.TicketColourGrey
                TicketColourLabel.Text = My.Settings.strGrey
            ElseIf ColourBeingPlayed = My.Settings.strTurquoise Then
                TicketColourLabel.BackColor = My.Settings.TicketColourTurquoise
                TicketColourLabel.Text = My.Settings.strTurquoise
            ElseIf ColourBeingPlayed = My.Settings.strPurple Then
                TicketColourLabel.BackColor = My.Settings.TicketColourPurple
                TicketColourLabel.Text = My.Settings.strPurple
            ElseIf ColourBeingPlayed = My.Settings.strOlive Then
                TicketColourLabel.BackColor = My.Settings.TicketColourOlive
                TicketColourLabel.Text = My.Settings.strOlive
            ElseIf ColourBeingPlayed = My.Settings.strPeach Then
                TicketColourLabel.BackColor = My.Settings.TicketColourPeach
                TicketColourLabel.Text = My.Settings.strPeach
            ElseIf ColourBeingPlayed = My.Settings.strTan Then
                TicketColourLabel.BackColor = My.Settings.TicketColourTan
                TicketColourLabel.Text = My.Settings.strTan
            End If
            ' ForeColor is derived from whatever BackColor the chain above left, whether or not a
            ' colour name matched.
            TicketColourLabel.ForeColor = GetBestForeColour(TicketColourLabel.BackColor)

            ' The game number label copies both colours from the ticket colour label, so this has
            ' to come after the colour chain and the GetBestForeColour call.
            GameNumberLabel.Text = SessionManagerGameNumber.ToString
            GameNumberLabel.BackColor = TicketColourLabel.BackColor
            GameNumberLabel.ForeColor = TicketColourLabel.ForeColor


            'Welcome Screen and setting backgound colour and fonts etc. 

            WelcomeLabel.Text = My.Settings.strANewGameStarting
            ' The welcome text is set and the label is made visible before its size, location and
            ' font are applied further down.
            If Not WelcomeLabel.Visible Then WelcomeLabel.Visible = True


            ' These controls are sized and placed only on the primary screen; on a secondary
            ' screen they keep the size and location they already had. The block uses both stored
            ' positions. The main buttons, CallerHelpCheckBox and SpeedGroupBox take their
            ' no-flashboard locations. HistoryRibbonRichTextBox, RedoButton, UndoButton,
            ' SerialNoInputPanel and the children of both containers take their with-flashboard
            ' ones.
            If CallerScreen.isPrimaryScreen = True Then
                AutomaticCallingButton.Size = AutomaticCallingButton_Size
                AutomaticCallingButton.Location = AutomaticCallingButton_NoFlashboardLocation
                AutomaticCallingButton.Font = AutomaticCallingButton_Font
                CallerHelpCheckBox.Size = CallerHelpCheckBox_Size
                CallerHelpCheckBox.Location = CallerHelpCheckBox_NoFlashboardLocation
                CallerHelpCheckBox.Font = CallerHelpCheckBox_Font
                ClaimBingoButton.Size = ClaimBingoButton_Size
                ClaimBingoButton.Location = ClaimBingoButton_NoFlashboardLocation
                ClaimBingoButton.Font = ClaimBingoButton_Font
                ExitButton.Size = ExitButton_Size
                ExitButton.Location = ExitButton_NoFlashboardLocation
                ExitButton.Font = ExitButton_Font
                FalseCallButton.Size = FalseCallButton_Size
                FalseCallButton.Location = FalseCallButton_NoFlashboardLocation
                FalseCallButton.Font = FalseCallButton_Font
                GoodCallButton.Size = GoodCallButton_Size
                GoodCallButton.Location = GoodCallButton_NoFlashboardLocation
                GoodCallButton.Font = GoodCallButton_Font
                HistoryRibbonRichTextBox.Size = HistoryRibbonRichTextBox_Size
                HistoryRibbonRichTextBox.Location = HistoryRibbonRichTextBox_WithFlashboardLocation
                HistoryRibbonRichTextBox.Font = HistoryRibbonRichTextBox_Font
                NextGameButton.Size = NextGameButton_Size
                NextGameButton.Location = NextGameButton_NoFlashboardLocation
                NextGameButton.Font = NextGameButton_Font
                RedoButton.Size = RedoButton_Size
                RedoButton.Location = RedoButton_WithFlashboardLocation
                RedoButton.Font = RedoButton_Font
                ' Container children are placed after their container. Their locations are
                ' relative to it, so they move with the container.
                SerialNoInputPanel.Size = SerialNoInputPanel_Size
                SerialNoInputPanel.Location = SerialNoInputPanel_WithFlashboardLocation
                SerialNoInputPanel.Font = SerialNoInputPanel_Font
                SerialInputPanelLabel.Size = SerialNoInputPanelSerialNumberLabel_Size
                SerialInputPanelLabel.Location = SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation
                SerialInputPanelLabel.Font = SerialNoInputPanelSerialNumberLabel_Font
                SerialNoInputTextbox.Size = SerialNoInputTextbox_Size
                SerialNoInputTextbox.Location = SerialNoInputTextbox_WithFlashboardLocation
                SerialNoInputTextbox.Font = SerialNoInputTextbox_Font
                CheckSNButton.Size = CheckSNButton_Size
                CheckSNButton.Location = CheckSNButton_WithFlashboardLocation
                CheckSNButton.Font = CheckSNButton_Font
                SpeedGroupBox.Size = SpeedGroupbox_Size
                SpeedGroupBox.Location = SpeedGroupbox_NoFlashboardLocation
                SpeedGroupBox.Font = SpeedGroupbox_Font
                SpeedMinusButton.Size = SpeedMinusButton_Size
                SpeedMinusButton.Location = SpeedMinusButton_WithFlashboardLocation
                SpeedMinusButton.Font = SpeedMinusButton_Font
                SpeedTextLabel.Size = SpeedTextLabel_Size
                SpeedTextLabel.Location = SpeedTextLabel_WithFlashboardLocation
                SpeedTextLabel.Font = SpeedTextLabel_Font
                SpeedPlusButton.Size = SpeedPlusButton_Size
                SpeedPlusButton.Location = SpeedPlusButton_WithFlashboardLocation
                SpeedPlusButton.Font = SpeedPlusButton_Font
                CountdownTimerLabel.Size = CountdownTimerLabel_Size
                CountdownTimerLabel.Location = CountdownTimerLabel_WithFlashboardLocation
                CountdownTimerLabel.Font = CountdownTimerLabel_Font
                UndoButton.Size = UndoButton_Size
                UndoButton.Location = UndoButton_WithFlashboardLocation
                UndoButton.Font = UndoButton_Font
            End If

            ' Size is set before Location so that BingoLingoLabel.Width already holds the stored
            ' width when the left edge is worked out from the top centre.
            BingoLingoLabel.Size = BingoLingoLabel_Size
            BingoLingoLabel.Font = BingoLingoLabel_Font
            ' The left edge is the centre X minus half the width. The division gives a Double,
            ' which is rounded to an Integer for the Point, with halves going to the even number.
            ' Example: centre 640 and width 301 give 640 - 150.5 = 489.5, stored as 490.
            BingoLingoLabel.Location = New Point(BingoLingoLabel_NoFlashboardLocationTopCentre.X - (BingoLingoLabel.Width / 2), BingoLingoLabel_NoFlashboardLocationTopCentre.Y)
            CurrentCalledNumberLabel.Size = CurrentCalledNumberLabel_SizeSmall 'none of these are set yet but we would assume before the game starts there won't be any number to display anyway!
            ' The current number starts in its small state at the with-flashboard position, the
            ' pair taken from the Small fields of its record.
            CurrentCalledNumberLabel.Location = CurrentCalledNumberLabel_WithFlashboardLocation
            CurrentCalledNumberLabel.Font = CurrentCalledNumberLabel_SmallFont
            WelcomeLabel.Size = WelcomeLabel_Size
            WelcomeLabel.Location = WelcomeLabel_NoFlashboardLocation 'should always be the top left corner as the flashboard is not yet visible
            WelcomeLabel.Font = WelcomeLabel_Font
            CurrentGameLabel.Size = CurrentGameLabel_Size
            CurrentGameLabel.Font = CurrentGameLabel_Font
            ' Same top-centre to left-edge conversion as BingoLingoLabel, using
            ' CurrentGameLabel.Width after its Size has been set.
            CurrentGameLabel.Location = New Point(CurrentGameLabel_NoFlashboardLocationTopCentre.X - CurrentGameLabel.Width / 2, CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
            FlashBoardPanel.Size = FlashBoardPanel_Size
            ' FlashBoardPanel_Location is the with-flashboard point, already moved up earlier if
            ' it failed the YHeight check.
            FlashBoardPanel.Location = FlashBoardPanel_Location
            ' This is the font read back from FlashBoard1 above, not the one parsed from the
            ' panel's record.
            FlashBoardPanel.Font = FlashBoardPanel_Font

            GameNumberLabel.Size = GameNumberLabel_Size
            GameNumberLabel.Font = GameNumberLabel_Font
            ' These labels are applied on every screen and all take their no-flashboard locations.
            GameNumberLabel.Location = GameNumberLabel_NoFlashboardLocation
            GameNumberTextLabel.Size = GameNumberTextLabel_Size
            GameNumberTextLabel.Font = GameNumberTextLabel_Font
            GameNumberTextLabel.Location = GameNumberTextLabel_NoFlashboardLocation
            PreviousNumberLabel.Size = PreviousNumberLabel_Size
            PreviousNumberLabel.Location = PreviousNumberLabel_NoFlashboardLocation
            PreviousNumberLabel.Font = PreviousNumberLabel_Font
            PreviousNumberTextLabel.Size = PreviousNumberTextLabel_Size
            PreviousNumberTextLabel.Font = PreviousNumberTextLabel_Font
            PreviousNumberTextLabel.Location = PreviousNumberTextLabel_NoFlashboardLocation
            TicketColourLabel.Size = TicketColourLabel_Size
            TicketColourLabel.Font = TicketColourLabel_Font
            ' Here the half width comes from TicketColourLabel_Size instead of the label. That
            ' gives the same value, because Size was set just above.
            TicketColourLabel.Location = New Point(TicketColourLabel_NoFlashboardLocationTopCentre.X - (TicketColourLabel_Size.Width / 2), TicketColourLabel_NoFlashboardLocationTopCentre.Y)
            TicketColourTextLabel.Size = TicketColourTextLabel_Size
            TicketColourTextLabel.Location = TicketColourTextLabel_NoFlashboardLocation
            TicketColourTextLabel.Font = TicketColourTextLabel_Font
            TotalNumbersLabel.Size = TotalNumbersLabel_Size
            TotalNumbersLabel.Location = TotalNumbersLabel_NoFlashboardLocation
            TotalNumbersLabel.Font = TotalNumbersLabel_Font
            TotalNumbersTextLabel.Size = TotalNumbersTextLabel_Size
            TotalNumbersTextLabel.Font = TotalNumbersTextLabel_Font
            TotalNumbersTextLabel.Location = TotalNumbersTextLabel_NoFlashboardLocation

            ' Called after the flashboard panel and its 90 cells have their new size, location,
            ' font and colours, so it works from these values.
            CallerScreen.LayoutTheFlashboard(CallerScreen)

            'the Marks on tickets need to be resized - suggest we call this each time a flashboard numbers is changed - we pass control variables TicketCellWidth, TicketCellHeight & TicketMarkWidth
            TicketLabel.Size = TicketLabel_Size
            ' The ticket label takes its with-flashboard location, which was moved up earlier if
            ' it failed the YHeight check.
            TicketLabel.Location = TicketLabel_WithFlashboardLocation
            TicketLabel.Font = TicketLabel_Font
            ' Receives the ticket label's font and that font's style, after the font has just been
            ' set from the parsed record.
            CallerScreen.SetTicketLabelFonts(TicketLabel.Font, TicketLabel.Font.Style)

            ' successful counts individual positions, not controls: one button with both positions
            ' moved counts as 2. The message appears once per call and shows the total.
            If successful > 0 Then
                MessageBox.Show("Some Of the bingo controls were positioned below the bottom edge Of the screen (Or behind the FAWN results panel) and have been moved to make them visible." & vbCrLf & CStr(successful) & " adjustments were made." & vbCrLf & "You may need to re-edit this layout (press Ctrl+Shift+E to enter edit mode).", "Control(s) out of bounds", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If CallerScreen.isPrimaryScreen Then
                    ' ExitButton is sized and placed by this method only on the primary screen.
                    ' BringToFront raises it to the top of the z-order, above any control that now
                    ' overlaps it after the corrections.
                    ExitButton.BringToFront()
                End If
            End If

        Catch Ex As Exception
            ' Shows only the exception message, with the method name as the caption. The layout is
            ' left as far as it got, and nothing is returned to tell the caller that the setup
            ' failed.
            MessageBox.Show(Ex.Message, "SetupBingoScreen_CustomLayout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

End Class
