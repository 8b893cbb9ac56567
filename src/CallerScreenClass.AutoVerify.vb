' Recomputes how close every ticket is to winning the current game after a bingo number is called
' or taken back, then acts on the result. The first pass finds the one cell holding that number on
' each ticket, flips its marked flag and moves that line's marked-cell count by one. The second
' pass is chosen by the game tag. It turns those counts into a per-ticket shortfall and hands it
' to AutoVerify_UpdateVariables, along with the counters and ticket collections that were reset
' between the passes. Those shared results are then written into the result labels, the call is
' timed against a running average, and auto-stop may fill the serial box and press the claim
' button. The order matters: scoring reads only the counts that the first pass has just updated.
Imports Microsoft
Partial Public Class CallerScreenClass
    Inherits Form

    ''' <summary>
    ''' theCurrentNumber is the ball value to look for on the tickets. AddingNewNumber True marks it
    ''' and False unmarks it. The marked flags and HowMany counts are kept incrementally rather than
    ''' rebuilt, so callers must add each number once and take back only numbers that were added. On
    ''' 90-ball tickets, and on the yellow, blue and white 80-ball lines, a matching cell moves its
    ''' count by one on every call with no look at the flag it already holds.
    ''' </summary>
    Private Sub AutoVerify(ByVal theCurrentNumber As Integer, ByVal AddingNewNumber As Boolean)

        ' Every step sits inside one Try. An exception anywhere abandons the rest of the pass,
        ' leaving labels, counters and collections as far as they got, and the message is reported
        ' in a box at the end.
        Try
            'note if AddingNewNumber=False we are un-marking that number on all tickets
            If Not FawnResultsPanel.Visible Then FawnResultsPanel.Visible = True
            ' The label is overwritten at the start of each call. It only gets its Finished and
            ' timing lines appended at the end, when TotalNumbersCalled is above zero.
            AnalyzeLabel.Text = "Analyzing data for number " & CStr(theCurrentNumber) & "..." & vbNewLine
            ' The stopwatch is reset before Start so the measured time covers only this call and
            ' not any earlier one.
            verifyStopwatch.Reset()
            verifyStopwatch.Start()
            ' J mirrors the For Each position so the edited copy can be stored back into the same
            ' array slot. It must advance once per ticket whether or not the number was found on
            ' it.
            Dim J As Integer = 0
            'NOTE: winners not verified in this procedure, so
            'incomplete list of Counts

            'FIRST, loop through the 3 or 6 or 90 by 2, and update
            'both the Marked arrays (booleans) and the HowMany bytes
            If My.Settings.PlayingRegularBingo Then

                ' 90-ball tickets have three lines of nine columns. A number sits on at most one
                ' line, so the ElseIf chain below stops at the first line that contains it and
                ' never checks the others.
                For Each ThisTicket90 In AllTickets90Array
                    ' Edits are made on EditedTicket and then assigned back to
                    ' AllTickets90Array(J), because assigning to the loop variable ThisTicket90
                    ' would not put anything into the array.
                    Dim EditedTicket As Ticket90Structure = ThisTicket90

                    ' Contains only tells which line holds the number. The inner loop then finds
                    ' its column so that the matching flag index can be set.
                    If ThisTicket90.TopLineCellNumbers.Contains(theCurrentNumber) Then

                        ' Byte loop over the nine columns, 0 to 8. Example: if number 47 sits in
                        ' column 4 of the top line, WhichCellsMarkedOnTopLine(4) is set and
                        ' HowManyCellsMarkedOnTopLine goes up by one.
                        For i As Byte = 0 To 8
                            If ThisTicket90.TopLineCellNumbers(i) = theCurrentNumber Then
                                ' A take-back clears the same flag and lowers the same count, so
                                ' one add followed by one take-back leaves the ticket as it was.
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnTopLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnTopLine += 1
                                Else
                                    EditedTicket.WhichCellsMarkedOnTopLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnTopLine -= 1
                                End If
                                ' The copy is stored back and the column scan stops, because a
                                ' number occupies one cell per line.
                                AllTickets90Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    ElseIf ThisTicket90.MiddleLineCellNumbers.Contains(theCurrentNumber) Then
                        ' Same column search for the middle line, used only when the top line
                        ' lacked the number.
                        For i As Byte = 0 To 8
                            If ThisTicket90.MiddleLineCellNumbers(i) = theCurrentNumber Then
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnMiddleLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnMiddleLine += 1
                                Else
                                    EditedTicket.WhichCellsMarkedOnMiddleLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnMiddleLine -= 1
                                End If
                                AllTickets90Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    ElseIf ThisTicket90.BottomLineCellNumbers.Contains(theCurrentNumber) Then
                        ' Same column search for the bottom line, reached only when neither the
                        ' top nor the middle line had the number.
                        For i As Byte = 0 To 8
                            If ThisTicket90.BottomLineCellNumbers(i) = theCurrentNumber Then
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnBottomLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnBottomLine += 1
                                Else
                                    EditedTicket.WhichCellsMarkedOnBottomLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnBottomLine -= 1
                                End If
                                AllTickets90Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    End If
                    ' Advance the slot index in step with For Each, including for tickets where
                    ' nothing changed.
                    J += 1
                Next

            Else
                'Playing 80ball Bingo

                For Each ThisTicket80 In AllTickets80Array
                    ' An 80-ball ticket is a 4x4 grid read two ways: the colour lines (Red,
                    ' Yellow, Blue, White) and the positional lines (Top, Second, Third, Bottom).
                    ' Colour line c cell i is the same square as positional line i cell c, so each
                    ' mark updates one colour count and one positional count. As a result, the
                    ' four colour counts and the four positional counts always have equal sums.
                    Dim EditedTicket As Ticket80Structure = ThisTicket80

                    ' Red is colour index 0, so its cell i maps to column 0 of positional line i.
                    If ThisTicket80.RedLineCellNumbers.Contains(theCurrentNumber) Then

                        For i As Byte = 0 To 3
                            If ThisTicket80.RedLineCellNumbers(i) = theCurrentNumber Then
                                ' Only the red line has this test. It skips the work when the flag
                                ' already equals the requested state, so a repeated add or
                                ' take-back leaves the red and positional counts alone. In that
                                ' case there is no write-back and the loop simply finds no other
                                ' match.
                                If ThisTicket80.WhichCellsMarkedOnRedLine(i) <> AddingNewNumber Then 'only do this when the mark changes
                                    If AddingNewNumber Then
                                        EditedTicket.WhichCellsMarkedOnRedLine(i) = True
                                        EditedTicket.HowManyCellsMarkedOnRedLine += 1

                                        'add 1 to HowMany in other lines of this column

                                        Select Case i
                                            ' Case i picks the positional line, so red cells 0, 1,
                                            ' 2 and 3 land at index 0 of Top, Second, Third and
                                            ' Bottom. Case Else can only be i = 3, because the
                                            ' loop stops at 3. Example: red cell 2 sets
                                            ' ThirdLine(0).
                                            Case 0
                                                EditedTicket.WhichCellsMarkedOnTopLine(0) = True
                                                EditedTicket.HowManyCellsMarkedOnTopLine += 1
                                            Case 1
                                                EditedTicket.WhichCellsMarkedOnSecondLine(0) = True
                                                EditedTicket.HowManyCellsMarkedOnSecondLine += 1
                                            Case 2
                                                EditedTicket.WhichCellsMarkedOnThirdLine(0) = True
                                                EditedTicket.HowManyCellsMarkedOnThirdLine += 1
                                            Case Else
                                                EditedTicket.WhichCellsMarkedOnBottomLine(0) = True
                                                EditedTicket.HowManyCellsMarkedOnBottomLine += 1
                                        End Select
                                    Else
                                        ' A take-back mirrors the add path, lowering the same
                                        ' colour and positional counts so their sums stay equal.
                                        EditedTicket.WhichCellsMarkedOnRedLine(i) = False
                                        EditedTicket.HowManyCellsMarkedOnRedLine -= 1
                                        Select Case i
                                            Case 0
                                                EditedTicket.WhichCellsMarkedOnTopLine(0) = False
                                                EditedTicket.HowManyCellsMarkedOnTopLine -= 1
                                            Case 1
                                                EditedTicket.WhichCellsMarkedOnSecondLine(0) = False
                                                EditedTicket.HowManyCellsMarkedOnSecondLine -= 1
                                            Case 2
                                                EditedTicket.WhichCellsMarkedOnThirdLine(0) = False
                                                EditedTicket.HowManyCellsMarkedOnThirdLine -= 1
                                            Case Else
                                                EditedTicket.WhichCellsMarkedOnBottomLine(0) = False
                                                EditedTicket.HowManyCellsMarkedOnBottomLine -= 1
                                        End Select
                                    End If
                                    ' The copy is only stored back when the flag actually changed.
                                    ' Exit For sits inside the change test for the same reason.
                                    AllTickets80Array(J) = EditedTicket
                                    Exit For
                                End If
                            End If
                        Next

                    ElseIf ThisTicket80.YellowLineCellNumbers.Contains(theCurrentNumber) Then
                        ' Yellow is colour index 1, so its cell i becomes column 1 of positional
                        ' line i. Example: yellow cell 3 marks BottomLine(1).
                        For i As Byte = 0 To 3
                            If ThisTicket80.YellowLineCellNumbers(i) = theCurrentNumber Then
                                ' Unlike red, there is no prior-flag comparison here, so the
                                ' counts change whenever the number matches a yellow cell.
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnYellowLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnYellowLine += 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(1) = True
                                            EditedTicket.HowManyCellsMarkedOnTopLine += 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(1) = True
                                            EditedTicket.HowManyCellsMarkedOnSecondLine += 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(1) = True
                                            EditedTicket.HowManyCellsMarkedOnThirdLine += 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(1) = True
                                            EditedTicket.HowManyCellsMarkedOnBottomLine += 1
                                    End Select
                                Else
                                    EditedTicket.WhichCellsMarkedOnYellowLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnYellowLine -= 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(1) = False
                                            EditedTicket.HowManyCellsMarkedOnTopLine -= 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(1) = False
                                            EditedTicket.HowManyCellsMarkedOnSecondLine -= 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(1) = False
                                            EditedTicket.HowManyCellsMarkedOnThirdLine -= 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(1) = False
                                            EditedTicket.HowManyCellsMarkedOnBottomLine -= 1
                                    End Select
                                End If
                                ' The copy is stored back and the scan ends; yellow holds the
                                ' number in just one cell.
                                AllTickets80Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    ElseIf ThisTicket80.BlueLineCellNumbers.Contains(theCurrentNumber) Then
                        ' Blue is colour index 2, so its cell i writes column 2 of positional line
                        ' i. Example: blue cell 0 sets TopLine(2).
                        For i As Byte = 0 To 3
                            If ThisTicket80.BlueLineCellNumbers(i) = theCurrentNumber Then
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnBlueLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnBlueLine += 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(2) = True
                                            EditedTicket.HowManyCellsMarkedOnTopLine += 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(2) = True
                                            EditedTicket.HowManyCellsMarkedOnSecondLine += 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(2) = True
                                            EditedTicket.HowManyCellsMarkedOnThirdLine += 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(2) = True
                                            EditedTicket.HowManyCellsMarkedOnBottomLine += 1
                                    End Select
                                Else
                                    EditedTicket.WhichCellsMarkedOnBlueLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnBlueLine -= 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(2) = False
                                            EditedTicket.HowManyCellsMarkedOnTopLine -= 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(2) = False
                                            EditedTicket.HowManyCellsMarkedOnSecondLine -= 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(2) = False
                                            EditedTicket.HowManyCellsMarkedOnThirdLine -= 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(2) = False
                                            EditedTicket.HowManyCellsMarkedOnBottomLine -= 1
                                    End Select
                                End If
                                ' The updated ticket goes back into slot J of the 80-ball array.
                                AllTickets80Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    ElseIf ThisTicket80.WhiteLineCellNumbers.Contains(theCurrentNumber) Then
                        ' White is colour index 3, so its cell i writes column 3 of positional
                        ' line i. Example: white cell 1 sets SecondLine(3).
                        For i As Byte = 0 To 3
                            If ThisTicket80.WhiteLineCellNumbers(i) = theCurrentNumber Then
                                If AddingNewNumber Then
                                    EditedTicket.WhichCellsMarkedOnWhiteLine(i) = True
                                    EditedTicket.HowManyCellsMarkedOnWhiteLine += 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(3) = True
                                            EditedTicket.HowManyCellsMarkedOnTopLine += 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(3) = True
                                            EditedTicket.HowManyCellsMarkedOnSecondLine += 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(3) = True
                                            EditedTicket.HowManyCellsMarkedOnThirdLine += 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(3) = True
                                            EditedTicket.HowManyCellsMarkedOnBottomLine += 1
                                    End Select
                                Else
                                    EditedTicket.WhichCellsMarkedOnWhiteLine(i) = False
                                    EditedTicket.HowManyCellsMarkedOnWhiteLine -= 1
                                    Select Case i
                                        Case 0
                                            EditedTicket.WhichCellsMarkedOnTopLine(3) = False
                                            EditedTicket.HowManyCellsMarkedOnTopLine -= 1
                                        Case 1
                                            EditedTicket.WhichCellsMarkedOnSecondLine(3) = False
                                            EditedTicket.HowManyCellsMarkedOnSecondLine -= 1
                                        Case 2
                                            EditedTicket.WhichCellsMarkedOnThirdLine(3) = False
                                            EditedTicket.HowManyCellsMarkedOnThirdLine -= 1
                                        Case Else
                                            EditedTicket.WhichCellsMarkedOnBottomLine(3) = False
                                            EditedTicket.HowManyCellsMarkedOnBottomLine -= 1
                                    End Select
                                End If
                                ' The copy is stored back; white is the last colour line tried in
                                ' the chain.
                                AllTickets80Array(J) = EditedTicket
                                Exit For
                            End If
                        Next

                    End If
                    ' The index advances once per 80-ball ticket to stay aligned with For Each.
                    J += 1
                Next
            End If

            'SECOND, loop through the 3 or 6 or 90 by 2 again,
            'and now update the variables of how many we 
            'still need per ticket. FIRST reset them to zero

            FiveOrMoreNeeded = 0
            ' The counters are zeroed before scoring so this call's tallies replace the previous
            ' call's rather than adding to them. The labels built below read them back.
            FourNeeded = 0
            ThreeNeeded = 0
            TwoNeeded = 0
            OneNeeded = 0
            ZeroNeeded = 0

            ' The result collections are cleared for the same reason.
            ' PreviousWinningTicketsCollection is not cleared, so already-claimed winners carry
            ' over from call to call.
            WinningTickets.Clear()
            OneNumberNeededTickets.Clear()
            LPS_NotEliminatedCollection.Clear()

            'LOOP 1 -----------------------------
            Select Case CurrentGameLabel.Tag.ToString
                ' The game is chosen by comparing the text of CurrentGameLabel's tag with the
                ' setting strings. A tag that matches no case scores no tickets and leaves every
                ' counter at zero. Each case works out NeedThisMany, the number of further marks a
                ' ticket needs for that pattern, where zero means the ticket already wins.
                Case My.Settings.strAnyLineAcross

                    For Each ThisTicket90 In AllTickets90Array
                        ' Any line: the fullest of the three lines decides. Example: top 3, middle
                        ' 4 and bottom 2 give HowMany 4 and NeedThisMany 1, since a 90-ball line
                        ' holds five numbers.
                        Dim HowMany As Integer = ThisTicket90.HowManyCellsMarkedOnTopLine
                        If (ThisTicket90.HowManyCellsMarkedOnMiddleLine > HowMany) Then
                            HowMany = ThisTicket90.HowManyCellsMarkedOnMiddleLine
                        End If
                        If (ThisTicket90.HowManyCellsMarkedOnBottomLine > HowMany) Then
                            HowMany = ThisTicket90.HowManyCellsMarkedOnBottomLine
                        End If
                        Dim NeedThisMany As Integer = 5 - HowMany

                        ' Only on a take-back does a ticket that is now short of the pattern lose
                        ' its entry in PreviousWinningTicketsCollection. That lets auto-stop below
                        ' claim it again if it wins later. The collection is keyed by the serial's
                        ' text, so ToString is used for both Contains and Remove.
                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket90.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket90.SerialNumber.ToString)
                            End If
                        End If

                        ' The shortfall and serial of every ticket in the array, winning or not,
                        ' go to AutoVerify_UpdateVariables.
                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket90.SerialNumber)
                    Next

                Case My.Settings.strAny2LinesAcross

                    For Each ThisTicket90 In AllTickets90Array
                        ' Two lines: RowWinner1 and RowWinner2 end up as the largest and second
                        ' largest of the three line counts. Example: top 5, middle 3, bottom 4.
                        ' The first test leaves 5 and 3; bottom 4 is not above 5 but is above 3,
                        ' so RowWinner2 becomes 4 and the two best lines sum to 9.
                        Dim RowWinner1 As Integer = ThisTicket90.HowManyCellsMarkedOnTopLine
                        Dim RowWinner2 As Integer = ThisTicket90.HowManyCellsMarkedOnMiddleLine
                        If (RowWinner2 > RowWinner1) Then
                            RowWinner1 = ThisTicket90.HowManyCellsMarkedOnMiddleLine
                            RowWinner2 = ThisTicket90.HowManyCellsMarkedOnTopLine
                        End If
                        If (ThisTicket90.HowManyCellsMarkedOnBottomLine > RowWinner1) Then
                            RowWinner2 = RowWinner1
                            RowWinner1 = ThisTicket90.HowManyCellsMarkedOnBottomLine
                        ElseIf (ThisTicket90.HowManyCellsMarkedOnBottomLine > RowWinner2) Then
                            RowWinner2 = ThisTicket90.HowManyCellsMarkedOnBottomLine
                        End If

                        ' The required total is read from FlashBoardBorderWidth, so the shortfall
                        ' is that value minus the two best lines.
                        Dim NeedThisMany As Integer = FlashBoardBorderWidth - (RowWinner1 + RowWinner2)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket90.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket90.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket90.SerialNumber)
                    Next

                Case My.Settings.strFullHouse

                    ' Full house is the only case that looks at the ball type. Every other case
                    ' reads a single array, either 90-ball or 80-ball.
                    If My.Settings.PlayingRegularBingo Then
                        For Each ThisTicket90 In AllTickets90Array

                            'Tabulate numbers on card to see if winner or if they still
                            'need some cells marked to be a winner
                            Dim HowMany As Integer = ThisTicket90.HowManyCellsMarkedOnTopLine + ThisTicket90.HowManyCellsMarkedOnMiddleLine + ThisTicket90.HowManyCellsMarkedOnBottomLine
                            ' A 90-ball ticket holds 15 numbers, five per line. Example: 4 + 5 + 5
                            ' marked gives NeedThisMany 1.
                            Dim NeedThisMany As Integer = 15 - HowMany

                            If NeedThisMany > 0 And Not AddingNewNumber Then
                                'number was taken back, or called-back number has not been called
                                'remove from previous winners
                                If PreviousWinningTicketsCollection.Contains(ThisTicket90.SerialNumber.ToString) Then
                                    PreviousWinningTicketsCollection.Remove(ThisTicket90.SerialNumber.ToString)
                                End If
                            End If

                            AutoVerify_UpdateVariables(NeedThisMany, ThisTicket90.SerialNumber)
                        Next
                    Else
                        For Each ThisTicket80 In AllTickets80Array
                            ' Only the colour counts are summed. The positional counts cover the
                            ' same squares, so adding both would count each mark twice.
                            Dim HowMany As Integer = ThisTicket80.HowManyCellsMarkedOnRedLine + ThisTicket80.HowManyCellsMarkedOnYellowLine + ThisTicket80.HowManyCellsMarkedOnBlueLine + ThisTicket80.HowManyCellsMarkedOnWhiteLine

                            ' The 4x4 grid has 16 squares, so a full card needs 16 marks.
                            Dim NeedThisMany As Integer = 16 - HowMany

                            If NeedThisMany > 0 And Not AddingNewNumber Then
                                'number was taken back, or called-back number has not been called
                                'remove from previous winners
                                If PreviousWinningTicketsCollection.Contains(ThisTicket80.SerialNumber.ToString) Then
                                    PreviousWinningTicketsCollection.Remove(ThisTicket80.SerialNumber.ToString)
                                End If
                            End If

                            AutoVerify_UpdateVariables(NeedThisMany, ThisTicket80.SerialNumber)
                        Next
                    End If

                Case My.Settings.strFourCorners
                    ' These are declared outside the ticket loop, so a corner column keeps its
                    ' value from the previous ticket unless the searches below overwrite it.
                    Dim UpperLeftCell As Integer
                    Dim UpperRightCell As Integer
                    Dim LowerLeftCell As Integer
                    Dim LowerRightCell As Integer

                    For Each ThisTicket In AllTickets90Array

                        'need to find the first and last non-zero cells on top and bottom lines
                        For k = 0 To 4
                            ' The Integer cell value is read as a Boolean, so any non-zero number
                            ' counts as filled. This finds the leftmost filled column among 0 to
                            ' 4.
                            If ThisTicket.TopLineCellNumbers(k) Then
                                UpperLeftCell = k
                                Exit For
                            End If
                        Next
                        ' Scans from column 8 down to 4 for the rightmost filled cell. Example: a
                        ' top line filled in columns 1, 3, 4, 6 and 8 gives corner columns 1 and
                        ' 8.
                        For k = 8 To 4 Step -1
                            If ThisTicket.TopLineCellNumbers(k) Then
                                UpperRightCell = k
                                Exit For
                            End If
                        Next
                        ' The same left-to-right search runs on the bottom line for the lower-left
                        ' corner.
                        For k = 0 To 4
                            If ThisTicket.BottomLineCellNumbers(k) Then
                                LowerLeftCell = k
                                Exit For
                            End If
                        Next
                        ' The same right-to-left search runs on the bottom line for the
                        ' lower-right corner.
                        For k = 8 To 4 Step -1
                            If ThisTicket.BottomLineCellNumbers(k) Then
                                LowerRightCell = k
                                Exit For
                            End If
                        Next

                        Dim HowManyAreMarked As Integer = 0
                        Dim HowManyBottomAreMarked As Integer = 0

                        ' Each located corner whose flag is marked adds one. Top and bottom are
                        ' tallied separately but only their sum is used.
                        If ThisTicket.WhichCellsMarkedOnTopLine(UpperLeftCell) Then
                            HowManyAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnTopLine(UpperRightCell) Then
                            HowManyAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnBottomLine(LowerLeftCell) Then
                            HowManyBottomAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnBottomLine(LowerRightCell) Then
                            HowManyBottomAreMarked += 1
                        End If

                        ' Four corners in total. Example: three corners marked leaves NeedThisMany
                        ' 1.
                        Dim NeedThisMany As Integer = 4 - (HowManyAreMarked + HowManyBottomAreMarked)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strPyramid

                    For Each ThisTicket In AllTickets90Array

                        ' Pyramid needs at least 1 mark on top, 2 in the middle and 3 on the
                        ' bottom. Only lines below their quota add to the shortfall, and extra
                        ' marks on one line do not make up for another. Example: top 0, middle 1,
                        ' bottom 4 gives 1 + 1 + 0 = 2.
                        Dim NeedThisMany As Integer = 0
                        If ThisTicket.HowManyCellsMarkedOnTopLine < 1 Then NeedThisMany += 1
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine < 2 Then NeedThisMany += 2 - ThisTicket.HowManyCellsMarkedOnMiddleLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnBottomLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strUpsideDownPyramid

                    For Each ThisTicket In AllTickets90Array
                        ' Inverted quotas of 3, 2 and 1. Example: top 2, middle 2, bottom 0 gives
                        ' 1 + 0 + 1 = 2.
                        Dim NeedThisMany As Integer = 0
                        If ThisTicket.HowManyCellsMarkedOnTopLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnTopLine
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine < 2 Then NeedThisMany += 2 - ThisTicket.HowManyCellsMarkedOnMiddleLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine < 1 Then NeedThisMany += 1

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strAnyTenNumbers

                    For Each ThisTicket In AllTickets90Array

                        ' Any ten counts every mark on the ticket, whatever the line. The target
                        ' comes from FlashBoardBorderWidth: if it held 10 and the ticket had 7
                        ' marks, NeedThisMany would be 3.
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnTopLine + ThisTicket.HowManyCellsMarkedOnMiddleLine + ThisTicket.HowManyCellsMarkedOnBottomLine
                        Dim NeedThisMany As Integer = FlashBoardBorderWidth - HowMany

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strLastPersonStanding

                    ' Last person standing works in reverse: a ticket survives only while it has
                    ' no marks at all. Survivors raise ZeroNeeded directly and join
                    ' LPS_NotEliminatedCollection. AutoVerify_UpdateVariables is never called
                    ' here, so no ticket is tallied into the other counters.
                    For Each ThisTicket In AllTickets90Array
                        'Tabulate numbers on card to see if card is eliminated
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnTopLine + ThisTicket.HowManyCellsMarkedOnMiddleLine + ThisTicket.HowManyCellsMarkedOnBottomLine

                        ' The two range tests are joined by Or inside the parentheses and then
                        ' combined with AndAlso, so a serial inside either in-play range qualifies
                        ' as long as it has no marks.
                        If ((ThisTicket.SerialNumber >= LowestSerialNumberInPlay And ThisTicket.SerialNumber <= HighestSerialNumberInPlay) _
                        Or (ThisTicket.SerialNumber >= LowestSerialNumber2InPlay And ThisTicket.SerialNumber <= HighestSerialNumber2InPlay)) _
                        AndAlso HowMany = 0 Then
                            ZeroNeeded += 1
                            ' The serial's text is the key. Collection.Add throws on a key already
                            ' present, so a serial that appears twice in the array would end in
                            ' the Catch block.
                            LPS_NotEliminatedCollection.Add(ThisTicket.SerialNumber, CStr(ThisTicket.SerialNumber))

                        End If
                    Next

                Case My.Settings.strAnyLineFourCornersOrFourInnerSquares

                    For Each ThisTicket In AllTickets80Array
                        ' Starts with the fullest straight line among all eight lines of the 4x4
                        ' grid, colour and positional alike.
                        Dim RowWinner1 As Integer = ThisTicket.HowManyCellsMarkedOnRedLine
                        If ThisTicket.HowManyCellsMarkedOnYellowLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnYellowLine
                        If ThisTicket.HowManyCellsMarkedOnBlueLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnBlueLine
                        If ThisTicket.HowManyCellsMarkedOnWhiteLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnWhiteLine
                        If ThisTicket.HowManyCellsMarkedOnTopLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnTopLine
                        If ThisTicket.HowManyCellsMarkedOnSecondLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnSecondLine
                        If ThisTicket.HowManyCellsMarkedOnThirdLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnThirdLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine > RowWinner1 Then RowWinner1 = ThisTicket.HowManyCellsMarkedOnBottomLine

                        Dim HowMany As Integer = 0
                        ' One diagonal: red 0, yellow 1, blue 2 and white 3, the squares where the
                        ' colour index equals the cell index.
                        If ThisTicket.WhichCellsMarkedOnRedLine(0) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnYellowLine(1) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnBlueLine(2) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnWhiteLine(3) Then HowMany += 1
                        If HowMany > RowWinner1 Then RowWinner1 = HowMany ' count this diagonal

                        HowMany = 0
                        ' The other diagonal: the squares where the colour index plus the cell
                        ' index equals 3.
                        If ThisTicket.WhichCellsMarkedOnRedLine(3) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnYellowLine(2) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnBlueLine(1) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnWhiteLine(0) Then HowMany += 1
                        If HowMany > RowWinner1 Then RowWinner1 = HowMany ' count this diagonal

                        HowMany = 0
                        ' The four corners: cells 0 and 3 of the red and white lines.
                        If ThisTicket.WhichCellsMarkedOnRedLine(0) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnRedLine(3) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnWhiteLine(0) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnWhiteLine(3) Then HowMany += 1
                        If HowMany > RowWinner1 Then RowWinner1 = HowMany ' count the four corners

                        HowMany = 0
                        ' The four inner squares: cells 1 and 2 of the yellow and blue lines.
                        If ThisTicket.WhichCellsMarkedOnYellowLine(1) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnYellowLine(2) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnBlueLine(1) Then HowMany += 1
                        If ThisTicket.WhichCellsMarkedOnBlueLine(2) Then HowMany += 1
                        If HowMany > RowWinner1 Then RowWinner1 = HowMany ' count the four inner squares

                        Dim NeedThisMany As Integer = 4 - RowWinner1

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next


                Case My.Settings.strRedWhiteLines

                    For Each ThisTicket In AllTickets80Array
                        ' Two full colour lines of four squares each make eight. Example: red 4
                        ' and white 3 leave 1.
                        Dim NeedThisMany As Integer = 8 - (ThisTicket.HowManyCellsMarkedOnRedLine + ThisTicket.HowManyCellsMarkedOnWhiteLine)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strYellowBlueLines

                    For Each ThisTicket In AllTickets80Array
                        ' Yellow and blue lines together, eight squares.
                        Dim NeedThisMany As Integer = 8 - (ThisTicket.HowManyCellsMarkedOnYellowLine + ThisTicket.HowManyCellsMarkedOnBlueLine)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strTopBottomLines

                    For Each ThisTicket In AllTickets80Array
                        ' Here the positional top and bottom lines are used rather than colour
                        ' lines, again eight squares.
                        Dim NeedThisMany As Integer = 8 - (ThisTicket.HowManyCellsMarkedOnTopLine + ThisTicket.HowManyCellsMarkedOnBottomLine)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strMiddleLines

                    For Each ThisTicket In AllTickets80Array
                        ' The second and third positional lines, eight squares.
                        Dim NeedThisMany As Integer = 8 - (ThisTicket.HowManyCellsMarkedOnSecondLine + ThisTicket.HowManyCellsMarkedOnThirdLine)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strRedLineOnly

                    For Each ThisTicket In AllTickets80Array
                        ' A single colour line of four squares.
                        Dim NeedThisMany As Integer = 4 - ThisTicket.HowManyCellsMarkedOnRedLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strRedLineFullHouseFreeSquare

                    For Each ThisTicket In AllTickets80Array
                        ' This is scored the same way as red line only: just the red count is
                        ' read.
                        Dim NeedThisMany As Integer = 4 - ThisTicket.HowManyCellsMarkedOnRedLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strFullHouseFreeSquare

                    For Each ThisTicket In AllTickets80Array
                        ' The same 16-square colour sum as the 80-ball branch of full house.
                        Dim NeedThisMany As Integer = 16 - (ThisTicket.HowManyCellsMarkedOnRedLine + ThisTicket.HowManyCellsMarkedOnYellowLine + ThisTicket.HowManyCellsMarkedOnBlueLine + ThisTicket.HowManyCellsMarkedOnWhiteLine)

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strTopLine
                    For Each ThisTicket In AllTickets90Array
                        ' A single 90-ball line of five numbers; only the top count is read.
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnTopLine
                        Dim NeedThisMany As Integer = 5 - HowMany

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strMiddleLine
                    For Each ThisTicket In AllTickets90Array
                        ' The middle line alone; the other two line counts are ignored.
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnMiddleLine
                        Dim NeedThisMany As Integer = 5 - HowMany

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strBottomLine
                    For Each ThisTicket In AllTickets90Array
                        ' The bottom line alone.
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnBottomLine
                        Dim NeedThisMany As Integer = 5 - HowMany

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strRaceTrack

                    For Each ThisTicket In AllTickets90Array
                        'find first and last filled cells in middle line
                        For k = 0 To 4
                            ' The same non-zero test as four corners: the leftmost filled middle
                            ' column among 0 to 4 goes to MidLeft, and the rightmost among 8 down
                            ' to 4 goes to MidRight.
                            If ThisTicket.MiddleLineCellNumbers(k) Then
                                MidLeft = k
                                Exit For
                            End If
                        Next
                        For k = 8 To 4 Step -1
                            If ThisTicket.MiddleLineCellNumbers(k) Then
                                MidRight = k
                                Exit For
                            End If
                        Next
                        Dim HowManyOnMiddleLine As Integer = 0
                        If ThisTicket.WhichCellsMarkedOnMiddleLine(MidLeft) Then HowManyOnMiddleLine += 1
                        If ThisTicket.WhichCellsMarkedOnMiddleLine(MidRight) Then HowManyOnMiddleLine += 1

                        ' Race track takes the full top and bottom lines plus only the two end
                        ' cells of the middle line, 5 + 5 + 2 = 12. Example: top 5, bottom 4 and
                        ' both middle ends marked give HowMany 11 and NeedThisMany 1.
                        Dim HowMany As Integer = HowManyOnMiddleLine + ThisTicket.HowManyCellsMarkedOnTopLine + ThisTicket.HowManyCellsMarkedOnBottomLine
                        Dim NeedThisMany As Integer = 12 - HowMany

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strAnyLineAndOrFourCorners
                    Dim UpperLeftCell As Integer
                    Dim UpperRightCell As Integer
                    Dim LowerLeftCell As Integer
                    Dim LowerRightCell As Integer

                    For Each ThisTicket In AllTickets90Array
                        'account for any line -- find most marked cells on any line
                        Dim HowMany As Integer = ThisTicket.HowManyCellsMarkedOnTopLine
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine > HowMany Then HowMany = ThisTicket.HowManyCellsMarkedOnMiddleLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine > HowMany Then HowMany = ThisTicket.HowManyCellsMarkedOnBottomLine
                        ' The any-line shortfall is five minus the fullest of the three lines, as
                        ' in the any line case.
                        Dim NeedThisMany_AnyLine As Integer = 5 - HowMany

                        'FOUR CORNERS
                        'need to find the first and last non-zero cells on top and bottom lines
                        For k = 0 To 4
                            If ThisTicket.TopLineCellNumbers(k) Then
                                UpperLeftCell = k
                                Exit For
                            End If
                        Next
                        For k = 8 To 4 Step -1
                            If ThisTicket.TopLineCellNumbers(k) Then
                                UpperRightCell = k
                                Exit For
                            End If
                        Next
                        For k = 0 To 4
                            If ThisTicket.BottomLineCellNumbers(k) Then
                                LowerLeftCell = k
                                Exit For
                            End If
                        Next
                        For k = 8 To 4 Step -1
                            If ThisTicket.BottomLineCellNumbers(k) Then
                                LowerRightCell = k
                                Exit For
                            End If
                        Next

                        Dim HowManyAreMarked As Integer = 0
                        Dim HowManyBottomAreMarked As Integer = 0

                        If ThisTicket.WhichCellsMarkedOnTopLine(UpperLeftCell) Then
                            HowManyAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnTopLine(UpperRightCell) Then
                            HowManyAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnBottomLine(LowerLeftCell) Then
                            HowManyBottomAreMarked += 1
                        End If
                        If ThisTicket.WhichCellsMarkedOnBottomLine(LowerRightCell) Then
                            HowManyBottomAreMarked += 1
                        End If

                        ' The corner shortfall is worked out exactly as in the four corners case.
                        Dim NeedThisMany_FourCorners As Integer = 4 - (HowManyAreMarked + HowManyBottomAreMarked)

                        ' A ticket is dropped from the previous winners only when neither pattern
                        ' is complete. Finishing either one keeps the claim.
                        If (NeedThisMany_AnyLine > 0 And NeedThisMany_FourCorners > 0) And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        ' The ticket is tallied under the smaller shortfall. Example: if any line
                        ' needs 2 and corners need 1, then 1 is passed. On a tie the Else passes
                        ' the corners value, which is the same number.
                        If NeedThisMany_AnyLine < NeedThisMany_FourCorners Then
                            AutoVerify_UpdateVariables(NeedThisMany_AnyLine, ThisTicket.SerialNumber)
                        Else
                            AutoVerify_UpdateVariables(NeedThisMany_FourCorners, ThisTicket.SerialNumber)
                        End If
                    Next

                Case My.Settings.strYellowLineOnly

                    For Each ThisTicket In AllTickets80Array
                        ' The yellow colour line alone, four squares.
                        Dim NeedThisMany As Integer = 4 - ThisTicket.HowManyCellsMarkedOnYellowLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strBlueLineOnly

                    For Each ThisTicket In AllTickets80Array
                        ' The blue colour line alone, four squares.
                        Dim NeedThisMany As Integer = 4 - ThisTicket.HowManyCellsMarkedOnBlueLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strWhiteLineOnly

                    For Each ThisTicket In AllTickets80Array
                        ' The white colour line alone, four squares.
                        Dim NeedThisMany As Integer = 4 - ThisTicket.HowManyCellsMarkedOnWhiteLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                    'new games for version 7.4

                Case My.Settings.strPyramid135

                    For Each ThisTicket In AllTickets90Array


                        ' Quotas of 1, 3 and 5 by line. Example: top 1, middle 2, bottom 5 gives 0
                        ' + 1 + 0 = 1.
                        Dim NeedThisMany As Integer = 0
                        If ThisTicket.HowManyCellsMarkedOnTopLine < 1 Then NeedThisMany += 1
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnMiddleLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine < 5 Then NeedThisMany += 5 - ThisTicket.HowManyCellsMarkedOnBottomLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strUpsideDownPyramid531

                    For Each ThisTicket In AllTickets90Array
                        ' Quotas of 5, 3 and 1. Example: top 4, middle 3, bottom 0 gives 1 + 0 + 1
                        ' = 2.
                        Dim NeedThisMany As Integer = 0
                        If ThisTicket.HowManyCellsMarkedOnTopLine < 5 Then NeedThisMany += 5 - ThisTicket.HowManyCellsMarkedOnTopLine
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnMiddleLine
                        If ThisTicket.HowManyCellsMarkedOnBottomLine < 1 Then NeedThisMany += 1

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

                Case My.Settings.strSandwich313

                    For Each ThisTicket In AllTickets90Array
                        ' Quotas of 3, 1 and 3. Example: top 3, middle 0, bottom 2 gives 0 + 1 + 1
                        ' = 2.
                        Dim NeedThisMany As Integer = 0
                        If ThisTicket.HowManyCellsMarkedOnTopLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnTopLine
                        If ThisTicket.HowManyCellsMarkedOnMiddleLine < 1 Then NeedThisMany += 1
                        If ThisTicket.HowManyCellsMarkedOnBottomLine < 3 Then NeedThisMany += 3 - ThisTicket.HowManyCellsMarkedOnBottomLine

                        If NeedThisMany > 0 And Not AddingNewNumber Then
                            'number was taken back, or called-back number has not been called
                            'remove from previous winners
                            If PreviousWinningTicketsCollection.Contains(ThisTicket.SerialNumber.ToString) Then
                                PreviousWinningTicketsCollection.Remove(ThisTicket.SerialNumber.ToString)
                            End If
                        End If

                        AutoVerify_UpdateVariables(NeedThisMany, ThisTicket.SerialNumber)
                    Next

            End Select

            'now show results

            Dim WinningTicketsString As String = " - Serial Numbers:" & vbNewLine
            ' The Temp strings collect a comma-separated list of serials for the labels. The
            ' matching String versions put one serial per line.
            Dim WinningTicketsTemp As String = " - Serial Numbers (first 10):" & vbNewLine
            Dim OneNumberString As String = "- Serial Numbers:" & vbNewLine
            Dim OneNumberTemp As String = "- Serial Numbers (first 10):" & vbNewLine

            ' Count is used as a Boolean, so zero skips the block. Collection items are numbered
            ' from 1, and the loop stops after FlashBoardBorderWidth entries.
            If OneNumberNeededTickets.Count Then
                For j = 1 To OneNumberNeededTickets.Count
                    If j > FlashBoardBorderWidth Then Exit For

                    OneNumberString &= OneNumberNeededTickets.Item(j).ToString & vbNewLine
                    ' No comma goes before the first serial; every later serial is preceded by
                    ' one.
                    If j = 1 Then
                        OneNumberTemp &= OneNumberNeededTickets.Item(j).ToString
                    Else
                        OneNumberTemp &= ", " & OneNumberNeededTickets.Item(j).ToString
                    End If
                Next
            End If


            ' Winners are listed the same way, with the same cap from FlashBoardBorderWidth.
            If WinningTickets.Count Then
                For j = 1 To WinningTickets.Count
                    If j > FlashBoardBorderWidth Then Exit For

                    WinningTicketsString &= WinningTickets.Item(j).ToString & vbNewLine
                    If j = 1 Then
                        WinningTicketsTemp &= WinningTickets.Item(j).ToString
                    Else
                        WinningTicketsTemp &= ", " & WinningTickets.Item(j).ToString
                    End If
                Next
            End If

            ' Last person standing survivors are appended to the winning strings, capped at 15
            ' entries. In every other game this collection was cleared above and nothing is added
            ' to it, so the block adds nothing.
            If LPS_NotEliminatedCollection.Count Then
                For j = 1 To LPS_NotEliminatedCollection.Count
                    If j > 15 Then Exit For
                    WinningTicketsString &= LPS_NotEliminatedCollection.Item(j).ToString & vbNewLine
                    If j = 1 Then
                        WinningTicketsTemp &= LPS_NotEliminatedCollection.Item(j).ToString
                    Else
                        WinningTicketsTemp &= ", " & LPS_NotEliminatedCollection.Item(j).ToString
                    End If
                Next
            End If

            ' The winner count shown is ZeroNeeded. The list that follows comes from
            ' WinningTickets and, in last person standing, the survivors.
            WinningTicketsLabel.Text = "Winning Tickets = " & ZeroNeeded & vbNewLine & WinningTicketsTemp & vbNewLine
            OneNumberLabel.Text = "Tickets needing 1 number = " & OneNeeded & vbNewLine & OneNumberTemp
            ' The counters reset before scoring fill this block. FiveOrMoreNeeded is shown on the
            ' last line.
            TwoNumbersLabel.Text = "Tickets needing 2 numbers = " & TwoNeeded & vbNewLine & "Tickets needing 3 numbers = " & ThreeNeeded & vbNewLine & "Tickets needing 4 numbers = " & FourNeeded & vbNewLine & "Tickets needing 4+ numbers = " & FiveOrMoreNeeded

            'do time-keeping and display
            verifyStopwatch.Stop()
            Dim ts As TimeSpan = verifyStopwatch.Elapsed
            ' Dividing ticks by TicksPerMillisecond (10,000) gives milliseconds with four
            ' decimals. Example: 12,345 ticks show as 1.2345.
            Dim elapsedTime As String = String.Format("{0:#0.0000}", ts.Ticks / TimeSpan.TicksPerMillisecond)

            'now add numbers to totals
            If TotalNumbersCalled > 0 Then
                ' Guarded by TotalNumbersCalled > 0 because it is the divisor. The average is the
                ' running total of timed ticks over the numbers called so far, rounded to whole
                ' ticks by CLng. Example: 50,000 ticks over 4 numbers gives 12,500 ticks, shown as
                ' 1.2500 ms.
                totalFawnAnalysisTime += ts.Ticks
                averageFawnAnalysisTime = CLng(totalFawnAnalysisTime / TotalNumbersCalled)
                Dim avgElapsedTime As String = String.Format("{0:#0.0000}", averageFawnAnalysisTime / TimeSpan.TicksPerMillisecond)
                AnalyzeLabel.Text &= "Finished" & vbNewLine & "Time taken: " & elapsedTime & " milliseconds" & vbNewLine & "Average time: " & avgElapsedTime & " milliseconds"
            End If

            ' This compares against GameModesModule.strBackwardsGame_LastPersonStanding, not the
            ' setting string used in the scoring Select above.
            If CurrentGameLabel.Tag.ToString = GameModesModule.strBackwardsGame_LastPersonStanding Then

                ' Auto-stop fires only when exactly one unmarked in-range ticket remains and at
                ' least one number has been called. With no survivors, or with two or more,
                ' nothing happens.
                If My.Settings.FAWN_Enabled And My.Settings.AutoStop_Enabled And (LPS_NotEliminatedCollection.Count = 1) And (TotalNumbersCalled > 0) Then
                    ' Item(1) is the sole survivor, since Count is 1.
                    SerialNoInputTextbox.Text = LPS_NotEliminatedCollection.Item(1).ToString

                    ' The serial goes to the Bluetooth port only when it is open and its
                    ' carrier-detect line is held. The message ends with a tilde.
                    If BlueToothSerialPort.IsOpen() Then
                        If BlueToothSerialPort.CDHolding Then BlueToothSerialPort.Write("FAWN_Winning_Number visible = " & LPS_NotEliminatedCollection.Item(1).ToString & "~")
                    End If

                    If My.Settings.FAWN_Play_Sound_on_AutoStop Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    ' Acts as a click on the claim button, with the serial already placed in the
                    ' textbox above.
                    Call ClaimBingoButton_Click(Me, EventArgs.Empty)
                End If
            Else
                'new code 5/27/2017 allowing FAWN to automatically call bingo if one winner found
                If My.Settings.FAWN_Enabled And My.Settings.AutoStop_Enabled _
                And WinningTickets.Count >= 1 And TotalNumbersCalled > 0 Then

                    ' Winners are walked from last to first. Each one not yet in
                    ' PreviousWinningTicketsCollection is added before its claim, so later calls
                    ' skip it unless a take-back removes it. With several new winners the claim
                    ' runs once per ticket, and the textbox ends holding item 1.
                    For k = WinningTickets.Count To 1 Step -1

                        If Not PreviousWinningTicketsCollection.Contains(WinningTickets.Item(k).ToString) Then

                            'new code 5/20/2019 rejected autostop
                            PreviousWinningTicketsCollection.Add(WinningTickets.Item(k), WinningTickets.Item(k).ToString)

                            ' The textbox receives this winner's serial before the claim button
                            ' handler runs.
                            SerialNoInputTextbox.Text = WinningTickets.Item(k).ToString
                            If BlueToothSerialPort.IsOpen() Then
                                If BlueToothSerialPort.CDHolding Then BlueToothSerialPort.Write("FAWN_Winning_Number visible = " & WinningTickets.Item(k).ToString & "~")
                            End If
                            If My.Settings.FAWN_Play_Sound_on_AutoStop Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                            ' The claim runs once for each winner not seen before, inside the loop
                            ' rather than after it.
                            Call ClaimBingoButton_Click(Me, EventArgs.Empty)
                        End If
                    Next k
                End If
            End If


        Catch ex As Exception
            ' The message box uses the method name as its title and an Information icon. The
            ' exception is not rethrown, so the caller continues normally.
            MessageBox.Show(ex.Message, "AutoVerify", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
