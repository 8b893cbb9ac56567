Imports System.IO
Imports System.Threading

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region "Private Declarations"

#End Region

    ''' <summary>
    ''' Confirms the claim: it logs the claim, may play the snowball sound, marks the number as a
    ''' winner and moves every caller screen to the next pattern. It then restores the calling
    ''' buttons.
    ''' </summary>
    Private Sub GoodCallButton_Click(sender As Object, e As EventArgs)
        Try
            ' This stops any sound already playing, so the snowball wav below is not overlapped.
            My.Computer.Audio.Stop()
            If SerialNoInputPanel.Visible = False Then
                ' VB's And does not short-circuit, so CurrentGameLabel.Tag must be set on every
                ' path or the ToString call throws into the Catch below. A full house within the
                ' snowball number (<=) logs with the last flag True and beyond it False. For
                ' example, with a snowball number of 50, a claim on ball 50 logs True and on ball
                ' 51 logs False.
                If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = True And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Then
                    'log well balls in the regular wings session log but do not goto jail
                    WriteLog(NameOf(GoodCallButton), "Other", True, True, True)
                Else
                    If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = True And My.Settings.SnowballGame = True And TotalNumbersCalled > My.Settings.RegularSnowballNumber Then
                        'log calller mistakes in the regular wings session log and goto jail
                        WriteLog(NameOf(GoodCallButton), "Other", True, True, False)
                    Else
                        If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                            'log well balls in the quick wings session log but do not goto jail
                            WriteLog(NameOf(GoodCallButton), "Other", True, True, True)
                        Else
                            If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled > My.Settings.QuickSnowballNumber Then
                                'log calller mistakes in the quick wings session log and goto jail
                                WriteLog(NameOf(GoodCallButton), "Other", True, True, False)
                            Else
                                If CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                                    'log well balls in the quick wings session log but do not goto jail
                                    WriteLog(NameOf(GoodCallButton), "Other", True, True, True)
                                Else
                                    If CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled > My.Settings.QuickSnowballNumber Then
                                        'log calller mistakes in the quick wings session log and goto jail
                                        WriteLog(NameOf(GoodCallButton), "Other", True, True, False)
                                    Else
                                        'log callers mistakes in the session log only
                                        WriteLog(NameOf(GoodCallButton), "Other", True, False, False)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

            'check here this click is not an accidental dbl click
            If StopDoubleClickTimer.Enabled Then
                ' This check comes after the logging above, so a click while the timer runs still
                ' writes a log entry but skips everything below.
                Exit Sub
            End If

            ' The snowball sound is played only for ticket type 4 of the mode in play, and only
            ' when the total called is within that mode's snowball number.
            If (My.Settings.TicketType_RegularBingo = 4 And My.Settings.PlayingRegularBingo = True) Or (My.Settings.TicketType_QuickBingo = 4 And My.Settings.PlayingRegularBingo = False) Then
                'coz there is no spoken number cant play that number wav, coz other number was already spoken. But can play wav to state what was the 49th ball in the fall, eg. ie that they missed
                If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = True And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Then
                    ' A missing wav file plays nothing and raises no error. Background mode
                    ' returns at once, so the screen updates go ahead while the sound plays.
                    If My.Settings.PlaySnowballWonWav Then
                        'play the sound file "We Have A Snowball Winner"
                        If My.Computer.FileSystem.FileExists(PathToVoices & "\SnowballWon.wav") Then My.Computer.Audio.Play(PathToVoices & "\SnowballWon.wav",
                                        AudioPlayMode.Background)
                    End If
                Else
                    If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                        If My.Settings.PlaySnowballWonWav Then
                            'play the sound file "We Have A Snowball Winner"
                            If My.Computer.FileSystem.FileExists(PathToVoices & "\SnowballWon.wav") Then My.Computer.Audio.Play(PathToVoices & "\SnowballWon.wav",
                                            AudioPlayMode.Background)
                        End If
                    Else
                        If CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare And My.Settings.PlayingRegularBingo = False And My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                            If My.Settings.PlaySnowballWonWav Then
                                'play the sound file "We Have A Snowball Winner"
                                If My.Computer.FileSystem.FileExists(PathToVoices & "\SnowballWon.wav") Then My.Computer.Audio.Play(PathToVoices & "\SnowballWon.wav",
                                        AudioPlayMode.Background)
                            End If
                        End If
                    End If
                End If
            End If


            If WinningLineFlashTimer.Enabled Then WinningLineFlashTimer.Enabled = False 'stop flashing while a game is being played - otherwise when team reboot can flash the ticket with a winning line even tho nothings been marked as a winning line - can still highlight manually at end of game

            If My.Settings.HideCallingSpeedSelector = False Then SpeedGroupBox.Visible = True

            If UndoButton.Visible = True Then
                UndoButton.Visible = False
                RedoButton.Visible = False
            End If

            'find the number in the history
            'Find the last occurence in the history box - need to find last beause otherwise wont flash continiously for cases like number 1 flipping between 1, 31 and 61
            HistoryRibbonRichTextBox.Visible = False

            Dim strTemp = CStr(CurrentNumber)
            Dim intStartPoint As Integer = HistoryRibbonRichTextBox.Text.LastIndexOf(strTemp)

            If intStartPoint <> -1 Then
                HistoryRibbonRichTextBox.SelectionStart = intStartPoint       'Start point of marked text - zero indexed
                HistoryRibbonRichTextBox.SelectionLength = strTemp.Length           'dots - length of marked
            End If

            HistoryRibbonRichTextBox.SelectionColor = Color.Red
            HistoryRibbonRichTextBox.SelectionBackColor = Color.Yellow
            HistoryRibbonRichTextBox.SelectionFont = New Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style Or FontStyle.Bold)

            ' Collection.Add throws on a duplicate key, so this guard stops a repeated
            ' confirmation of the same number from raising.
            If WinningNumbers.Contains(CurrentNumber) = False Then
                'add to winners
                WinningNumbers.Add(CurrentNumber, CurrentNumber)
                If GameStoppedNumbers.Contains(CurrentNumber) Then GameStoppedNumbers.Remove(CStr(CurrentNumber))
            End If

            '---------  cache scoring code start ---------------
            'clear out the numbers called log coz this number has been called ok
            NumbersCalledLog.Clear()
            ' The called-numbers log and its pointer are reset together so that the pointer never
            ' indexes past the cleared log.
            NumbersCalledLogPointer = 0
            'reset game part and numbers called log pointer coz game is over
            CacheGamePart += 1 'coz now new game starts
            CacheNumbersCalledLogPointer = 0
            '---------  cache scoring code end ---------------

            'change down all the callers screens according to the pattern in the first callers screen
            'clear all the caller screens and add the winning number
            For Each CallerScreen In AllCallerScreens
                ' Each screen advances from its own current tag, but all of them use this screen's
                ' WinningPattern.
                CallerScreen.CurrentGameLabel.Tag = GameModesModule.SetNextCurrentGameLabel_Tag(CallerScreen.CurrentGameLabel.Tag.ToString, WinningPattern)
                CallerScreen.CurrentGameLabel.Text = CallerScreen.CurrentGameLabel.Tag.ToString
                CallerScreen.CurrentGameLabel.Refresh()


                ' AndAlso skips the CDec parse when prize money is off. When it is on, non-numeric
                ' text in PrizeMoney_Strings(3) throws an InvalidCastException.
                If My.Settings.PrizeMoney_Enabled = True AndAlso CDec(PrizeMoney_Strings(3)) > 0 Then

                    'game type currently being played is X prize
                    If CallerScreen.CurrentGameLabel.Tag.ToString = My.Settings.strFullHouse Or CallerScreen.CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare Then
                        'and Progressive jackpot game is in play with at least 1 coin therin
                        ProgressiveJackpotGameBeingPlayed = True
                    End If

                    'add game number to total numbers called if progressive jackpot game is being played and if regular or quick snowball number is less than max balls
                    If ProgressiveJackpotGameBeingPlayed = True Then  'if there is a progressive jackpot in play, display the numbers rather than the totals

                        If My.Settings.PlayingRegularBingo = True Then
                            ' This appends to the label's current text, so "23" becomes "23/50"
                            ' when RegularSnowballNumber is 50.
                            CallerScreen.TotalNumbersLabel.Text = CallerScreen.TotalNumbersLabel.Text & "/" & My.Settings.RegularSnowballNumber.ToString
                        Else
                            CallerScreen.TotalNumbersLabel.Text = CallerScreen.TotalNumbersLabel.Text & "/" & My.Settings.QuickSnowballNumber.ToString
                        End If

                    End If

                End If

                'if bingo lingo is Visible, need to re-calculate the location of the next game label in case the string size has changed, and the bingo lingo
                'get labels back to initialised size - else after labels have been resized they stay the larger size
                CallerScreen.CurrentGameLabel_NoFlashboardLocationTopCentre = New Point(CallerScreen.ClientSize.Width / 2, 4)
                ' The size is restored before centring because the location below is worked out
                ' from the label's width.
                CallerScreen.CurrentGameLabel.Size = CallerScreen.CurrentGameLabel_Size
                'move the current game label to whatever it is supposed to be playing now
                If CallerScreen.FlashBoardPanel.Visible = False Then
                    ' The label's left edge is the centre minus half its width. For example, a
                    ' client width of 800 gives a centre of 400, and a label 200 wide lands at X =
                    ' 300. The Double results round to Integer, so 801 / 2 = 400.5 becomes 400.
                    CallerScreen.CurrentGameLabel.Location = New Point(CallerScreen.CurrentGameLabel_NoFlashboardLocationTopCentre.X - CallerScreen.CurrentGameLabel.Width / 2, CallerScreen.CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
                Else
                    CallerScreen.CurrentGameLabel.Location = New Point(CallerScreen.CurrentGameLabel_WithFlashboardLocationTopCentre.X - CallerScreen.CurrentGameLabel.Width / 2, CallerScreen.CurrentGameLabel_WithFlashboardLocationTopCentre.Y)
                End If
                'and make call number Visible
                If CallerScreen.CurrentCalledNumberLabel.Visible = False Then
                    CallerScreen.CurrentCalledNumberLabel.Visible = True
                    If CallerScreen.ShowBingoLingo = True Then
                        CallerScreen.BingoLingoLabel.Visible = True
                    End If
                End If
                If CallerScreen.TicketLabel.Visible Then
                    CallerScreen.TicketLabel.Visible = False
                    SerialNoInputPanel.Visible = False
                    SerialNoInputTextbox.Text = ""
                End If
            Next

            'disabled nextgame button
            NextGameButton.Visible = False
            If GoodCallButton.Visible = True Then GoodCallButton.Visible = False
            If FalseCallButton.Visible = True Then FalseCallButton.Visible = False

            'put in the claimbingo & autocalling buttons
            ClaimBingoButton.Location = ClaimBingoButton_WithFlashboardLocation
            ClaimBingoButton.Visible = True
            ClaimBingoButton.Focus()
            'after setup initial ok, start the nag timer
            If RegistrationVerified Then
                ' The nag timer runs only while registration is not verified.
                DisplayNagScreen_Timer.Enabled = False
            Else
                DisplayNagScreen_Timer.Enabled = True
            End If



            ' The automatic calling button comes back only when no blower is in use.
            If My.Settings.UseBlower = False Then
                AutomaticCallingButton.Location = AutomaticCallingButton_WithFlashboardLocation
                AutomaticCallingButton.Visible = True
            End If

            'clear the PreviousWinningTicketsCollection because in fawn, a snowball game, which starts a fresh game can win as well
            If My.Settings.FAWN_Enabled = True And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) Then PreviousWinningTicketsCollection.Clear()

        Catch ex As Exception
            ' Any exception stops the method at that step, so the buttons and labels stay as far
            ' as the method had got when it failed.
            MessageBox.Show(ex.Message, NameOf(GoodCallButton_Click), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Only digits, Backspace and Enter reach the textbox; every other key is swallowed.
    ''' </summary>
    Private Sub SerialNoInputTextbox_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try


            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) Then
                ' Backspace is allowed through unhandled so that it still deletes.
                If AscW(e.KeyChar) = 8 Then
                    e.KeyChar = ChrW(8)
                    Exit Sub
                ElseIf AscW(e.KeyChar) = 13 Then
                    ' After the check the method continues, but character 13 is outside the digit
                    ' range, so the box is not cleared.
                    e.Handled = True 'so the enter key does not add a CR LF if the text is left as multiline 
                    CheckSNButton_Click(Me, EventArgs.Empty)
                Else
                    e.Handled = True
                    Exit Sub
                End If
            End If
            ' With five digits already entered, another digit clears the box before the key is
            ' inserted, so a sixth digit starts a new number. For example, "12345" followed by 6
            ' leaves "6". The bounds '/' and ':' are the characters just either side of '0' and
            ' '9'.
            If e.KeyChar > "/"c And Len(SerialNoInputTextbox.Text) = 5 And e.KeyChar < ":"c And Len(SerialNoInputTextbox.Text) = 5 Then
                SerialNoInputTextbox.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(SerialNoInputTextbox_KeyPress), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub HistoryRibbonRichTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles HistoryRibbonRichTextBox.KeyDown
        Try
            e.Handled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, NameOf(HistoryRibbonRichTextBox_KeyDown), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
