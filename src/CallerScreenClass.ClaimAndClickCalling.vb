Imports System.Deployment.Application
Imports System.IO
Imports System.Management
Imports System.Media
Imports System.Threading
Imports DirectShowLib
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    '
    ' Code to process Bingo claim, is the player playing regular bingo, or quick bingo, what is the game mode
    '
    Private Sub ClaimBingoButton_Click(sender As Object, e As EventArgs)

        ' Order matters: the nag and calling timers stop first so no number is called while a
        ' claim is on screen. If all numbers are called, AllCalled ends the game and none of the
        ' layout below runs.
        Try
            ' Disable the Nag Screen Timer
            DisplayNagScreen_Timer.Enabled = False

            ' Disable the Calling Timer
            AutoCallTimer.Enabled = False

            ' If the SpeedGroupBox is open, close it
            If SpeedGroupBox.Visible Then SpeedGroupBox.Visible = False

            ' Have all 90 or 80 (Regular or Quick Bingo respectively) been called out
            If (TotalNumbersCalled = 90 And My.Settings.PlayingRegularBingo) Or (TotalNumbersCalled = 80 And My.Settings.PlayingRegularBingo = False) Then

                ' All numbers called, end the game
                AllCalled()

                ' Finish processing
                Exit Sub

            Else ' if not all numbers called, do the following

                ' Game has not finished, so enable the False Call button
                FalseCallButton.Visible = True

                ' If the Undo Button is NOT already showing and numbers have been called...
                If UndoButton.Visible = False And ((NumbersCalledLog.Count >= 1) And (TotalNumbersCalled > 1)) Then

                    ' Enable and display the Undo button
                    If Not UndoButton.Enabled Then UndoButton.Enabled = True
                    ' Undo is offered only when the log holds an entry and more than one number
                    ' has been called.
                    UndoButton.Visible = True

                    ' Disable the Redo button if there is nothing to redo
                    If NumbersCalledLogPointer = NumbersCalledLog.Count Then RedoButton.Enabled = False

                    ' Redo stays visible next to Undo but is disabled when the log pointer is at
                    ' the end, meaning nothing has been undone.
                    RedoButton.Visible = True

                End If

                '*******************************************************
                'Regular Bingo AND Snowball Claim.

                If (My.Settings.TicketType_RegularBingo = 4 And My.Settings.PlayingRegularBingo) Or (My.Settings.TicketType_QuickBingo = 4 And My.Settings.PlayingRegularBingo = False) Then

                    AutoCallTimer.Enabled = False ' Avoid the timer ticking while the claim is processed

                    ' Enable the Grid Flash Timer
                    If TotalNumbersCalled > 0 Then
                        ' Grid flashing needs at least one called number to flash.
                        If GridFlashTimer.Enabled = False Then GridFlashTimer.Enabled = True
                    End If

                    ' Enable the GoodCall button if a Winning Line is achievable
                    GoodCallButton.Visible = ShowGoodCallButton(CurrentGameLabel.Tag.ToString)

                    ' CurrentGameLabel.Tag must be set here. A Nothing tag throws, and the catch
                    ' reports it after the calling timers have already been stopped.
                    If GoodCallButton.Visible = True Then
                        GoodCallButton.Enabled = True
                        GoodCallButton.Focus()

                    Else
                        ' With no Good Call on offer, keyboard focus goes to False Call, the only
                        ' way to resume the game.
                        FalseCallButton.Focus()

                    End If

                    ' Handle Snowball game, is a Snowball Win possible AND is the snowball setting enabled. If so then enable the GoodCall button
                    If My.Settings.PlayingRegularBingo Then

                        If CurrentGameLabel.Tag.ToString() = strFullHouse And My.Settings.SnowballGame And My.Settings.PlaySnowballWonWav _
                                And TotalNumbersCalled <= My.Settings.RegularSnowballNumber And TotalNumbersCalled >= 15 Then

                            ' A full house inside the snowball window, from 15 calls up to
                            ' RegularSnowballNumber inclusive (e.g. 15..50 when it is 50), shows
                            ' Good Call even if ShowGoodCallButton returned False.
                            GoodCallButton.Visible = True
                            GoodCallButton.Enabled = True

                            GoodCallButton.Focus()

                        End If

                    Else
                        ' Handle Snowball Quick Bingo, is a Snowball Win possible AND is the snowball setting enabled. If so then enable the GoodCall button
                        If CurrentGameLabel.Tag.ToString() = strFullHouse And My.Settings.SnowballGame And My.Settings.PlaySnowballWonWav _
                            And TotalNumbersCalled <= My.Settings.QuickSnowballNumber And TotalNumbersCalled >= 16 Or CurrentGameLabel.Tag.ToString() = My.Settings.strFullHouseFreeSquare _
                            And My.Settings.SnowballGame And My.Settings.PlaySnowballWonWav And TotalNumbersCalled <= My.Settings.QuickSnowballNumber _
                            And TotalNumbersCalled >= 16 Then

                            ' And binds tighter than Or, so the condition has two alternatives,
                            ' full house or free-square full house. Each uses the same window of
                            ' 16 to QuickSnowballNumber calls.
                            GoodCallButton.Visible = True
                            GoodCallButton.Enabled = True

                            ' Moves focus back to Good Call even if False Call got it above.
                            GoodCallButton.Focus()

                        End If

                    End If

                    ' Loop thru all possible registered CallerScreens
                    For Each CS As CallerScreenClass In AllCallerScreens
                        ' Screens that normally hide the flashboard shrink and move the current
                        ' number label so the board fits. Screens that show it already use this
                        ' layout.
                        If CS.ShowFlashBoard = False Then

                            ' Set the CurrentCalledNumberLabel to the smaller size, its flashboard location and the smaller font
                            CS.CurrentCalledNumberLabel.Size() = CS.CurrentCalledNumberLabel_SizeSmall
                            CS.CurrentCalledNumberLabel.Location() = CS.CurrentCalledNumberLabel_WithFlashboardLocation
                            CS.CurrentCalledNumberLabel.Font() = CS.CurrentCalledNumberLabel_SmallFont

                        End If

                        ' Reveal the FlashBoard
                        CS.FlashBoardPanel.Visible = True

                    Next

                    ' Hide the AutomaticCallingButton and ClaimBingoButton
                    AutomaticCallingButton.Visible = False
                    ' With both buttons hidden, GenerateNumberFromMouseClick does nothing, so
                    ' clicks cannot call numbers during a claim.
                    ClaimBingoButton.Visible = False

                    ' Start the Double Click Timer to stop double clicking
                    StopDoubleClickTimer.Enabled = True

                Else ' Not Regular Bingo AND Snowball Claim
                    '*******************************
                    ' Other bingo claims

                    AutoCallTimer.Enabled = False

                    ' Enable the Grid Flash Timer
                    If TotalNumbersCalled > 0 Then
                        ' Same guard as the regular claim: flashing needs a called number.
                        If GridFlashTimer.Enabled = False Then GridFlashTimer.Enabled = True
                    End If

                    ' Loop thru all possible registered CallerScreens
                    For Each CS As CallerScreenClass In AllCallerScreens
                        If CS.ShowFlashBoard = False Then

                            ' Set the CurrentCalledNumberLabel to the smaller size, its flashboard location and the smaller font
                            CS.CurrentCalledNumberLabel.Size() = CS.CurrentCalledNumberLabel_SizeSmall
                            CS.CurrentCalledNumberLabel.Location() = CS.CurrentCalledNumberLabel_WithFlashboardLocation
                            CS.CurrentCalledNumberLabel.Font() = CS.CurrentCalledNumberLabel_SmallFont

                        End If

                        ' Reveal the FlashBoard
                        CS.FlashBoardPanel.Visible = True

                    Next

                    ' Hide the AutomaticCallingButton and ClaimBingoButton
                    AutomaticCallingButton.Visible = False
                    ' Hiding the claim button stops a second claim while this one is checked by
                    ' serial number.
                    ClaimBingoButton.Visible = False

                    ' Show the Ticket Serial Input objects
                    SerialNoInputPanel.Visible = True

                    ' Set the focus to the Ticket Serial Number Input TextBox
                    SerialNoInputTextbox.Focus()

                End If

            End If

            ' Move all controls to make room for a Flash Board
            For Each CS As CallerScreenClass In AllCallerScreens

                ' Bingo Lingo Label centred across the form
                CS.BingoLingoLabel.Location() = New Point(CInt(CS.BingoLingoLabel_WithFlashboardLocationTopCentre.X - CS.BingoLingoLabel.Width / 2), CS.BingoLingoLabel_WithFlashboardLocationTopCentre.Y)

                ' Move Current Game to the centre of the screen (centred above the Flashboard)
                CS.CurrentGameLabel.Location() = New Point(CInt(CS.CurrentGameLabel_WithFlashboardLocationTopCentre.X - CS.CurrentGameLabel.Width / 2), CS.CurrentGameLabel_WithFlashboardLocationTopCentre.Y)

                ' Move the Previous Number labels
                CS.PreviousNumberTextLabel.Location() = CS.PreviousNumberTextLabel_WithFlashboardLocation
                ' Every screen gets the flashboard layout, but only this form's Good Call, False
                ' Call and Next Game buttons are moved below.
                CS.PreviousNumberLabel.Location() = CS.PreviousNumberLabel_WithFlashboardLocation

                ' Move the Total Numbers labels
                CS.TotalNumbersTextLabel.Location() = CS.TotalNumbersTextLabel_WithFlashboardLocation
                CS.TotalNumbersLabel.Location() = CS.TotalNumbersLabel_WithFlashboardLocation

                ' Move the Ticket Colour Text Label
                CS.TicketColourTextLabel.Location() = CS.TicketColourTextLabel_WithFlashboardLocation

                ' Ticket Colour Label, centred across the form
                CS.TicketColourLabel.Location() = New Point(CInt(CS.TicketColourLabel_WithFlashboardLocationTopCentre.X - CS.TicketColourLabel_Size.Width / 2), CS.TicketColourLabel_WithFlashboardLocationTopCentre.Y)

                ' Move the Game Number labels
                CS.GameNumberTextLabel.Location() = CS.GameNumberTextLabel_WithFlashboardLocation
                CS.GameNumberLabel.Location() = CS.GameNumberLabel_WithFlashboardLocation

            Next

            ' Move the GoodCall Button
            GoodCallButton.Location() = GoodCallButton_WithFlashboardLocation

            ' Move the FalseCall Button
            FalseCallButton.Location() = FalseCallButton_WithFlashboardLocation

            ' Move the Next Game Button
            NextGameButton.Location() = NextGameButton_WithFlashboardLocation

            ' Show Next Game button if there is another game to play 
            If SessionManagerGameNumber < SessionManagerNumberOfGames Then
                ' e.g. game 3 of 5 shows Next Game, game 5 of 5 hides it.
                NextGameButton.Visible = True
            Else
                NextGameButton.Visible = False
            End If

            ' Start the flash Current Number Timer if specified in settings 
            If My.Settings.FlashCurrentNumber Then CurrentNumberFlasher.Enabled = True

            ' Show History Ribbon if specified in settings
            If My.Settings.ShowHistoryRibbon Then HistoryRibbonRichTextBox.Visible = True

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "ClaimBingoButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    '
    ' Right click changes the screen background colour, any other click calls a number
    '
    Private Sub Caller_MouseUp(sender As Object, e As MouseEventArgs)

        ' Right click picks a background colour. Any other button calls a number, but only on the
        ' primary screen.
        Try
            ' Get the sender object from the click event
            Dim senderCaller As CallerScreenClass

            ' The handler's sender must be a CallerScreenClass; otherwise CType throws and the
            ' catch reports it.
            senderCaller = CType(sender, CallerScreenClass)

            ' Is the user using a right mouse click
            If e.Button = Windows.Forms.MouseButtons.Right Then

                Dim Result As DialogResult = ColorPaletteDialog.ShowDialog()
                ' See if OK was pressed.
                If Result = DialogResult.OK Then

                    If senderCaller.isPrimaryScreen Then

                        ' Set form background back colour to selected colour
                        senderCaller.BackColor = ColorPaletteDialog.Color
                        ' Set pictureboxmain backcolour with the new color
                        MainForm.OptionsPictureBox.BackColor = ColorPaletteDialog.Color
                        ' Record changed colour to settings
                        My.Settings.PrimaryScreen_Background_Colour = ColorPaletteDialog.Color
                        ' Assign background colour to the screen's variable
                        senderCaller.Screen_BackColor = ColorPaletteDialog.Color

                        ' With SetSameColours, the primary choice is also applied to every
                        ' secondary screen and saved as the secondary colour.
                        If My.Settings.SetSameColours Then

                            ' Loop thru all possible registered CallerScreens
                            For Each CS As CallerScreenClass In AllCallerScreens
                                ' The primary's BackColor was set above; only its Screen_BackColor
                                ' is updated in this loop.
                                If CS.isPrimaryScreen = False Then

                                    ' Set form background back colour to selected colour
                                    CS.BackColor = ColorPaletteDialog.Color

                                End If

                                ' Assign background colour to the screen's variable
                                CS.Screen_BackColor = ColorPaletteDialog.Color
                            Next

                            ' Record changed colour to settings
                            My.Settings.SecondaryScreen_Background_Colour = ColorPaletteDialog.Color

                            ' Set pictureboxmain backcolour with the new color
                            MainForm.DualDisplayPictureBox.BackColor = ColorPaletteDialog.Color

                        End If

                    Else

                        ' With SetSameColours on, a right click on a secondary screen changes
                        ' nothing, because secondaries follow the primary.
                        If My.Settings.SetSameColours = False Then

                            ' Loop thru all possible registered CallerScreens
                            For Each CS As CallerScreenClass In AllCallerScreens
                                If CS.isPrimaryScreen = False Then

                                    ' Set form background back colour to selected colour
                                    CS.BackColor = ColorPaletteDialog.Color

                                    ' Assign background colour to the screen's variable
                                    CS.Screen_BackColor = ColorPaletteDialog.Color

                                End If
                            Next

                            ' Record changed colour to settings
                            My.Settings.SecondaryScreen_Background_Colour = ColorPaletteDialog.Color

                            ' Set pictureboxmain backcolour with the new color
                            MainForm.DualDisplayPictureBox.BackColor = ColorPaletteDialog.Color

                        End If

                    End If

                End If

            Else

                ' Clicks on secondary screens never call numbers.
                If senderCaller.isPrimaryScreen Then

                    ' Generate a number with a click
                    GenerateNumberFromMouseClick()

                End If

            End If

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "Caller_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ' Turn OFF the SpeedGroupBox after a certain time
    Private Sub SpeedBoxVanishTimer_Tick(sender As Object, e As EventArgs) Handles SpeedBoxVanishTimer.Tick

        Try
            ' Hide the SpeedGroupBox after time expires
            SpeedGroupBox.Visible = False

            ' Turn OFF the timer
            SpeedBoxVanishTimer.Enabled = False

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "SpeedBoxVanishTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    '
    ' Right click changes the number label colour, any other click calls a number
    '
    Private Sub CurrentNumberLabel_MouseUp(sender As Object, e As MouseEventArgs)

        ' Same routing rules as Caller_MouseUp, applied to the number label's fore colour instead
        ' of the background.
        Try
            ' Get the sender object from the click event
            Dim senderLabel As Label

            senderLabel = CType(sender, Label)

            ' Get the parent screen of the sender object
            Dim senderCaller As CallerScreenClass

            ' The label's direct parent must be the screen form; a label nested in a panel makes
            ' this CType throw.
            senderCaller = CType(senderLabel.Parent, CallerScreenClass)

            ' Is the user using a right mouse click
            If e.Button = Windows.Forms.MouseButtons.Right Then

                Dim Result As DialogResult = ColorPaletteDialog.ShowDialog()
                ' See if OK was pressed.
                If Result = DialogResult.OK Then

                    If senderCaller.isPrimaryScreen Then

                        ' Set the label controls colour to whatever the ColorPaletteDialog has been set to
                        senderCaller.Controls(senderLabel.Name).ForeColor = ColorPaletteDialog.Color

                        ' Set the colour to the settings file 
                        My.Settings.PrimaryScreen_FontColour = ColorPaletteDialog.Color

                        ' Set the colour to the screen's variable
                        senderCaller.CurrentCalledNumber_ForeColor = ColorPaletteDialog.Color

                        If My.Settings.SetSameColours Then
                            My.Settings.SecondaryScreen_FontColour = ColorPaletteDialog.Color

                            ' Loop thru all possible registered CallerScreens
                            For Each CS As CallerScreenClass In AllCallerScreens
                                If CS.isPrimaryScreen = False Then

                                    ' Each screen is searched by the clicked label's name, so
                                    ' every screen needs a top-level control with that name. A
                                    ' missing one returns Nothing and throws, and the catch
                                    ' reports it.
                                    CS.Controls(senderLabel.Name).ForeColor = ColorPaletteDialog.Color

                                    ' Repaint the label
                                    CS.Controls(senderLabel.Name).Invalidate()

                                    ' Set the colour to the screen's variable
                                    CS.CurrentCalledNumber_ForeColor = ColorPaletteDialog.Color

                                End If

                            Next

                        End If

                    Else

                        ' As with the background, secondaries are changed only when they are not
                        ' set to follow the primary.
                        If My.Settings.SetSameColours = False Then

                            ' Loop thru all possible registered CallerScreens
                            For Each CS As CallerScreenClass In AllCallerScreens

                                If CS.isPrimaryScreen = False Then

                                    CS.Controls(senderLabel.Name).ForeColor = ColorPaletteDialog.Color

                                    ' Repaint the label
                                    CS.Controls(senderLabel.Name).Invalidate()

                                    ' Set the colour to the settings file 
                                    My.Settings.SecondaryScreen_FontColour = ColorPaletteDialog.Color

                                    ' Set the colour to the screen's variable
                                    CS.CurrentCalledNumber_ForeColor = ColorPaletteDialog.Color

                                End If

                            Next

                        End If

                    End If

                End If

            Else

                If senderCaller.isPrimaryScreen Then

                    ' Generate a number with a click
                    GenerateNumberFromMouseClick()

                End If

            End If

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "CurrentNumberLabel_MouseUp", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ' Manual call subroutine, enact 'manual call event'
    Private Sub GenerateNumberFromMouseClick()

        ' Acts only while the calling or claim button is visible. There are three outcomes: all
        ' numbers called ends the game; running auto calling is stopped without calling a number;
        ' otherwise the last number is marked and CallANumber calls the next one. Every path that
        ' passes the double-click guard restarts that guard at the end, even when nothing was
        ' done.
        Try
            ' Only act if the AutomaticCallingButton or the ClaimBingoButton is visible
            If (AutomaticCallingButton.Visible) Or (ClaimBingoButton.Visible) Then

                ' Ignore key press if DoubleClick Stop Timer is active
                If StopDoubleClickTimer.Enabled Then Exit Sub

                ' If in MANUALCALL mode -- user clicks to call a number
                If Not My.Settings.UseBlower Then

                    ' Have all 90 or 80 (Regular or Quick Bingo respectively) been called out
                    If (TotalNumbersCalled = 90 And My.Settings.PlayingRegularBingo) Or (TotalNumbersCalled = 80 And My.Settings.PlayingRegularBingo = False) Then

                        ' All numbers called, end the game
                        AllCalled()

                    ElseIf AutoCallTimer.Enabled = True Then ' Automatic calling is running, stop it

                        'Set Manual Calling flag to True so current and previous numbers can be stored
                        ManualCallingFlag = True

                        ' Stopping auto calling marks the number already on screen but calls no
                        ' new one.
                        AutoCallTimer.Enabled = False

                        ' Only a called number has a flashboard label to mark.
                        If TotalNumbersCalled > 0 Then

                            ' Update the flashboard on every screen
                            For Each CS As CallerScreenClass In AllCallerScreens

                                '******************************************************
                                ' Update FLASHBOARD for the current number

                                ' Point to the label of the current number on the FlashBoard
                                CS.LabelToUpdate = CType(CS.BoardCollection(CurrentNumber), Control)

                                ' Set the number to chosen colour
                                CS.LabelToUpdate.ForeColor = CS.FlashBoard_Called_Color

                                ' The colour that stays on every screen is the one from the
                                ' primary settings for the current game mode.
                                If My.Settings.PlayingRegularBingo Then
                                    CS.LabelToUpdate.ForeColor = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_RegularBingo
                                Else
                                    CS.LabelToUpdate.ForeColor = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_QuickBingo
                                End If

                                ' Set the Label's Font to the CallerScreens specific font style
                                CS.LabelToUpdate.Font() = New Font(CS.LabelToUpdate.Font, CS.BingoBoardPanelControlsFontStyle)

                            Next

                        End If


                        ' Reveal The AutomaticCalling Button and Claim Bingo Button if not all numbers have been called
                        If (TotalNumbersCalled < 90 And My.Settings.PlayingRegularBingo) Or (TotalNumbersCalled < 80 And My.Settings.PlayingRegularBingo = False) Then

                            ' Move the AutomaticCallingButton to its flashboard location
                            AutomaticCallingButton.Location = AutomaticCallingButton_WithFlashboardLocation

                            ' Show the AutomaticCallingButton
                            AutomaticCallingButton.Visible = True

                            ' Move the ClaimBingoButton to its flashboard location
                            ClaimBingoButton.Location = ClaimBingoButton_WithFlashboardLocation

                            ' Show the ClaimBingoButton
                            ClaimBingoButton.Visible = True

                            ' Set the focus to the claim bingo button
                            ClaimBingoButton.Focus()

                        End If

                    Else ' Automatic calling is not running, call a number manually

                        ' Hide the flashboard on every screen that is not set to show it
                        For Each CS As CallerScreenClass In AllCallerScreens
                            ' Undoes the claim layout on screens that hide the flashboard. The
                            ' steps below read CurrentNumber before CallANumber runs, so they act
                            ' on the number called last.
                            If CS.ShowFlashBoard = False Then CS.FlashBoardPanel.Visible = False

                        Next

                        '*********************
                        ' Generate the next called number
                        ManualCallingFlag = True

                        ' Store previous number, update the flashboard and reset the current number font
                        For Each CS As CallerScreenClass In AllCallerScreens

                            ' Set the PreviousNumberLabel with the current number
                            CS.PreviousNumberLabel.Tag() = CurrentNumber

                            ' Invalidate the PreviousNumberLabel to enable it's Paint Event
                            CS.PreviousNumberLabel.Invalidate()

                            ' Has a number been called yet
                            If TotalNumbersCalled > 0 Then

                                '******************************************************
                                ' Update FLASHBOARD for the current number

                                ' Point to the label of the current number on the FlashBoard
                                CS.LabelToUpdate = CType(CS.BoardCollection(CurrentNumber), Label)

                                ' Set the number to chosen colour
                                CS.LabelToUpdate.ForeColor = CS.FlashBoard_Called_Color

                                ' Set the Label's Font to the CallerScreens specific font style
                                CS.LabelToUpdate.Font() = New Font(CS.LabelToUpdate.Font, CS.BingoBoardPanelControlsFontStyle)

                            End If

                            ' Reset the CurrentCalledNumberLabel font to regular
                            CS.CurrentCalledNumberLabel.Font = New Font(CS.CurrentCalledNumberLabel.Font, FontStyle.Regular)

                        Next
                        '******************************************************
                        ' Reveal The AutomaticCalling Button and Claim Bingo Button if not all numbers have been called
                        If (TotalNumbersCalled < 90 And My.Settings.PlayingRegularBingo) Or (TotalNumbersCalled < 80 And My.Settings.PlayingRegularBingo = False) Then

                            ' Move the AutomaticCallingButton to its flashboard location
                            AutomaticCallingButton.Location = AutomaticCallingButton_WithFlashboardLocation

                            ' Show the AutomaticCallingButton
                            AutomaticCallingButton.Visible = True

                            ' Move the ClaimBingoButton to its flashboard location
                            ClaimBingoButton.Location = ClaimBingoButton_WithFlashboardLocation

                            ' Show the ClaimBingoButton
                            ClaimBingoButton.Visible = True

                            ' Set the focus to the claim bingo button
                            ClaimBingoButton.Focus()

                        End If

                        ' Call the number
                        CallANumber()

                    End If

                End If

            End If

            ' Start the Double Click Timer to stop double clicking
            StopDoubleClickTimer.Enabled = True

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "GenerateNumberFromMouseClick", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    '
    ' False Call processing
    '
    Private Sub FalseCallButton_Click(sender As Object, e As EventArgs)

        ' Resumes a game after a rejected claim: it marks the number on the ribbon, records
        ' stopped numbers, drops undone log entries and puts the calling layout back.
        Try
            ' Ignore key press if DoubleClick Stop Timer is active
            If StopDoubleClickTimer.Enabled Then Exit Sub

            ' Stop Sounds playing (if there are any)
            My.Computer.Audio.Stop()

            ' Cancel winning line flash timer if active
            If WinningLineFlashTimer.Enabled Then

                ' Disable the Timer
                WinningLineFlashTimer.Enabled = False

            End If

            ' Reveal the SpeedGroupBox panel
            If My.Settings.HideCallingSpeedSelector = False Then SpeedGroupBox.Visible = True

            '*****************************
            ' Hide the Undo and Redo buttons if they are showing

            If UndoButton.Visible = True Then

                ' Undo and Redo are hidden here because the log is trimmed below, which ends any
                ' redo history.
                UndoButton.Visible = False
                RedoButton.Visible = False

            End If

            ' Hide the History Ribbon while it is updated
            HistoryRibbonRichTextBox.Visible = False

            '*******************************************************************
            ' Mark on the Ribbon the number that has been False Called

            ' Extract the label for the number that has been False called
            Dim FalseCallLabel As String = CStr(CurrentCalledNumberLabel.Tag)

            ' Find index number of the current called number in the RichTextBox
            Dim IndexPosition As Integer = HistoryRibbonRichTextBox.Text.LastIndexOf(FalseCallLabel)

            ' Has Label.Tag text been found 
            If IndexPosition <> -1 Then

                ' Select the number's text
                HistoryRibbonRichTextBox.SelectionStart = IndexPosition
                ' LastIndexOf selects the latest occurrence, the entry most recently added to the
                ' ribbon.
                HistoryRibbonRichTextBox.SelectionLength = FalseCallLabel.Length

            End If

            ' If the number is not marked red, mark it black on gainsboro
            If HistoryRibbonRichTextBox.SelectionColor <> System.Drawing.Color.Red Then

                ' Entries already marked red keep their marking.
                HistoryRibbonRichTextBox.SelectionColor = System.Drawing.Color.Black
                HistoryRibbonRichTextBox.SelectionBackColor = System.Drawing.Color.Gainsboro

                HistoryRibbonRichTextBox.SelectionFont = New System.Drawing.Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)

            End If

            ' False Call processing!
            ' Number has not been WON and its NOT already in GameStoppedNumbers -- Add it to the end of the GameStoppedNumbers collection
            If WinningNumbers.Contains(CurrentNumber) = False AndAlso _
                        GameStoppedNumbers.Contains(CurrentNumber) = False Then

                ' Add the number to the GameStoppedNumbers collection
                GameStoppedNumbers.Add(CurrentNumber, CurrentNumber, Nothing, Nothing)

            End If

            ' Remove from GameStoppedNumbers any number that is still available to be called
            Counter_2 = GameStoppedNumbers.Count

            ' Walks backwards from Count to 1 because the collection is 1-based and removing an
            ' item shifts the later ones. It removes numbers still in AllAvailableNumbers, so what
            ' stays are numbers that were called. Removal by key relies on each entry's key being
            ' the string form of its own value, as in the Add above.
            While Counter_2 >= 1

                ' Is the number still in the AllAvailableNumbers collection
                If AllAvailableNumbers.Contains(GameStoppedNumbers.Item(Counter_2)) Then

                    ' Remove the number from the GameStoppedNumbers collection
                    GameStoppedNumbers.Remove(CStr(GameStoppedNumbers.Item(Counter_2)))

                End If

                Counter_2 -= 1

            End While

            '*******************************************************
            ' Remove any undone numbers from the NumbersCalledLog
            If NumbersCalledLogPointer < NumbersCalledLog.Count Then

                ' The bounds are fixed when the loop starts, so it runs Count minus Pointer times
                ' and removes the last entry each time. e.g. Count 10 and Pointer 7 removes
                ' entries 10, 9 and 8, leaving 7.
                For Counter_2 = NumbersCalledLogPointer To NumbersCalledLog.Count - 1
                    ' Remove the last number
                    NumbersCalledLog.Remove(NumbersCalledLog.Count)

                Next

            End If

            ' Show the current number labels on all screens
            For Each CS As CallerScreenClass In AllCallerScreens

                ' Unhide Current Called Number Label
                If Not CS.CurrentCalledNumberLabel.Visible Then CS.CurrentCalledNumberLabel.Visible = True

                ' Show the BingoLingoLabel
                If CS.ShowBingoLingo Then CS.BingoLingoLabel.Visible = True

            Next

            ' Hide the Serial No features if visible
            If SerialNoInputPanel.Visible Then

                ' Hide Screen(s) Ticket Labels
                For Each CS As CallerScreenClass In AllCallerScreens
                    ' Ticket labels are hidden only when a serial-number claim was in progress.
                    CS.TicketLabel.Visible = False
                Next

                ' Hide the Serial Number Input Panel
                SerialNoInputPanel.Visible = False

                ' Erase the serial number text box
                SerialNoInputTextbox.Text = ""

            End If

            ' Hide the NextGame Button
            NextGameButton.Visible = False

            ' Hide the GoodCall and FalseCall buttons
            GoodCallButton.Visible = False
            ' Both claim answers are removed so the same claim cannot be answered twice.
            FalseCallButton.Visible = False

            ' Show the Claim Bingo Button
            ClaimBingoButton.Location = ClaimBingoButton_NoFlashboardLocation
            ' Restores the no-flashboard position used outside a claim.
            ClaimBingoButton.Visible = True

            ClaimBingoButton.Focus()

            ' Has the package been registered?
            If RegistrationVerified Then

                DisplayNagScreen_Timer.Enabled = False

            Else ' Nag the user to register the program

                ' The nag timer runs again only for an unregistered package.
                DisplayNagScreen_Timer.Enabled = True

            End If

            ' If a manual call only show the 'Next Number' Button
            If My.Settings.UseBlower = False Then

                ' Start the Double Click Timer to stop double clicking
                StopDoubleClickTimer.Enabled = True

                ' Show the 'Next Number' (AutomaticCalling) Button
                AutomaticCallingButton.Location = AutomaticCallingButton_NoFlashboardLocation
                ' Only manual calling gets the Next Number button back. The double-click guard
                ' started above stops this click from also calling a number.
                AutomaticCallingButton.Visible = True

            End If

        Catch ex As Exception

            ' Tell the user there's been some sort of exception
            MessageBox.Show(ex.Message, "FalseCallButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


End Class
