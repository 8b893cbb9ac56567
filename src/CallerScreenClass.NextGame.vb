' Moves the caller screens from a finished game to the next game listed in the session manager.
' The Next Game click asks for confirmation when a game looks unfinished and logs the result. It
' then walks every caller screen. The primary screen reads the next game's row of session-manager
' controls into shared settings and fields, rebuilds the cached session string and detaches
' visibility handlers, and every screen has its labels and fonts blanked. Only after that loop
' does it call ResetVariablesForNewGame, whose number pool depends on the PlayingRegularBingo
' setting just chosen, and then StartNewGame.
Partial Public Class CallerScreenClass

    Inherits Form

#Region "Reset Variables For New Game"
    ''' <summary>
    ''' Clears the per-game counters and call records and rebuilds AllAvailableNumbers, the pool of
    ''' numbers still to be drawn. It reads My.Settings.PlayingRegularBingo and
    ''' My.Settings.GameType, so those must already hold the new game's values when it is called.
    ''' </summary>
    Public Sub ResetVariablesForNewGame()
        Try

            TotalNumbersCalled = 0
            CurrentNumber = 0
            ManualCallingFlag = False
            NumbersCalledLogPointer = 0
            TimeLoop = 0
            ProgressiveJackpotGameBeingPlayed = False

            NumbersBeenCalled.Clear()
            NumbersCalledLog.Clear()
            GameStoppedNumbers.Clear()
            WinningNumbers.Clear()
            SecondaryDiplaysLoaded_List.Clear()
            AllAvailableNumbers.Clear()

            ' Regular bingo draws from 1 to 90. Otherwise the pool starts at 1 to 80 and is then
            ' narrowed by game type. Each item is added with its own value as its key, so at first
            ' the index, value and key of every item all match.
            If My.Settings.PlayingRegularBingo Then
                For i As Integer = 1 To 90
                    AllAvailableNumbers.Add(i, CStr(i), Nothing, Nothing)
                Next
            Else
                For i As Integer = 1 To 80
                    AllAvailableNumbers.Add(i, CStr(i), Nothing, Nothing)
                Next
                ' Each removal loop runs from the high index down, so items below the current
                ' index have not shifted and the value read at index Num1 still equals Num1.
                ' Remove is given that Integer, which a Collection treats as a position, so it
                ' deletes exactly position Num1. Where two ranges go, the upper one goes first for
                ' the same reason: removing 20 to 1 first would shift 61 to 80 down to 41 to 60,
                ' and the later loop would run past the end.
                Dim Number As Integer
                ' Game type 10 removes positions 60 down to 21, leaving 1 to 20 and 61 to 80,
                ' which is 40 numbers.
                If My.Settings.GameType = 10 Then
                    For Num1 As Integer = 60 To 21 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                ElseIf My.Settings.GameType = 11 Then
                    ' Game type 11: after both loops only 21 to 60 remain.
                    For Num1 As Integer = 80 To 61 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                    For Num1 As Integer = 20 To 1 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                ElseIf My.Settings.GameType = 14 Then
                    ' Game type 14 leaves only 1 to 20.
                    For Num1 As Integer = 80 To 21 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                ElseIf My.Settings.GameType = 21 Then
                    ' Game type 21 leaves only 21 to 40 after both loops.
                    For Num1 As Integer = 80 To 41 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                    For Num1 As Integer = 20 To 1 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                ElseIf My.Settings.GameType = 22 Then
                    ' Game type 22 leaves only 41 to 60 after both loops.
                    For Num1 As Integer = 80 To 61 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                    For Num1 As Integer = 40 To 1 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                ElseIf My.Settings.GameType = 23 Then
                    ' Game type 23 leaves only 61 to 80. Any game type not listed here keeps all
                    ' 80 numbers.
                    For Num1 As Integer = 60 To 1 Step -1
                        Number = AllAvailableNumbers(Num1)
                        AllAvailableNumbers.Remove(Number)
                    Next
                End If
            End If
        Catch ex As Exception
            ' An exception here is shown and swallowed, so the caller goes on to StartNewGame with
            ' whatever part of the pool was built.
            MessageBox.Show(ex.Message, "ResetVariablesForNewGame", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Click NextButton"
    ''' <summary>
    ''' Confirms and logs the end of the current game, loads the next session-manager game into
    ''' settings and fields, blanks every caller screen, and then resets and starts the new game.
    ''' </summary>
    Private Sub NextGameButton_Click(sender As Object, e As EventArgs)
        Try

            ' Audio is stopped first, so any playing call is cut off even if the user then cancels
            ' at the confirmation prompt.
            My.Computer.Audio.Stop()

            ' The test uses the ticket type setting for the mode being played. With a ticket type
            ' other than 4, a visible Good Call or False Call button counts as an open claim, and
            ' the user must confirm leaving the game.
            If (My.Settings.TicketType_RegularBingo <> 4 And My.Settings.PlayingRegularBingo = True) Or (My.Settings.TicketType_QuickBingo <> 4 And My.Settings.PlayingRegularBingo = False) Then
                If GoodCallButton.Visible = True Or FalseCallButton.Visible = True Then
                    If MessageBox.Show(StringsModule.strGameNotFinished2, StringsModule.strGameNotFinishedCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                ' With ticket type 4, the game counts as unfinished if a claim can still be made,
                ' automatic calling is offered, or a Good Call is pending on any pattern other
                ' than full house. Choosing No, the default button, exits with nothing changed.
                If (GoodCallButton.Visible = True And CurrentGameLabel.Tag.ToString <> GameModesModule.strFullHouse) Or ClaimBingoButton.Visible = True Or AutomaticCallingButton.Visible = True Then
                    If MessageBox.Show(StringsModule.strGameNotFinished2, StringsModule.strGameNotFinishedCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ' Logs the finished game. The last argument is True only for a full-house snowball
                ' game won within the snowball number for the mode. For example, with
                ' RegularSnowballNumber 50, a full house on call 48 logs True and one on call 52
                ' logs False. Quick bingo also checks the free-square full house name held in
                ' settings.
                If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) <= My.Settings.RegularSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, True)
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) > My.Settings.RegularSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, False)
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) <= My.Settings.QuickSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, True)
                ElseIf CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) > My.Settings.QuickSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, False)
                ElseIf CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) <= My.Settings.QuickSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, True)
                ElseIf CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And CDec(TotalNumbersCalled) > My.Settings.QuickSnowballNumber Then
                    WriteLog("NextGameButton", "Other", True, True, False)
                Else
                    ' Every other game, including any game that is not a snowball game, logs with
                    ' the second and third flags False.
                    WriteLog("NextGameButton", "Other", True, False, False)
                End If
            End If

            ' Fewer than 11 controls in the main form's button panel is taken to mean the session
            ' manager is still being edited. The click is refused, though in the ticket-type-4
            ' path the game has already been logged.
            If MainForm.ButtonsTableLayoutPanel.Controls.Count < 11 Then
                MessageBox.Show(StringsModule.strSessionManagerFinishEditingText, StringsModule.strSessionManagerFinishEditingCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Every caller screen loses its flash board and ticket display. Only the primary
            ' screen runs the block that loads the next game and rebuilds session state, and the
            ' buttons that block hides belong to this form.
            For Each SingleCallerScreen As CallerScreenClass In AllCallerScreens
                SingleCallerScreen.FlashBoardPanel.Visible = False
                SingleCallerScreen.TicketLabel.Visible = False

                If SingleCallerScreen.isPrimaryScreen Then
                    ClaimBingoButton.Visible = False
                    GoodCallButton.Visible = False
                    FalseCallButton.Visible = False
                    AutomaticCallingButton.Visible = False
                    UndoButton.Visible = False
                    RedoButton.Visible = False
                    HistoryRibbonRichTextBox.Visible = False
                    SerialNoInputTextbox.Text = ""
                    SerialNoInputPanel.Visible = False
                    HistoryRibbonRichTextBox.Clear()
                    SpeedGroupBox.Visible = False
                    ExitButton.Visible = False
                    FawnResultsPanel.Visible = False
                    NextGameButton.Visible = False

                    AutomaticCallingButton.Font = defaultButtonFont1
                    CallerHelpCheckBox.Font = defaultButtonFont1
                    ClaimBingoButton.Font = defaultButtonFont1
                    ExitButton.Font = defaultButtonFont1
                    FalseCallButton.Font = defaultButtonFont1
                    GoodCallButton.Font = defaultButtonFont1
                    HistoryRibbonRichTextBox.Font = defaultFont2
                    NextGameButton.Font = defaultButtonFont1
                    RedoButton.Font = defaultButtonFont3
                    UndoButton.Font = defaultButtonFont3
                    SerialInputPanelLabel.Font = defaultFont2
                    SerialNoInputTextbox.Font = defaultFont2
                    CheckSNButton.Font = defaultButtonFont4
                    SpeedGroupBox.Font = defaultButtonFont1
                    SpeedMinusButton.Font = defaultButtonFont2
                    SpeedTextLabel.Font = defaultButtonFont2
                    SpeedPlusButton.Font = defaultButtonFont2
                    CountdownTimerLabel.Font = defaultButtonFont2

                    ' These counters are zeroed again by ResetVariablesForNewGame after the loop.
                    TotalNumbersCalled = 0
                    CurrentNumber = 0
                    AutoCallTimer.Enabled = False
                    ManualCallingFlag = False
                    NumbersCalledLogPointer = 0
                    TimeLoop = 0

                    '************************************************************************************************
                    'section to cope with next game clicked  
                    'set up variables for new game, including patterns to play, colour, snowball game and lowest /highest SN
                    '************************************************************************************************
                    SessionManagerGameNumber += 1
                    ' SessionManagerGameNumber has just been advanced, so from here on it names
                    ' the row of the game about to start. Its text form is cached and the game
                    ' part restarts at 1.
                    CacheGameNumberString = CStr(SessionManagerGameNumber)
                    CacheGamePart = 1

                    AutoCallTimer.Enabled = False
                    SpeedBoxVanishTimer.Enabled = False
                    GridFlashTimer.Enabled = False
                    WinningLineFlashTimer.Enabled = False
                    StopDoubleClickTimer.Enabled = False
                    CountDownTimer.Enabled = False
                    CurrentNumberFlasher.Enabled = False

                    ' The nag-screen timer runs only when registration is not verified.
                    If RegistrationVerified = True Then
                        DisplayNagScreen_Timer.Enabled = False
                    Else
                        DisplayNagScreen_Timer.Enabled = True
                    End If

                    GameLabelInfoChangeTimer.Enabled = False

                    ' Each game occupies 13 consecutive entries in
                    ' SessionManagerControlsCollection, so field k of game n is at (n - 1) * 13 +
                    ' k. For game 3 the name is at 28, the patterns at 29, the colour at 30, the
                    ' snowball flag at 31, the snowball number at 32, the serial ranges at 33 to
                    ' 36 and the prize money at 37.
                    Dim RegularGameNameControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 2)
                    ' Only the Regular and Backwards names select 90-number play and the regular
                    ' voice folder; every other name selects quick play. This must be set before
                    ' the snowball number is stored and before ResetVariablesForNewGame builds the
                    ' pool.
                    If RegularGameNameControl.Text = GameModesModule.strRegular Or RegularGameNameControl.Text = GameModesModule.strBackwards Then
                        My.Settings.PlayingRegularBingo = True
                        PathToVoicesChosen = PathToRegularVoices
                    Else
                        My.Settings.PlayingRegularBingo = False
                        PathToVoicesChosen = PathToQuickVoices
                    End If

                    SetGameTypeAndFirstPatternToPlay(DirectCast(SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 3), Control).Text)
                    ColourBeingPlayed = DirectCast(SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 4), Control).Text
                    Dim SnowballControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 5)
                    ' The snowball number is stored in the regular or the quick setting, according
                    ' to the mode just chosen. CDec throws on non-numeric text, which ends the
                    ' click in the outer Catch with the game number already advanced.
                    If SnowballControl.Text = StringsModule.strYes Then
                        My.Settings.SnowballGame = True
                        Dim SnowballNumberControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 6)
                        If My.Settings.PlayingRegularBingo Then
                            My.Settings.RegularSnowballNumber = CDec(SnowballNumberControl.Text)
                        Else
                            My.Settings.QuickSnowballNumber = CDec(SnowballNumberControl.Text)
                        End If
                    Else
                        My.Settings.SnowballGame = False
                    End If

                    Dim LowestSNInPlayControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 7)
                    Dim HighestSNInPlayControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 8)

                    ' An empty serial-number box becomes 0, and non-numeric text makes CInt throw.
                    ' The same rule applies to the second serial range below.
                    If LowestSNInPlayControl.Text = "" Then
                        LowestSerialNumberInPlay = 0
                    Else
                        LowestSerialNumberInPlay = CInt(LowestSNInPlayControl.Text)
                    End If

                    If HighestSNInPlayControl.Text = "" Then
                        HighestSerialNumberInPlay = 0
                    Else
                        HighestSerialNumberInPlay = CInt(HighestSNInPlayControl.Text)
                    End If

                    Dim LowestSNInPlayControl2 As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 9)
                    Dim HighestSNInPlayControl2 As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 10)

                    If LowestSNInPlayControl2.Text = "" Then
                        LowestSerialNumber2InPlay = 0
                    Else
                        LowestSerialNumber2InPlay = CInt(LowestSNInPlayControl2.Text)
                    End If

                    If HighestSNInPlayControl2.Text = "" Then
                        HighestSerialNumber2InPlay = 0
                    Else
                        HighestSerialNumber2InPlay = CInt(HighestSNInPlayControl2.Text)
                    End If

                    Dim PrizeMoneyControl As Control = SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 11)
                    ' The pattern count is taken from the same patterns cell passed to
                    ' SetGameTypeAndFirstPatternToPlay. Prize strings are parsed only when prize
                    ' money is enabled.
                    intNumberOfPatternsSelected = CountPatternsInSelectedGame(DirectCast(SessionManagerControlsCollection((SessionManagerGameNumber - 1) * 13 + 3), Control).Text)
                    If My.Settings.PrizeMoney_Enabled Then
                        GetPrizeMoneyStrings(PrizeMoneyControl.Text, intNumberOfPatternsSelected, SnowballControl.Text)
                    End If

                    ' Hides the controls in columns 11 and 12 of the row for the game now being
                    ' played. Rows are zero-based, hence SessionManagerGameNumber - 1.
                    MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(11, SessionManagerGameNumber - 1).Visible = False
                    MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(12, SessionManagerGameNumber - 1).Visible = False

                    ' Builds a pipe-delimited cache of the whole session table: the row count,
                    ' then the text of columns 1 to 10 of each row in row order. Columns 0, 11 and
                    ' 12 are left out, which is why three of each row's 13 cells are subtracted.
                    CacheSessionManagerString = "|"
                    Dim SessionManagerCollection As New Collection
                    Dim CurrentRowsParsed As Integer = 0
                    Dim CurrentColumnsParsed As Integer = 1

                    Dim RowCount As Integer = CInt(MainForm.SessionManagerTableLayoutPanel.Controls.Count / 13)
                    Dim TotalCellsToParse As Integer = (RowCount * 13) - (RowCount * 3)
                    CacheSessionManagerString = CacheSessionManagerString & RowCount & "|"

                    ' Columns cycle from 1 to 10, and the row advances after every tenth cell.
                    ' With 2 rows the string is |2| followed by 20 cell texts, each ending in |.
                    For CurrentCellNumberBeingParsed As Integer = 1 To TotalCellsToParse
                        Dim tempControl As Control = MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(CurrentColumnsParsed, CurrentRowsParsed)
                        SessionManagerCollection.Add(tempControl.Text)
                        If CurrentCellNumberBeingParsed Mod 10 = 0 Then
                            CurrentRowsParsed += 1
                        End If
                        CurrentColumnsParsed += 1

                        If CurrentColumnsParsed > 10 Then
                            CurrentColumnsParsed = 1
                        End If
                    Next

                    For CacheLineNumber As Integer = 1 To SessionManagerCollection.Count
                        CacheSessionManagerString = CacheSessionManagerString & SessionManagerCollection(CacheLineNumber).ToString & "|"
                    Next

                    ' Only controls whose runtime type name is exactly Button are detached; a
                    ' subclass of Button has a different type name and keeps its handler. These
                    ' controls were already hidden above, before their handlers came off.
                    For Each SingleControl As Control In Me.Controls
                        If SingleControl.GetType().Name = "Button" Then
                            RemoveHandler SingleControl.VisibleChanged, AddressOf Controls_VisibilityChanged
                        End If
                    Next
                    RemoveHandler SerialNoInputPanel.VisibleChanged, AddressOf Controls_VisibilityChanged
                    RemoveHandler SpeedGroupBox.VisibleChanged, AddressOf Controls_VisibilityChanged

                End If

                ' Runs for every screen, primary or not, with False passed to AddOrRemoveHandlers.
                AddOrRemoveHandlers(False, SingleCallerScreen)


                '************************************************************************************************
                'section to cope with next game clicked, all caller screens
                'blank all controls
                '************************************************************************************************
                SingleCallerScreen.CurrentCalledNumberLabel.Visible = False
                SingleCallerScreen.CurrentCalledNumberLabel.Font = defaultFont3
                SingleCallerScreen.TicketLabel.Font = defaultFont1
                SingleCallerScreen.FlashBoardPanel.Font = defaultFont1
                ' Assumes FlashBoardPanel holds at least 90 child controls. Cells 0 to 89 get the
                ' default button font in every mode, including 80-number play.
                For CellsToReset As Integer = 1 To 90
                    SingleCallerScreen.FlashBoardPanel.Controls(CellsToReset - 1).Font = defaultButtonFont1
                Next
                With SingleCallerScreen.PreviousNumberLabel
                    .Text = ""
                    .Tag = 0
                End With
                With SingleCallerScreen.CurrentGameLabel
                    .Visible = False
                    ' FirstPatternToPlay is set by SetGameTypeAndFirstPatternToPlay in the
                    ' primary-screen block. The generic full house name is swapped for the one
                    ' held in settings.
                    .Tag = FirstPatternToPlay
                    If .Tag.ToString = GameModesModule.strFullHouse Then
                        .Tag = My.Settings.strFullHouse
                    End If
                End With
                SingleCallerScreen.BingoLingoLabel.Visible = False
                SingleCallerScreen.TotalNumbersLabel.Visible = False
                SingleCallerScreen.TicketColourTextLabel.Visible = False
                SingleCallerScreen.TicketColourLabel.Visible = False
                SingleCallerScreen.GameNumberTextLabel.Visible = False
                SingleCallerScreen.GameNumberLabel.Visible = False
                ' Refresh repaints each screen at once, so it shows blank before the next game
                ' starts.
                SingleCallerScreen.Refresh()

            Next SingleCallerScreen

            ' A second log entry, with all flags False, is written once, after every screen has
            ' been cleared.
            WriteLog("NextGameButton", "", False, False, False)

            ' The reset comes after the loop because the pool it builds depends on the mode that
            ' the loop set from the session manager row.
            ResetVariablesForNewGame()
            StartNewGame()

        Catch exception As Exception
            MessageBox.Show(exception.Message, "NextGameButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

End Class
