' Calls the number picked on the board and redraws every caller screen to show it.
' CallANumberFromBlower loops over each form in AllCallerScreens. It marks the previous number as
' called on each flash board and lays each screen out for flash board or no flash board. It then
' moves the new number from the available pool into the called collections and updates the
' counters, sounds, FAWN verification, the history ribbon and the cache. The new number is read
' from BoardNumberClicked.Tag, so that must be set before the call. The label's Paint handler
' draws the number from the label's Tag, which the call method sets and then invalidates, while
' CurrentNumberFlasher's tick flips the ForeColor that the Paint handler reads while flashing.
Imports System.Drawing.Drawing2D

Partial Public Class CallerScreenClass
    Inherits Form

#Region "Methods"

    ''' <summary>
    ''' CurrentNumber holds the number from the previous call until it is replaced from
    ''' BoardNumberClicked.Tag partway through. Steps before that replacement act on the old number,
    ''' and steps after it act on the new one. Any exception is shown in a message box and the rest
    ''' of the call is skipped, which can leave screens partly updated.
    ''' </summary>
    Public Sub CallANumberFromBlower()
        Try
            ' Stops any flashing of the last number and repaints each label. With the flasher off,
            ' the Paint handler uses the screen's normal fore colour again.
            If CurrentNumberFlasher.Enabled = True Then
                CurrentNumberFlasher.Enabled = False
                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    callerscreen.CurrentCalledNumberLabel.Invalidate()
                Next
            End If

            ' On the first call of a game the welcome text is hidden and the label text cleared;
            ' the number itself is painted from Tag, not Text.
            If TotalNumbersCalled = 0 Then
                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    With callerscreen
                        .WelcomeLabel.Visible = False
                        .CurrentCalledNumberLabel.Text = ""
                    End With
                Next
            End If

            ' Disabling the timer before the label is reset and enabling it afterwards restarts
            ' its interval, so the countdown starts again from the full speed value for the
            ' current mode.
            CountDownTimer.Enabled = False

            'Resets the Autocall timer back to it's initial value
            If My.Settings.PlayingRegularBingo = True Then
                CountdownTimerLabel.Text = My.Settings.RegularCallingSpeed
            Else
                CountdownTimerLabel.Text = My.Settings.QuickCallingSpeed
            End If
            CountDownTimer.Enabled = True
            ManualCallingFlag = True

            ' The label stays hidden while each screen is laid out below, and is shown again only
            ' once its Tag holds the new number.
            For Each callerscreen As CallerScreenClass In AllCallerScreens
                callerscreen.CurrentCalledNumberLabel.Visible = False
            Next

            ' A pool still at its full size means no ball has been taken yet: 90 for regular
            ' bingo, 80 for quick. In that case, when auto calling is off, each screen's label is
            ' cleared and switched to the small font.
            If Not AutoCallTimer.Enabled AndAlso
              ((My.Settings.PlayingRegularBingo = True And AllAvailableNumbers.Count = 90) Or
              (My.Settings.PlayingRegularBingo = False And AllAvailableNumbers.Count = 80)) Then
                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    With callerscreen
                        .CurrentCalledNumberLabel.Text = ""
                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_SmallFont
                    End With
                Next
            End If

            For Each callerscreen As CallerScreenClass In AllCallerScreens
                With callerscreen

                    ' This runs before CurrentNumber is replaced, so it records the number from
                    ' the previous call; on the first call it is whatever CurrentNumber held
                    ' before.
                    .PreviousNumberLabel.Tag = CurrentNumber
                    .PreviousNumberLabel.Invalidate()

                    ' The previous number's flash board label is switched to the called colour and
                    ' font style. This is skipped on the first call, when there is no previous
                    ' number. The new number is not marked here.
                    If TotalNumbersCalled > 0 Then
                        .LabelToUpdate = CType(.BoardCollection(CurrentNumber), Control)
                        .LabelToUpdate.ForeColor = .FlashBoard_Called_Color
                        .LabelToUpdate.Font = New Font(.LabelToUpdate.Font, .BingoBoardPanelControlsFontStyle)
                    End If

                    ' Layout is redone on every call, so a change to ShowFlashBoard takes effect
                    ' on the next ball. Items centred on a top-centre point subtract half their
                    ' width; for example, a label 200 wide at centre X 640 starts at X 540.
                    If .ShowFlashBoard = False Then
                        .BingoLingoLabel.Location = New Point(CInt(.BingoLingoLabel_NoFlashboardLocationTopCentre.X - (.BingoLingoLabel.Width / 2)), .BingoLingoLabel_NoFlashboardLocationTopCentre.Y)
                        .CurrentCalledNumberLabel.Size = .CurrentCalledNumberLabel_SizeLarge
                        .CurrentCalledNumberLabel.Location = .CurrentCalledNumberLabel_NoFlashboardLocation
                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_LargeFont
                        .CurrentGameLabel.Location = New Point(CInt(.CurrentGameLabel_NoFlashboardLocationTopCentre.X - (.CurrentGameLabel.Width / 2)), .CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
                        .GameNumberTextLabel.Location = .GameNumberTextLabel_NoFlashboardLocation
                        .GameNumberLabel.Location = .GameNumberLabel_NoFlashboardLocation
                        .PreviousNumberLabel.Location = .PreviousNumberLabel_NoFlashboardLocation
                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_NoFlashboardLocation
                        .TicketColourLabel.Location = New Point(CInt(.TicketColourLabel_NoFlashboardLocationTopCentre.X - (.TicketColourLabel_Size.Width / 2)), .TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                        .TicketColourTextLabel.Location = .TicketColourTextLabel_NoFlashboardLocation
                        .TotalNumbersLabel.Location = .TotalNumbersLabel_NoFlashboardLocation
                        .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_NoFlashboardLocation

                        ' Only the primary screen has its speed and serial number controls moved.
                        If .isPrimaryScreen = True Then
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

                        .FlashBoardPanel.Visible = False
                    Else

                        ' With a flash board, the current number label takes the small size and
                        ' font so the board has room.
                        .BingoLingoLabel.Location = New Point(CInt(.BingoLingoLabel_WithFlashboardLocationTopCentre.X - (.BingoLingoLabel.Width / 2)), .BingoLingoLabel_WithFlashboardLocationTopCentre.Y)
                        .CurrentCalledNumberLabel.Size = .CurrentCalledNumberLabel_SizeSmall
                        .CurrentCalledNumberLabel.Location = .CurrentCalledNumberLabel_WithFlashboardLocation
                        .CurrentCalledNumberLabel.Font = .CurrentCalledNumberLabel_SmallFont
                        .CurrentGameLabel.Location = New Point(CInt(.CurrentGameLabel_WithFlashboardLocationTopCentre.X - (.CurrentGameLabel.Width / 2)), .CurrentGameLabel_WithFlashboardLocationTopCentre.Y)
                        .GameNumberLabel.Location = .GameNumberLabel_WithFlashboardLocation
                        .GameNumberTextLabel.Location = .GameNumberTextLabel_WithFlashboardLocation
                        .PreviousNumberLabel.Location = .PreviousNumberLabel_WithFlashboardLocation
                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_WithFlashboardLocation
                        .TicketColourLabel.Location = New Point(CInt(.TicketColourLabel_WithFlashboardLocationTopCentre.X - (.TicketColourLabel_Size.Width / 2)), .TicketColourLabel_WithFlashboardLocationTopCentre.Y)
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
                        ' On the first call the panel is painted at once rather than waiting for
                        ' the message loop.
                        If TotalNumbersCalled = 0 Then .FlashBoardPanel.Update()
                    End If
                End With

            Next

            ' An empty pool ends the game through AllCalled. This check comes after the layout and
            ' previous-number marking, and it returns before the log write.
            If AllAvailableNumbers.Count < 1 Then
                AllCalled()
                Exit Sub

            Else
                ' The new number comes from the Tag of the clicked board label. Both counters rise
                ' by one for each number called.
                CurrentNumber = CInt(BoardNumberClicked.Tag)
                TotalNumbersCalled += 1
                NumbersCalledLogPointer += CByte(1)

                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    With callerscreen
                        ' Tag holds the number text that the Paint handler draws; invalidating
                        ' queues that paint on every screen.
                        .CurrentCalledNumberLabel.Tag = CStr(CurrentNumber)
                        .CurrentCalledNumberLabel.Visible = True
                        .CurrentCalledNumberLabel.Invalidate()
                    End With
                Next

                ' Shows or hides the lingo label for each screen. When it is shown, its text is
                ' looked up in BingoLingoCollection by the new number.
                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    If callerscreen.ShowBingoLingo = True Then
                        If callerscreen.BingoLingoLabel.Visible = False Then
                            callerscreen.BingoLingoLabel.Visible = True
                        End If
                        callerscreen.BingoLingoLabel.Text = BingoLingoCollection(CurrentNumber)
                    Else
                        If callerscreen.BingoLingoLabel.Visible = True Then
                            callerscreen.BingoLingoLabel.Visible = False
                        End If
                    End If
                Next

                ' The number moves from the available pool into the called collections. The pool's
                ' shrinking count is what both end-of-game checks test.
                NumbersBeenCalled.Add(CurrentNumber, CStr(CurrentNumber))
                AllAvailableNumbers.Remove(CStr(CurrentNumber))
                NumbersCalledLog.Add(CurrentNumber, CStr(CurrentNumber))

                For Each callerscreen As CallerScreenClass In AllCallerScreens
                    With callerscreen
                        ' In a progressive jackpot game the count is shown against the snowball
                        ' target for the current mode; with 34 called and a target of 48 the text
                        ' is 34/48.
                        If ProgressiveJackpotGameBeingPlayed = False Then
                            .TotalNumbersLabel.Text = CStr(TotalNumbersCalled)
                        Else
                            If My.Settings.PlayingRegularBingo = True Then
                                .TotalNumbersLabel.Text = TotalNumbersCalled & "/" & My.Settings.RegularSnowballNumber.ToString
                            Else
                                .TotalNumbersLabel.Text = TotalNumbersCalled & "/" & My.Settings.QuickSnowballNumber.ToString
                            End If
                        End If
                        ' Update paints each screen immediately, so the new number is on screen
                        ' before the blocking sound below holds the UI thread.
                        .Update()
                    End With
                Next

                ' Shown once a number has been called, and left visible by this method.
                If ClaimBingoButton.Visible = False Then ClaimBingoButton.Visible = True

                ' If FAWN is enabled and there is a FAWN ticket on screen AND it is not a FAWN/ManualVerify game type, verify the ball.
                If My.Settings.PlayingRegularBingo = True Then
                    If My.Settings.FAWN_Enabled = True And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_RegularBingo <> 4 Then
                        AutoVerify(CurrentNumber, True)
                    End If
                Else
                    If My.Settings.FAWN_Enabled = True And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_QuickBingo <> 4 Then
                        AutoVerify(CurrentNumber, True)
                    End If
                End If


                If My.Settings.PlayingRegularBingo = True Then
                    ' The final snowball sound plays only when the setting is on, the game type is
                    ' in the listed set and this call reaches the snowball number. WaitToComplete
                    ' blocks until the sound ends, so it finishes before the number is spoken.
                    If My.Settings.PlayFinalSnowballWav = True Then
                        Select Case My.Settings.GameType
                            Case 1, 2, 3, 7, 17, 18, 19, 20, 24, 25, 26, 27, 28, 29, 30, 31
                                If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.RegularSnowballNumber Then
                                    If My.Computer.FileSystem.FileExists(PathToVoices & "\FinalSnowball.wav") Then
                                        My.Computer.Audio.Play(PathToVoices & "\FinalSnowball.wav", AudioPlayMode.WaitToComplete)
                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' Same rule as the regular branch, using the quick game types and
                    ' QuickSnowballNumber.
                    If My.Settings.PlayFinalSnowballWav = True Then
                        Select Case My.Settings.GameType
                            Case 9, 15, 16
                                If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.QuickSnowballNumber Then
                                    If My.Computer.FileSystem.FileExists(PathToVoices & "\FinalSnowball.wav") Then
                                        My.Computer.Audio.Play(PathToVoices & "\FinalSnowball.wav", AudioPlayMode.WaitToComplete)
                                    End If
                                End If
                        End Select
                    End If
                End If

                If My.Settings.PlayingRegularBingo = True Then
                    If My.Settings.UseSpeech = True Then
                        If RegularVoicesToUse.Count > 0 Then
                            Dim voicesavailable As Integer = RegularVoicesToUse.Count
                            ' Rnd returns a value from 0 up to but not including 1, so Int(Rnd *
                            ' count) + 1 is an index from 1 through count. With 3 voices and Rnd
                            ' 0.7 it is Int(2.1) + 1 = 3. The file is played in the background, so
                            ' the UI carries on while it speaks.
                            Dim whichvoice As Integer = CInt((Int(Rnd() * voicesavailable) + 1))
                            Dim chosenvoice As String = RegularVoicesToUse(whichvoice)

                            If My.Computer.FileSystem.FileExists(PathToVoicesChosen & "\" & chosenvoice & "\" & CurrentNumber & ".wav") Then
                                My.Computer.Audio.Play(PathToVoicesChosen & "\" & chosenvoice & "\" & CurrentNumber & ".wav")
                            End If
                        End If
                    End If
                Else
                    If My.Settings.UseSpeech = True Then
                        If QuickVoicesToUse.Count > 0 Then
                            Dim voicesavailable As Integer = QuickVoicesToUse.Count
                            ' Same selection as the regular branch, over QuickVoicesToUse.
                            Dim whichvoice As Integer = CInt((Int((Rnd() * voicesavailable)) + 1))
                            Dim chosenvoice As String = QuickVoicesToUse(whichvoice)

                            If My.Computer.FileSystem.FileExists(PathToVoicesChosen & "\" & chosenvoice & "\" & CurrentNumber & ".wav") Then
                                My.Computer.Audio.Play(PathToVoicesChosen & "\" & chosenvoice & "\" & CurrentNumber & ".wav")
                            End If
                        End If
                    End If
                End If

                '----------------------------------------------------------------
                If AllAvailableNumbers.Count < 1 Then
                    ' Rechecked after removal: calling the last ball ends the game here, skipping
                    ' the history ribbon, cache update and log write.
                    AllCalled()

                    Exit Sub
                Else
                    GridFlashTimer.Enabled = True
                    ' Formatting is set at the end of the text before appending, so each new entry
                    ' is plain black on white whatever formatting earlier entries had.
                    HistoryRibbonRichTextBox.SelectionStart = HistoryRibbonRichTextBox.TextLength
                    HistoryRibbonRichTextBox.SelectionColor = Color.Black
                    HistoryRibbonRichTextBox.SelectionBackColor = Color.White
                    HistoryRibbonRichTextBox.SelectionFont = New Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)
                    ' The first entry has no separator and later ones are prefixed with a comma.
                    ' The text comes from this form's own label Tag, which was set above.
                    If HistoryRibbonRichTextBox.Text = "" Then
                        HistoryRibbonRichTextBox.AppendText(CStr(CurrentCalledNumberLabel.Tag))
                    Else
                        HistoryRibbonRichTextBox.AppendText(", " & CStr(CurrentCalledNumberLabel.Tag))
                        ' While the ribbon is still one line high (23) and the measured text is
                        ' wider than the box, it grows to 40 to show a second line; it is not
                        ' shrunk again here.
                        If HistoryRibbonRichTextBox.Height = 23 And
                       TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width >
                       HistoryRibbonRichTextBox.Width Then
                            HistoryRibbonRichTextBox.Height = 40
                        End If
                    End If
                End If

                'Update the cache if the total numbers called is greater than or equal to 1.
                If TotalNumbersCalled >= 1 Then
                    ' Runs after each number that does not end the game.
                    UpdateTheCache()
                End If
            End If

            ' Reached only when the call neither fails nor ends the game.
            WriteLog("CallANumberFromBlower", "", False, False, False)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "CallANumberFromBlower", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Event Procedures"

    ''' <summary>
    ''' Each tick swaps every screen's flashing colour between its back and fore colours and applies
    ''' it as the label's ForeColor, which the Paint handler uses while the flasher runs. A screen
    ''' whose two colours are equal does not visibly change.
    ''' </summary>
    Private Sub CurrentNumberFlasher_Tick(sender As Object, e As EventArgs) _
    Handles CurrentNumberFlasher.Tick
        Try
            For Each callerscreen As CallerScreenClass In AllCallerScreens
                With callerscreen

                    If .CurrentCalledNumber_FlashingColor = .CurrentCalledNumber_BackColor Then
                        .CurrentCalledNumber_FlashingColor = .CurrentCalledNumber_ForeColor
                    Else
                        .CurrentCalledNumber_FlashingColor = .CurrentCalledNumber_BackColor
                    End If
                    .CurrentCalledNumberLabel.ForeColor = .CurrentCalledNumber_FlashingColor
                End With

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CurrentNumberFlasher_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the current number centred in the label by hand, using the Tag text rather than the
    ''' label's Text; nothing is drawn before the first call.
    ''' </summary>
    Private Sub CurrentNumberLabel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
    Handles CurrentCalledNumberLabel.Paint
        Try
            If TotalNumbersCalled < 1 Then Exit Sub

            ' The label's parent must be a CallerScreenClass, so each screen paints with its own
            ' label and colours; any other parent raises an exception that the Catch reports.
            Dim parentcallerscreen As CallerScreenClass = CType(CType(sender, Label).Parent, CallerScreenClass)
            ' Gets the width of the text 
            Dim CurrentNumberTextSize As New SizeF With {
        .Width = e.Graphics.MeasureString(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(),
                                          parentcallerscreen.CurrentCalledNumberLabel.Font,
                                          New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic).Width
    }

            Dim brush As SolidBrush
            Dim Gradientbrush As LinearGradientBrush
            Dim CurrentNoLabelPoint As New Point

            ' Width is measured with the same typographic format used when drawing, so the
            ' centring matches the drawn text; a 300-wide label and 180-wide text give X = 60.
            CurrentNoLabelPoint.X = CInt((parentcallerscreen.CurrentCalledNumberLabel.Width - CurrentNumberTextSize.Width) / 2)
            'gets the text height of the text
            CurrentNumberTextSize.Height = TextRenderer.MeasureText(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(), parentcallerscreen.CurrentCalledNumberLabel.Font, New Size(Integer.MaxValue, Integer.MaxValue)).Height
            'Setting the vertical point that the text is to be drawn at so that it appears in the centre of the Label
            Dim AdjustTopBy As Integer = CInt(CurrentNumberTextSize.Height * 0.03)
            ' Height comes from TextRenderer, which includes padding, and the text is raised by 3
            ' percent of that height. For a label 260 high and text 200 high, (260 - 200) / 2 =
            ' 30, minus 6, gives Y = 24.
            CurrentNoLabelPoint.Y = CInt((parentcallerscreen.CurrentCalledNumberLabel.Height - CurrentNumberTextSize.Height) / 2) - AdjustTopBy

            'used to measure the size of the "88" string which is typically the largest
            Dim StringSize As Size = TextRenderer.MeasureText("88", parentcallerscreen.CurrentCalledNumberLabel.Font, New Size(Integer.MaxValue, Integer.MaxValue))
            'needed to draw the ball
            Dim textsize As New SizeF With {.Height = StringSize.Height, .Width = e.Graphics.MeasureString("88", parentcallerscreen.CurrentCalledNumberLabel.Font, New Size(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic).Width}

            ' The gradient spans the whole label, so its shading does not depend on which digits
            ' are drawn.
            Dim FlashRectangle As New RectangleF(0, 0, parentcallerscreen.CurrentCalledNumberLabel.Width, parentcallerscreen.CurrentCalledNumberLabel.Height)

            ' The first screen's flasher decides for every screen. When not flashing, the number
            ' uses the screen's fore colour. While flashing, it uses the label's current
            ' ForeColor, and a Transparent ForeColor makes the snowball gradient transparent too,
            ' so that number blinks in the same way.
            If AllCallerScreens(0).CurrentNumberFlasher.Enabled = False Then
                brush = New SolidBrush(parentcallerscreen.CurrentCalledNumber_ForeColor)
                Gradientbrush = New LinearGradientBrush(FlashRectangle, Color.Red, Color.DarkRed, LinearGradientMode.Vertical)
            Else
                brush = New SolidBrush(parentcallerscreen.CurrentCalledNumberLabel.ForeColor)
                If parentcallerscreen.CurrentCalledNumberLabel.ForeColor = Color.Transparent Then
                    Gradientbrush = New LinearGradientBrush(FlashRectangle, Color.Transparent,
                                                            Color.Transparent, LinearGradientMode.Vertical)
                Else
                    Gradientbrush = New LinearGradientBrush(FlashRectangle, Color.Red, Color.DarkRed, LinearGradientMode.Vertical)
                End If
            End If

            'Draws the ellipse around the called number which is then filled by the relevant colour for the bingo game type
            If My.Settings.PlayingRegularBingo = False Then
                ' Only quick games draw the ellipse. It is sized from "88", not from the number
                ' itself, so it is the same size for one- and two-digit numbers.
                Dim EllipseTopCorner As New Point
                Dim EllipseFillBrush As Brush
                Dim Ellipse1Pen As New Pen(Color.Black, 2)
                Dim EllipseWidthProportionOfText As Double = 0.97 ' Set to reduce the width of the ellipse to this proportion of the text width
                Dim EllipseHeightProportionOfText As Double = 0.19 ' Set to reduce the height of the ellipse to this proportion of the text height

                'establish the top left corner of the ellipse
                EllipseTopCorner.X = CInt(parentcallerscreen.CurrentCalledNumberLabel.Width / 2 -
                                          textsize.Width * EllipseWidthProportionOfText / 2)

                ' Worked example: a label 200 high and text 160 high give 100 + 49.6 - 15.2 =
                ' 134.4, so Y = 134. The limit is CInt(200 - 30.4) = 170, so no clamp applies; had
                ' Y reached 170 it would become CInt(168.6) = 169.
                EllipseTopCorner.Y = CInt(parentcallerscreen.CurrentCalledNumberLabel.Height / 2 +
                                          textsize.Height * 0.31 -
                                          textsize.Height * EllipseHeightProportionOfText / 2)

                'This ensures the ellipse is not drawn off the bottom of the label
                If EllipseTopCorner.Y >= CInt(parentcallerscreen.CurrentCalledNumberLabel.Height -
                                            textsize.Height * EllipseHeightProportionOfText) Then _
                EllipseTopCorner.Y = CInt(parentcallerscreen.CurrentCalledNumberLabel.Height -
                                       textsize.Height * EllipseHeightProportionOfText - 1)

                'Selects the relevant colour for the ellipse
                Select Case CurrentNumber
                    ' Colour bands by number: 1-20, 21-40 and 41-60 each have their own colour,
                    ' and anything above 60 or below 1 uses WhiteSmoke.
                    Case 1 To 20
                        EllipseFillBrush = Brushes.Coral

                    Case 21 To 40
                        EllipseFillBrush = Brushes.Yellow

                    Case 41 To 60
                        EllipseFillBrush = Brushes.LightSkyBlue

                    Case Else
                        EllipseFillBrush = Brushes.WhiteSmoke
                End Select

                ' Fill then outline, both before the text, so the number is drawn on top of the
                ' ellipse. The shared Brushes objects are not disposed; only the pen created here
                ' is released afterwards.
                e.Graphics.FillEllipse(EllipseFillBrush, EllipseTopCorner.X, EllipseTopCorner.Y,
                                       CInt(textsize.Width * EllipseWidthProportionOfText),
                                       CInt(textsize.Height * EllipseHeightProportionOfText))
                e.Graphics.DrawEllipse(Ellipse1Pen, EllipseTopCorner.X, EllipseTopCorner.Y,
                                       CInt(textsize.Width * EllipseWidthProportionOfText),
                                       CInt(textsize.Height * EllipseHeightProportionOfText))
                Ellipse1Pen.Dispose()
            End If

            'Draw the current called number text
            If My.Settings.PlayingRegularBingo = True Then
                ' Regular Snowball
                If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.RegularSnowballNumber Then

                    ' On the snowball call the number uses the red gradient (or the transparent
                    ' one while the flash is off); every other call uses the solid brush.
                    e.Graphics.DrawString(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(), parentcallerscreen.CurrentCalledNumberLabel.Font, Gradientbrush, CType(CurrentNoLabelPoint, PointF), StringFormat.GenericTypographic)
                Else

                    e.Graphics.DrawString(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(), parentcallerscreen.CurrentCalledNumberLabel.Font, brush, CType(CurrentNoLabelPoint, PointF), StringFormat.GenericTypographic)
                End If
            Else
                ' Quick Game
                If My.Settings.SnowballGame And TotalNumbersCalled = My.Settings.QuickSnowballNumber Then

                    ' Quick games use the same rule, against QuickSnowballNumber.
                    e.Graphics.DrawString(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(), parentcallerscreen.CurrentCalledNumberLabel.Font, Gradientbrush, CType(CurrentNoLabelPoint, PointF), StringFormat.GenericTypographic)
                Else

                    e.Graphics.DrawString(parentcallerscreen.CurrentCalledNumberLabel.Tag.ToString(), parentcallerscreen.CurrentCalledNumberLabel.Font, brush, CType(CurrentNoLabelPoint, PointF), StringFormat.GenericTypographic)
                End If
            End If
            ' Both brushes are created on every paint, so both are disposed once the text is
            ' drawn.
            brush.Dispose()
            Gradientbrush.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "CurrentNumberLabel_Paint", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub TicketLabel_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
                                 Handles TicketLabel.Paint
        Try
            ' Draws TicketBitmap at the label's top-left corner, not stretched to fit the label.
            e.Graphics.DrawImage(TicketBitmap, 0, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TicketLabel_Paint", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub StopDoubleClickTimer_Tick(sender As Object, e As EventArgs) _
    Handles StopDoubleClickTimer.Tick
        Try
            ' Turns the timer off on its first tick, so each time it is enabled it stays on for
            ' one interval.
            StopDoubleClickTimer.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "StopDoubleClickTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region
End Class
