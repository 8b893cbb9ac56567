' Draws the next bingo number at random from the remaining pool and pushes the result to every
' open caller screen, then handles what follows from that draw. CallANumber lays out each screen
' for flashboard or no-flashboard mode, picks and records the number, updates labels, runs
' auto-verification, and plays any final-snowball and spoken-number audio. It shares state with
' the rest of the class through AllAvailableNumbers, NumbersBeenCalled, NumbersCalledLog,
' TotalNumbersCalled and CurrentNumber. When the pool is empty it hands over to AllCalled, which
' ends calling and sets up the next-game or exit controls. A separate tick handler counts timer
' ticks and opens the nag dialog on the fourth tick.
Imports Microsoft.ApplicationServices

Partial Public Class CallerScreenClass

    Inherits System.Windows.Forms.Form

    ' NOTE: using BingoLingoLabel.Size.width as BingoLingo changes which affects the left side location - therefore we will center on TopCentre
    ' instead. The y coordinate shouldnt change as BingoLingoLabel will grow out from bottom up.

#Region "   -   Call A Number"

    ' *********************************************************************************************************************
    '
    '       Calls a number, selecting it at random, updates the public variables and also the numbers grids on 
    '       Each of the screens.

    Public Sub CallANumber()
        Try
            ' If the current-number flasher is still running from the last call, it is stopped,
            ' and each screen's label is invalidated so it repaints without the flash.
            If CurrentNumberFlasher.Enabled Then
                CurrentNumberFlasher.Enabled = False

                For Each ThisScreen As CallerScreenClass In AllCallerScreens
                    ThisScreen.CurrentCalledNumberLabel.Invalidate()
                Next
            End If

            ' Disabling and then re-enabling the countdown restarts its interval, so the countdown
            ' for this call starts from now. The label is reset in between to the speed for the
            ' mode being played.
            CountDownTimer.Enabled = False

            If My.Settings.PlayingRegularBingo Then
                CountdownTimerLabel.Text = My.Settings.RegularCallingSpeed
            Else
                CountdownTimerLabel.Text = My.Settings.QuickCallingSpeed
            End If

            CountDownTimer.Enabled = True

            ' When the claim button is showing and the automatic-calling button is not, focus
            ' moves to the claim button so a key press goes there rather than to some other
            ' control.
            If ClaimBingoButton.Visible And Not AutomaticCallingButton.Visible Then
                ClaimBingoButton.Focus()
            End If

            ' Only on the first call of a game: the welcome text is hidden and the called-number
            ' label is cleared on every screen before any number is shown.
            If TotalNumbersCalled = 0 Then
                For Each ThisScreen As CallerScreenClass In AllCallerScreens
                    With ThisScreen
                        .WelcomeLabel.Visible = False

                        .CurrentCalledNumberLabel.Text = ""
                    End With
                Next
            End If

            For Each ThisScreen As CallerScreenClass In AllCallerScreens
                With ThisScreen
                    If Not .ShowFlashBoard Then
                        ' Labels whose width changes are placed by a stored top-centre point, with
                        ' half the width taken off X. For example, a centre X of 600 and a width
                        ' of 200 give a left edge of 500. Width / 2 is a Double, and it is
                        ' converted implicitly when the Point is built.
                        .BingoLingoLabel.Location = New Point(.BingoLingoLabel_NoFlashboardLocationTopCentre.X - .BingoLingoLabel.Width / 2, .BingoLingoLabel_NoFlashboardLocationTopCentre.Y)

                        .CurrentCalledNumberLabel.Size = .CurrentCalledNumberLabel_SizeLarge

                        .CurrentCalledNumberLabel.Location = .CurrentCalledNumberLabel_NoFlashboardLocation

                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_LargeFont

                        .CurrentGameLabel.Location = New Point(.CurrentGameLabel_NoFlashboardLocationTopCentre.X - .CurrentGameLabel.Width / 2, .CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
                        .GameNumberTextLabel.Location = .GameNumberTextLabel_NoFlashboardLocation
                        .GameNumberLabel.Location = .GameNumberLabel_NoFlashboardLocation

                        .PreviousNumberLabel.Location = .PreviousNumberLabel_NoFlashboardLocation
                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_NoFlashboardLocation

                        ' The ticket colour label is centred using the stored
                        ' TicketColourLabel_Size width, not the label's live width.
                        .TicketColourLabel.Location = New Point(.TicketColourLabel_NoFlashboardLocationTopCentre.X - .TicketColourLabel_Size.Width / 2, .TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                        .TicketColourTextLabel.Location = .TicketColourTextLabel_NoFlashboardLocation

                        .TotalNumbersLabel.Location = .TotalNumbersLabel_NoFlashboardLocation
                        .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_NoFlashboardLocation

                        ' Only the primary screen carries the speed controls and the serial-number
                        ' input, so only that screen moves them.
                        If .isPrimaryScreen Then
                            .SpeedGroupBox.Location = .SpeedGroupbox_NoFlashboardLocation
                            .CountdownTimerLabel.Location = .CountdownTimerLabel_NoFlashboardLocation
                            .SpeedMinusButton.Location = .SpeedMinusButton_NoFlashboardLocation
                            .SpeedPlusButton.Location = .SpeedPlusButton_NoFlashboardLocation
                            .SpeedTextLabel.Location = .SpeedTextLabel_NoFlashboardLocation

                            .SerialNoInputPanel.Location = .SerialNoInputPanel_NoFlashboardLocation

                            .CheckSNButton.Location = .CheckSNButton_NoFlashboardLocation

                            .SerialInputPanelLabel.Location = .SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation
                            .SerialNoInputTextbox.Location = .SerialNoInputTextbox_NoFlashboardLocation
                        End If
                    Else
                        .BingoLingoLabel.Location = New Point(.BingoLingoLabel_WithFlashboardLocationTopCentre.X - .BingoLingoLabel.Width / 2, .BingoLingoLabel_WithFlashboardLocationTopCentre.Y)

                        .CurrentCalledNumberLabel.Size = .CurrentCalledNumberLabel_SizeSmall

                        .CurrentCalledNumberLabel.Location = .CurrentCalledNumberLabel_WithFlashboardLocation

                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_SmallFont

                        .CurrentGameLabel.Location = New Point(.CurrentGameLabel_WithFlashboardLocationTopCentre.X - .CurrentGameLabel.Width / 2, .CurrentGameLabel_WithFlashboardLocationTopCentre.Y)

                        .GameNumberLabel.Location = .GameNumberLabel_WithFlashboardLocation
                        .GameNumberTextLabel.Location = .GameNumberTextLabel_WithFlashboardLocation

                        .PreviousNumberLabel.Location = .PreviousNumberLabel_WithFlashboardLocation

                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_WithFlashboardLocation

                        .TicketColourLabel.Location = New Point(.TicketColourLabel_WithFlashboardLocationTopCentre.X - .TicketColourLabel_Size.Width / 2, .TicketColourLabel_WithFlashboardLocationTopCentre.Y)

                        .TicketColourTextLabel.Location = .TicketColourTextLabel_WithFlashboardLocation

                        .TotalNumbersLabel.Location = .TotalNumbersLabel_WithFlashboardLocation

                        .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_WithFlashboardLocation

                        If .isPrimaryScreen Then
                            .SpeedGroupBox.Location = .SpeedGroupbox_WithFlashboardLocation
                            .CountdownTimerLabel.Location = .CountdownTimerLabel_WithFlashboardLocation
                            .SpeedMinusButton.Location = .SpeedMinusButton_WithFlashboardLocation
                            .SpeedPlusButton.Location = .SpeedPlusButton_WithFlashboardLocation
                            .SpeedTextLabel.Location = .SpeedTextLabel_WithFlashboardLocation

                            .SerialNoInputPanel.Location = .SerialNoInputPanel_WithFlashboardLocation

                            .CheckSNButton.Location = .CheckSNButton_WithFlashboardLocation

                            .SerialInputPanelLabel.Location = .SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation
                            .SerialNoInputTextbox.Location = .SerialNoInputTextbox_WithFlashboardLocation
                        End If

                        .FlashBoardPanel.Visible = True

                        ' On the first call, Update forces the newly shown flashboard to paint
                        ' straight away rather than waiting for the message loop.
                        If TotalNumbersCalled = 0 Then
                            .FlashBoardPanel.Update()
                        End If
                    End If
                End With
            Next

            ' The pool is checked before drawing. If it is empty, nothing is drawn or counted, and
            ' AllCalled ends the game.
            If AllAvailableNumbers.Count < 1 Then
                AllCalled()
                Exit Sub
            End If

            ' Picks a 1-based position in the pool. For example, with 75 numbers left and Rnd
            ' returning 0.5, Int(37.5) + 1 = 38. Because Rnd stays below 1, the result falls in
            ' the range 1 to Count.
            Counter_2 = Int(Rnd() * AllAvailableNumbers.Count) + 1

            CurrentNumber = AllAvailableNumbers(Counter_2)

            TotalNumbersCalled = TotalNumbersCalled + 1

            NumbersCalledLogPointer = NumbersCalledLogPointer + 1

            For Each ThisScreen As CallerScreenClass In AllCallerScreens
                With ThisScreen
                    If .CurrentCalledNumberLabel.Visible = False Then
                        .CurrentCalledNumberLabel.Visible = True
                    End If

                    ' The number goes into each label's Tag rather than its Text. Invalidate then
                    ' asks the label to repaint so the new value appears.
                    .CurrentCalledNumberLabel.Tag = CStr(CurrentNumber)
                    .CurrentCalledNumberLabel.Invalidate()
                End With
            Next

            For Each ThisScreen As CallerScreenClass In AllCallerScreens
                With ThisScreen
                    If .ShowBingoLingo Then
                        If .BingoLingoLabel.Visible = False Then
                            .BingoLingoLabel.Visible = True
                        End If

                        ' BingoLingoCollection is looked up by the called number itself, not by
                        ' its position in the pool.
                        .BingoLingoLabel.Text = BingoLingoCollection(CurrentNumber)
                    Else
                        If .BingoLingoLabel.Visible = True Then
                            .BingoLingoLabel.Visible = False
                        End If
                    End If

                    ' In a progressive jackpot game the count is shown against the snowball limit
                    ' for the mode. For example, 12 calls with a limit of 50 shows "12/50".
                    If Not ProgressiveJackpotGameBeingPlayed Then
                        .TotalNumbersLabel.Text = TotalNumbersCalled
                    Else
                        If My.Settings.PlayingRegularBingo Then
                            .TotalNumbersLabel.Text = TotalNumbersCalled & "/" & My.Settings.RegularSnowballNumber.ToString()
                        Else
                            .TotalNumbersLabel.Text = TotalNumbersCalled & "/" & My.Settings.QuickSnowballNumber.ToString()
                        End If
                    End If

                End With
            Next

            ' The value is read from the pool before the entry is removed, using the same position
            ' that chose it. Reversing these two lines would record the wrong number.
            NumbersBeenCalled.Add(AllAvailableNumbers(Counter_2))

            AllAvailableNumbers.Remove(Counter_2)

            NumbersCalledLog.Add(CurrentNumber, CurrentNumber)

            ' If FAWN is enabled then check for GIN
            If My.Settings.PlayingRegularBingo Then
                ' Auto-verification runs only when FAWN is on, at least one serial-number range is
                ' in play, and the current mode's ticket type is not 4.
                If My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_RegularBingo <> 4 Then
                    AutoVerify(CurrentNumber, True)
                End If
            Else
                If My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_QuickBingo <> 4 Then
                    AutoVerify(CurrentNumber, True)
                End If
            End If

            If TotalNumbersCalled >= 1 Then
                UpdateTheCache()
            End If

            'Flash the grid squares
            GridFlashTimer.Enabled = True

            ' Each screen is forced to paint now, so the new number is on display before any
            ' blocking audio below holds up the UI thread.
            For Each ThisScreen As CallerScreenClass In AllCallerScreens
                ThisScreen.Update()
            Next

            If My.Settings.PlayingRegularBingo Then
                If My.Settings.PlayFinalSnowballWav Then
                    Select Case My.Settings.GameType
                        ' The final-snowball sound only plays for these regular-mode game types,
                        ' and only on the call whose count equals the regular snowball number.
                        Case 1, 2, 3, 7, 17, 18, 19, 20, 24, 25, 26, 27, 28, 29, 30, 31

                            If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.RegularSnowballNumber Then
                                Dim Sleep As Boolean = False

                                If My.Computer.FileSystem.FileExists(PathToVoices & "\FinalSnowball.wav") Then
                                    ' The audio plays with WaitToComplete, which blocks until it
                                    ' ends. Pausing the auto-call timer and re-enabling it
                                    ' afterwards restarts its interval, so the next automatic call
                                    ' is timed from the end of the announcement. Sleep remembers
                                    ' whether the timer was running, so a stopped timer is not
                                    ' started.
                                    If AutoCallTimer.Enabled Then
                                        AutoCallTimer.Enabled = False
                                        Sleep = True
                                    End If

                                    My.Computer.Audio.Play(PathToVoices & "\FinalSnowball.wav", AudioPlayMode.WaitToComplete)

                                    If Sleep Then
                                        AutoCallTimer.Enabled = True
                                        Sleep = False
                                    End If
                                End If
                            End If
                    End Select
                End If
            Else
                If My.Settings.PlayFinalSnowballWav Then
                    Select Case My.Settings.GameType
                        ' Quick mode uses its own list of game types and QuickSnowballNumber, but
                        ' otherwise follows the same pause-play-resume pattern as the regular
                        ' branch.
                        Case 9, 15, 16
                            If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.QuickSnowballNumber Then
                                Dim Sleep As Boolean = False

                                If My.Computer.FileSystem.FileExists(PathToVoices & "\FinalSnowball.wav") Then
                                    If AutoCallTimer.Enabled Then
                                        AutoCallTimer.Enabled = False
                                        Sleep = True
                                    End If

                                    My.Computer.Audio.Play(PathToVoices & "\FinalSnowball.wav", AudioPlayMode.WaitToComplete)

                                    If Sleep Then
                                        AutoCallTimer.Enabled = True
                                        Sleep = False
                                    End If
                                End If
                            End If
                    End Select
                End If
            End If

            If My.Settings.PlayingRegularBingo Then
                If My.Settings.UseSpeech Then
                    ' A voice is chosen at random from the 1-based list in the same way as the
                    ' number. The file for that voice and number is played without waiting, so the
                    ' method carries on while it sounds. If the file is missing, nothing is
                    ' spoken.
                    If RegularVoicesToUse.Count > 0 Then
                        Dim TotalVoicesToChoseFrom As Integer = RegularVoicesToUse.Count
                        Dim ChosenVoice As Integer = Int(Rnd() * TotalVoicesToChoseFrom) + 1
                        Dim VoiceNameSelected As String = RegularVoicesToUse(ChosenVoice)

                        If My.Computer.FileSystem.FileExists(PathToVoicesChosen & "\" & VoiceNameSelected & "\" & CurrentNumber & ".wav") Then
                            My.Computer.Audio.Play(PathToVoicesChosen & "\" & VoiceNameSelected & "\" & CurrentNumber & ".wav")
                        End If
                    End If
                End If
            Else
                If My.Settings.UseSpeech Then
                    ' Same random voice choice as the regular branch, but drawn from the
                    ' quick-mode voice list.
                    If QuickVoicesToUse.Count > 0 Then
                        Dim TotalVoicesToChoseFrom As Integer = QuickVoicesToUse.Count
                        Dim ChosenVoice As Integer = Int(Rnd() * TotalVoicesToChoseFrom) + 1
                        Dim VoiceNameSelected As String = QuickVoicesToUse(ChosenVoice)

                        If My.Computer.FileSystem.FileExists(PathToVoicesChosen & "\" & VoiceNameSelected & "\" & CurrentNumber & ".wav") Then
                            My.Computer.Audio.Play(PathToVoicesChosen & "\" & VoiceNameSelected & "\" & CurrentNumber & ".wav")
                        End If
                    End If
                End If
            End If

            With HistoryRibbonRichTextBox
                ' The caret is moved to the end and the selection formatting is set before
                ' appending. This makes the new entry plain black on white in the box's own font,
                ' whatever formatting was applied earlier.
                .SelectionStart = .TextLength
                .SelectionColor = Color.Black
                .SelectionBackColor = Color.White
                .SelectionFont = New Font(.Font, .Font.Style)

                If .Text = "" Then
                    .AppendText(CurrentCalledNumberLabel.Tag)
                Else
                    .AppendText(", " & CurrentCalledNumberLabel.Tag)

                    ' The history box grows from 23 to 40 pixels high the first time the measured
                    ' text is wider than the box. Once it is 40 high the check no longer matches,
                    ' so it grows only once.
                    If .Height = 23 And TextRenderer.MeasureText(.Text, .Font).Width > .Width Then
                        .Height = 40
                    End If
                End If
            End With

            WriteLog("CallANumber", "", False, False, False)

            ' Catches the call that just took the last number. That number is shown in the history
            ' ribbon and logged above, and then the game ends.
            If AllAvailableNumbers.Count < 1 Then
                AllCalled()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception while calling is shown in a message box titled with the method name
            ' instead of propagating. Steps after the failing one are skipped for that call.
            MessageBox.Show(ex.Message, "CallANumber", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ends calling once the pool is empty. It stops automatic calling and the nag timer, and hides
    ''' the calling controls. Every screen is switched to the flashboard layout with the last number
    ''' showing, and focus goes to the next-game button or the exit button.
    ''' </summary>
    Private Sub AllCalled()
        Try
            If AutoCallTimer.Enabled Then
                AutoCallTimer.Enabled = False
            End If

            If DisplayNagScreen_Timer.Enabled Then
                DisplayNagScreen_Timer.Enabled = False
            End If

            If AutomaticCallingButton.Visible Then
                AutomaticCallingButton.Visible = False
            End If

            If ClaimBingoButton.Visible Then
                ClaimBingoButton.Visible = False
            End If

            If SpeedGroupBox.Visible Then
                SpeedGroupBox.Visible = False
            End If

            'Unflash the grid - Who wants a red squares on the screens all the time?
            If Not GridFlashTimer.Enabled Then
                GridFlashTimer.Enabled = True
            End If

            For Each ThisScreen As CallerScreenClass In AllCallerScreens
                With ThisScreen
                    ' Screens that were not showing the flashboard get the same with-flashboard
                    ' positions that CallANumber uses, so the board can be shown at the end of the
                    ' game.
                    If Not .FlashBoardPanel.Visible Then
                        .CurrentCalledNumberLabel.Size = .CurrentCalledNumberLabel_SizeSmall

                        .CurrentCalledNumberLabel.Location = .CurrentCalledNumberLabel_WithFlashboardLocation

                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_SmallFont

                        .CurrentGameLabel.Location = New Point(.CurrentGameLabel_WithFlashboardLocationTopCentre.X - .CurrentGameLabel.Width / 2, .CurrentGameLabel_WithFlashboardLocationTopCentre.Y)

                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_WithFlashboardLocation

                        .PreviousNumberLabel.Location = .PreviousNumberLabel_WithFlashboardLocation

                        .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_WithFlashboardLocation

                        .TotalNumbersLabel.Location = .TotalNumbersLabel_WithFlashboardLocation

                        .TicketColourLabel.Location = New Point(.TicketColourLabel_WithFlashboardLocationTopCentre.X - .TicketColourLabel_Size.Width / 2, .TicketColourLabel_WithFlashboardLocationTopCentre.Y)

                        .TicketColourTextLabel.Location = .TicketColourTextLabel_WithFlashboardLocation

                        .GameNumberTextLabel.Location = .GameNumberTextLabel_WithFlashboardLocation
                        .GameNumberLabel.Location = .GameNumberLabel_WithFlashboardLocation

                        .FlashBoardPanel.Visible = True
                    End If

                    ' The last number is written back into each screen's Tag and the label is made
                    ' visible, so every screen ends showing the final call.
                    .CurrentCalledNumberLabel.Tag = CStr(CurrentNumber)

                    If .CurrentCalledNumberLabel.Visible = False Then
                        .CurrentCalledNumberLabel.Visible = True
                    End If

                    .CurrentCalledNumberLabel.Invalidate()
                End With
            Next

            NextGameButton.Location = NextGameButton_WithFlashboardLocation

            ' The next-game button appears only while games remain in the session. For example, in
            ' game 3 of 5 it is shown, and in game 5 of 5 it is hidden.
            If SessionManagerGameNumber < SessionManagerNumberOfGames Then
                NextGameButton.Visible = True
            Else
                NextGameButton.Visible = False
            End If

            'Focus on the next game button
            If NextGameButton.Visible Then
                NextGameButton.Focus()
            Else
                ExitButton.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AllCalled", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counts ticks in TimeLoop and acts only when the count reaches exactly 4. TimeLoop is not
    ''' reset here, so later ticks would not match again unless another method resets it.
    ''' </summary>
    Public Sub DisplayNagScreen_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayNagScreen_Timer.Tick
        Try
            TimeLoop = TimeLoop + 1

            ' On the fourth tick, automatic calling stops so no numbers are drawn behind the
            ' dialog.
            If TimeLoop = 4 Then
                If AutoCallTimer.Enabled Then
                    AutoCallTimer.Enabled = False
                End If

                ' The timer is disabled before ShowDialog because the dialog runs its own message
                ' loop, in which further ticks would still be handled.
                DisplayNagScreen_Timer.Enabled = False

                NagScreen.ShowDialog()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "NagScreenTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
