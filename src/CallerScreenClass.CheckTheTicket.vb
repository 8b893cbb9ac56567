Partial Public Class CallerScreenClass
    Inherits Form

#Region "Methods"

#Region "Drawing Sheets"

    ''' <summary>
    ''' Redraws the claimed ticket on every caller screen and marks cells whose numbers are in
    ''' NumbersBeenCalled. It then tests the pattern named by CurrentGameLabel.Tag and shows a
    ''' winner, false-claim or snowball result. Ticket cells and the serial number always come from
    ''' AllCallerScreens(0), so every screen shows the same ticket. WinningPattern is a field, and
    ''' after the loop it holds the result of the last screen drawn, with 0 meaning no win.
    ''' </summary>
    Public Sub CheckTheTicket()

        ' An exception shows a message box and ends the loop, so screens after the failing one are
        ' not redrawn on this call.
        Try
            ' CheckSNButton_Click fills ThisTicketData on its own form and then calls this method.
            ' Each pass draws one screen's TicketBitmap and runs the pattern test again. That test
            ' writes the fields ThisNumberBeenCalled, WinningPattern and PyramidArray of this
            ' instance. It reads the same ticket, called numbers and game tag on every pass, so
            ' every screen shows the same verdict. Button changes, logging and the snowball sound
            ' happen only on the primary screen.
            For Each window As CallerScreenClass In AllCallerScreens
                ' x and y are the top-left corner of the grid on this screen. The cell loops move
                ' them across and down. They are declared inside the loop with initializers, so
                ' each pass starts again from this window's own origin.
                Dim x As Single = window.TicketLabel_XVar
                Dim y As Single = window.TicketLabel_YVar

                ' The red is half transparent (alpha 128), so a called number stays readable under
                ' its mark. A new brush is made for each screen and disposed at the end of that
                ' pass.
                Dim ThisNumberTransp As New SolidBrush(Color.FromArgb(128, Color.Red))
                ' The grid line weight comes from each window's LineThickness. Screens with
                ' different settings therefore draw thinner or thicker cell borders around the
                ' same ticket.
                Dim CellPen As New Pen(Color.Black, window.LineThickness)
                ' This opaque light yellow fills the false-claim, winner and snowball boxes before
                ' their black outline and text are drawn on top.
                Dim ResultBoxBrush As New SolidBrush(Color.FromArgb(255, 255, 125))

                ' A local declared with an initializer, such as = Nothing, is reset on every pass
                ' of the For Each. Without one, a Visual Basic local inside a loop keeps its value
                ' from the previous iteration. For an Integer, Nothing is 0, and for a Boolean it
                ' is False.
                Dim CountRows As Integer = Nothing
                Dim CountColumns1 As Integer = Nothing
                Dim CountColumns2 As Integer = Nothing
                Dim CountColumns3 As Integer = Nothing
                Dim TopLineIndex As Integer = Nothing
                Dim MiddleLineIndex As Integer = Nothing
                Dim BottomLineIndex As Integer = Nothing
                Dim KeyName As String = Nothing
                Dim WasCalledIndex As ICollection
                Dim WasCalledString As String = Nothing
                Dim WasCalled As Boolean = Nothing
                Dim DummyString As String
                Dim FillColour As Brush

                ' UpperLine is the running count of marked cells for the pattern being tested.
                ' Every Case adds to it and then either sets WinningPattern or clears the count,
                ' so one counter serves all the patterns.
                Dim UpperLine As Integer = Nothing
                ' Cells are numbered from 1, and the counter runs across all rows without
                ' resetting. This index ties the drawn cell, ThisTicketData and
                ' ThisNumberBeenCalled together.
                Dim TicketIndex As Integer = 1
                Dim NumberBeenCalledCalledIndex As Integer = Nothing
                ' IsLateClaim records whether the cells just tested pass the timing rule. It
                ' starts False for each screen and is cleared again whenever a tested row or group
                ' fails.
                Dim IsLateClaim As Boolean = False
                ' The cells are text, "" for an empty one, so the current number is compared as text.
                Dim CurrentNumber As String = CStr(PublicVariablesModule.CurrentNumber)

                ' pColumn1, pColumn2 and pColumn3 count the cells taken so far in the top, middle
                ' and bottom rows by the quota patterns (the pyramids and the sandwich). Each
                ' starts at 0 for every screen.
                Dim pColumn1 As Integer = Nothing
                Dim pColumn2 As Integer = Nothing
                Dim pColumn3 As Integer = Nothing
                Dim pColumn4 As Integer = Nothing
                Dim pColumn5 As Integer = Nothing
                Dim MiddleOflines As Integer = Nothing
                Dim TopOflines As Integer = Nothing
                Dim BottomOflines As Integer = Nothing

                Dim s As Integer = Nothing

                ' Drawing goes into the window's TicketBitmap. Nothing appears on screen until
                ' TicketLabel is invalidated at the end.
                window.TicketGraphics = Graphics.FromImage(window.TicketBitmap)

                ' The background tint follows the colour being played. If ColourBeingPlayed
                ' matches none of these names, the bitmap is not cleared, and only the areas drawn
                ' below are replaced.
                If ColourBeingPlayed = My.Settings.strWhite Then
                    ' White clears to the built-in Color.White. Every other name clears to its own
                    ' colour setting, so only those tints can be changed through settings.
                    window.TicketGraphics.Clear(Color.White)
                ElseIf ColourBeingPlayed = My.Settings.strRed Then
                    ' Each test compares ColourBeingPlayed with a colour name held in settings, so
                    ' the text in ColourBeingPlayed must equal that setting exactly. The first
                    ' matching name in this chain decides the tint.
                    window.TicketGraphics.Clear(My.Settings.TicketColourRed)
                ElseIf ColourBeingPlayed = My.Settings.strOrange Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourOrange)
                ElseIf ColourBeingPlayed = My.Settings.strYellow Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourYellow)
                ElseIf ColourBeingPlayed = My.Settings.strGreen Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourGreen)
                ElseIf ColourBeingPlayed = My.Settings.strBlue Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourBlue)
                ElseIf ColourBeingPlayed = My.Settings.strPink Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourPink)
                ElseIf ColourBeingPlayed = My.Settings.strBrown Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourBrown)
                ElseIf ColourBeingPlayed = My.Settings.strLilac Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourLilac)
                ElseIf ColourBeingPlayed = My.Settings.strGold Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourGold)
                ElseIf ColourBeingPlayed = My.Settings.strGrey Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourGrey)
                ElseIf ColourBeingPlayed = My.Settings.strTurquoise Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourTurquoise)
                ElseIf ColourBeingPlayed = My.Settings.strPurple Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourPurple)
                ElseIf ColourBeingPlayed = My.Settings.strOlive Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourOlive)
                ElseIf ColourBeingPlayed = My.Settings.strPeach Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourPeach)
                ElseIf ColourBeingPlayed = My.Settings.strTan Then
                    window.TicketGraphics.Clear(My.Settings.TicketColourTan)
                End If

                ' Result state is cleared for each screen. The ReDim below creates a fresh array,
                ' so no mark from an earlier pass or ticket survives.
                ThisNumberBeenCalled = Nothing
                ' WinningPattern is zeroed before each screen's test. A value still 0 after the
                ' Select Case is what sends the code to the false-claim branch.
                WinningPattern = 0

                ' This setting chooses between the 3 by 9 regular grid and the 4 by 4 quick grid.
                ' CheckSNButton_Click uses the same setting to size ThisTicketData to 27 or 16
                ' cells, so both methods must see the same value during one check.
                If My.Settings.PlayingRegularBingo = True Then
                    ' Cells are numbered 1–27 row by row, 9 per row, so row r holds cells 9(r−1)+1
                    ' to 9r. Index 0 is unused.
                    ReDim ThisNumberBeenCalled(27)

                    ' The grid area is filled white first, so the tint applied by Clear shows only
                    ' around the ticket.
                    window.TicketGraphics.FillRectangle(Brushes.White, x, y, window.TicketCellWidth * 9, window.TicketCellHeight * 3)

                    ' Rows run 1 to 3 and columns 1 to 9, so TicketIndex walks cells 1 to 27 in
                    ' reading order. For example, row 2, column 4 is cell 9 + 4 = 13.
                    For Rows As Integer = 1 To 3
                        For Columns As Integer = 1 To 9

                            ' Each cell outline is drawn at its own x and y. Neighbouring cells
                            ' share an edge, so the inner grid lines are drawn twice over the same
                            ' pixels.
                            window.TicketGraphics.DrawRectangle(CellPen, x, y, window.TicketCellWidth, window.TicketCellHeight)
                            ' Cell text comes from the first screen's ticket data at the same
                            ' TicketIndex, whichever window is being drawn.
                            window.Cell_String = AllCallerScreens(0).ThisTicketData(TicketIndex)

                            ' The text size is measured with this window's Cell_Font. The centring
                            ' arithmetic below uses this size, so a screen with a larger font
                            ' still centres its numbers.
                            window.String_SizeF = window.TicketGraphics.MeasureString(window.Cell_String, window.Cell_Font)

                            ' Each cell is compared as text with every called number.
                            ' CheckSNButton_Click drops the leading zero when it loads a regular
                            ' ticket, for example "07" becomes "7", so the cell text is in that
                            ' short form here. A blank cell holds "", so it matches only an empty
                            ' key.
                            For Each KeyName In NumbersBeenCalled
                                If AllCallerScreens(0).ThisTicketData(TicketIndex) = KeyName Then
                                    ' Text is centred in the cell and nudged 2 px down. For
                                    ' example, with cell width 60 and text width 20, it starts at
                                    ' x + 20.
                                    window.TicketGraphics.DrawString(window.Cell_String, window.Cell_Font, Brushes.Black, x + (((window.TicketCellWidth) - window.String_SizeF.Width) / 2), y + 2 + (((window.TicketCellHeight) - window.String_SizeF.Height) / 2))
                                    ' The circle is inset 4 px on every side, so it stays inside
                                    ' the cell outline.
                                    window.TicketGraphics.FillEllipse(ThisNumberTransp, x + 4, y + 4, window.TicketCellWidth - 8, window.TicketCellHeight - 8)
                                    ' A cell is recorded as called at most once, because the
                                    ' search stops at the first matching key.
                                    ThisNumberBeenCalled(TicketIndex) = 1
                                    ' Leaving the key loop here ends the work for this cell, so a
                                    ' marked cell gets its text and its circle once.
                                    Exit For
                                Else
                                    ' A key that does not match draws the number with no mark. The
                                    ' cell stays 0 in ThisNumberBeenCalled unless a later key
                                    ' matches it.
                                    window.TicketGraphics.DrawString(window.Cell_String, window.Cell_Font, Brushes.Black, x + (((window.TicketCellWidth) - window.String_SizeF.Width) / 2), y + 2 + (((window.TicketCellHeight) - window.String_SizeF.Height) / 2))
                                End If
                            Next

                            ' The next cell starts one cell width to the right.
                            x += window.TicketCellWidth

                            ' After the last cell TicketIndex is 28. It is a local with an
                            ' initializer, so it restarts at 1 for the next screen.
                            TicketIndex += 1
                        Next
                        ' At the end of a row, x returns to the left edge and y moves down one
                        ' cell.
                        x = window.TicketLabel_XVar
                        ' Moving y down by one cell height after each row makes the grid exactly
                        ' three cell heights tall. That matches the white rectangle filled before
                        ' the loops.
                        y += window.TicketCellHeight
                    Next

                    ' Tag holds the name of the pattern being played and is compared with the
                    ' names stored in settings. A Tag matching none of the cases leaves
                    ' WinningPattern at 0, which is shown as a false claim.
                    Select Case CurrentGameLabel.Tag.ToString
                        ' Each Case value is read from settings when the Select runs, and Visual
                        ' Basic takes the first Case whose value equals the tag. Two pattern names
                        ' holding the same text would make the later Case unreachable.
                        Case My.Settings.strAnyLineAcross
                            ' Cells 1 to 9 are the top row. Each cell marked in the drawing loop
                            ' adds one to UpperLine, so the row is judged only by its marks, not
                            ' by the numbers themselves.
                            For CountRows = 1 To 9
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                ' IsLateClaim ends up True when the claim passes the timing rule.
                                ' With AllowLateClaims off, it is set only if one of the pattern's
                                ' cells holds CurrentNumber, so the pattern must have been
                                ' completed by the latest call. With it on, every claim passes.
                                ' The same rule is repeated in each pattern block below, and a win
                                ' always needs both the cell count and this flag.
                                If My.Settings.AllowLateClaims = False Then
                                    ' The current number is compared as text with the ticket cell,
                                    ' in the same way the drawing loop compares called numbers.
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    ' With late claims allowed, every cell visited sets the flag.
                                    ' The flag is therefore True after any row loop, whether or
                                    ' not that row holds the current number.
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' A row wins with exactly 5 marked cells. Rows are tried top to
                            ' bottom, and the first that wins sets its code (1, 2 or 3). A ticket
                            ' with two complete rows therefore reports the upper one.
                            If UpperLine = 5 And IsLateClaim = True Then
                                ' For example, a top row whose five numbers have all been called,
                                ' with the latest call among them, gives UpperLine 5 and
                                ' IsLateClaim True. The code is 1, and the middle and bottom rows
                                ' are not tested.
                                WinningPattern = 1
                            Else
                                ' The count and flag are cleared before the next row so the
                                ' earlier row's cells do not add to it.
                                UpperLine = Nothing
                                IsLateClaim = False

                                ' This span ends at cell 18, the last cell of the second row in
                                ' the 9-per-row numbering.
                                For CountRows = FlashBoardBorderWidth To 18
                                    ' The middle row is counted by the same rule as the top row,
                                    ' from FlashBoardBorderWidth up to 18.
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        UpperLine += 1
                                    End If
                                    If My.Settings.AllowLateClaims = False Then
                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                            IsLateClaim = True
                                        End If
                                    Else
                                        IsLateClaim = True
                                    End If
                                Next CountRows

                                If UpperLine = 5 And IsLateClaim = True Then
                                    ' Code 2 is reached only after the top row has failed. A
                                    ' ticket with both the top and the middle row complete
                                    ' therefore reports code 1.
                                    WinningPattern = 2
                                Else
                                    UpperLine = Nothing
                                    IsLateClaim = False

                                    ' Cells 19–27 are the bottom row.
                                    For CountRows = 19 To 27
                                        ' The bottom row is counted by the same rule, and only
                                        ' after both upper rows have failed.
                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                            UpperLine += 1
                                        End If
                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If
                                    Next CountRows

                                    If UpperLine = 5 And IsLateClaim = True Then
                                        ' Code 3 is the last chance in this Case. If the bottom
                                        ' row also fails, WinningPattern stays 0 and the claim is
                                        ' shown as false.
                                        WinningPattern = 3
                                    Else
                                        UpperLine = Nothing
                                        IsLateClaim = False
                                    End If

                                End If
                            End If


                        ' Each attempt adds the marks of two rows into one count and compares it
                        ' with FlashBoardBorderWidth. Rows 1 and 2 give code 4, rows 2 and 3 give
                        ' code 6, and rows 1 and 3 give code 5. The first pair that passes stops
                        ' the search.
                        Case My.Settings.strAny2LinesAcross
                            ' The top row is counted first, and its count carries straight into
                            ' the middle-row loop below. UpperLine then holds the total for both
                            ' rows, not a per-row figure.
                            For CountRows = 1 To 9
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    IsLateClaim = True
                                End If
                            Next

                            ' The middle-row loop adds to the same UpperLine and IsLateClaim, so
                            ' the timing rule passes when either row satisfies it.
                            For CountRows = FlashBoardBorderWidth To 18
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next

                            ' UpperLine is now the sum for rows 1 and 2. The pair wins only when
                            ' that sum equals FlashBoardBorderWidth and the timing flag is set.
                            If UpperLine = FlashBoardBorderWidth And IsLateClaim = True Then
                                WinningPattern = 4
                            Else
                                ' The count and flag are reset so the next pair of rows starts
                                ' from zero.
                                UpperLine = Nothing
                                IsLateClaim = False

                                ' The second pair starts again from the middle row. Its cells are
                                ' counted from zero, not added to the earlier sum, because
                                ' UpperLine was cleared just above.
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        UpperLine += 1
                                    End If
                                    If My.Settings.AllowLateClaims = False Then
                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                            IsLateClaim = True
                                        End If
                                    Else
                                        IsLateClaim = True
                                    End If
                                Next

                                ' The bottom row adds to the middle-row count, which gives the
                                ' total for rows 2 and 3.
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        UpperLine += 1
                                    End If
                                    If My.Settings.AllowLateClaims = False Then
                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                            IsLateClaim = True
                                        End If
                                    Else
                                        IsLateClaim = True
                                    End If
                                Next

                                If UpperLine = FlashBoardBorderWidth And IsLateClaim = True Then
                                    ' Code 6 is tried before code 5. When rows 2 and 3 and rows 1
                                    ' and 3 would both pass, the result is 6.
                                    WinningPattern = 6
                                Else
                                    UpperLine = Nothing
                                    IsLateClaim = False

                                    ' The last pair counts the top row again from zero. The bottom
                                    ' row is then added below, and the middle row is skipped.
                                    For CountRows = 1 To 9
                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                            UpperLine += 1
                                        End If
                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If
                                    Next

                                    ' Only rows 1 and 3 feed this total. Row 2 plays no part in
                                    ' code 5.
                                    For CountRows = 19 To 27
                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                            UpperLine += 1
                                        End If
                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If
                                    Next

                                    If UpperLine = FlashBoardBorderWidth And IsLateClaim = True Then
                                        ' If all three pairs fail, WinningPattern stays 0 and the
                                        ' two-line claim is reported as false.
                                        WinningPattern = 5
                                    Else
                                        UpperLine = Nothing
                                        IsLateClaim = False

                                    End If
                                End If
                            End If

                        ' Full house needs 15 marked cells among all 27 and returns code 7. Code 7
                        ' is the code the snowball check below looks for.
                        Case My.Settings.strFullHouse
                            ' All 27 cells are counted in a single pass. The timing flag is set if
                            ' any of them holds the current number, or on every cell when late
                            ' claims are allowed.
                            For CountRows = 1 To 27
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next

                            ' For example, 15 marked cells with the current number among them give
                            ' code 7. With only 14 marked the count fails, the claim is false, and
                            ' the counters are cleared.
                            If UpperLine = 15 And IsLateClaim = True Then
                                WinningPattern = 7
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                            End If

                        ' Last person standing wins, with code 16, only when no cell on the ticket
                        ' has been called. The timing rule is not applied in this case.
                        Case My.Settings.strLastPersonStanding
                            ' Every marked cell on the ticket is counted. IsLateClaim is neither
                            ' set nor tested before the result here.
                            For CountRows = 1 To 27
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                            Next CountRows

                            ' A single marked cell makes UpperLine at least 1. Any called number
                            ' anywhere on the ticket therefore turns this claim false.
                            If UpperLine = 0 Then
                                WinningPattern = 16
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                            End If

                        ' The four corners are the outermost numbers of the top and bottom rows,
                        ' not fixed cells. They are the first filled cell among 1–5, the last
                        ' filled cell among 9 down to 5, and likewise 19–23 and 27 down to 23. For
                        ' example, if cells 1 and 2 are blank and cell 3 holds a number, TopLeft
                        ' is 3. TopLeft, TopRight, BottomLeft and BottomRight are fields, not
                        ' locals.
                        Case My.Settings.strFourCorners
                            ' The top-left corner is the first non-blank cell found scanning right
                            ' from cell 1. If cells 1 to 5 are all blank, the loop ends without
                            ' changing TopLeft.
                            For CountRows = 1 To 5
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    TopLeft = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' The top-right corner is found by scanning left from cell 9. For
                            ' example, if cells 9 and 8 are blank and cell 7 holds a number,
                            ' TopRight is 7.
                            For CountRows = 9 To 5 Step -1
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    TopRight = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' The bottom-left corner is the first non-blank cell from 19 to 23.
                            ' This mirrors the top-left search on the bottom row.
                            For CountRows = 19 To 23
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    BottomLeft = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' The bottom-right corner is found by scanning left from 27 down to
                            ' 23. This mirrors the top-right search.
                            For CountRows = 27 To 23 Step -1
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    BottomRight = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' Each corner adds one if its cell was called, so 4 means all four
                            ' corners are marked.
                            If ThisNumberBeenCalled(TopLeft) = 1 Then UpperLine += 1
                            If ThisNumberBeenCalled(TopRight) = 1 Then UpperLine += 1
                            If ThisNumberBeenCalled(BottomLeft) = 1 Then UpperLine += 1
                            If ThisNumberBeenCalled(BottomRight) = 1 Then UpperLine += 1

                            ' With late claims off, one of the four corners must be the current
                            ' number.
                            If My.Settings.AllowLateClaims = False Then
                                ' Or in Visual Basic evaluates every operand, so all four corner
                                ' cells are read even after one has matched. A single corner
                                ' holding the current number is enough to set the flag.
                                If AllCallerScreens(0).ThisTicketData(TopLeft) = CurrentNumber Or AllCallerScreens(0).ThisTicketData(TopRight) = CurrentNumber _
                                    Or AllCallerScreens(0).ThisTicketData(BottomLeft) = CurrentNumber Or AllCallerScreens(0).ThisTicketData(BottomRight) = CurrentNumber Then
                                    IsLateClaim = True
                                End If
                            Else
                                IsLateClaim = True
                            End If


                            ' For example, with all four corners marked and the latest call in the
                            ' bottom-left corner, UpperLine is 4 and the code is 8. Marked cells
                            ' elsewhere on the ticket do not change this count.
                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 8
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                            End If

                        ' Pyramid asks for 1 called cell in the top row, 2 in the middle row and 3
                        ' in the bottom row. PyramidArray marks cells already counted so the
                        ' current number cannot be counted a second time by the fill loops. It is
                        ' re-created by ReDim for each check, so no marks from an earlier pattern
                        ' or screen carry over.
                        Case My.Settings.strPyramid
                            ReDim PyramidArray(27)

                            ' The current number is counted first, in whichever row holds it. This
                            ' is the only way IsLateClaim can become True in this pattern when
                            ' late claims are off.
                            For CountRows = 1 To 9
                                ' The current number matches only a cell holding that exact text.
                                ' Its cell is flagged in PyramidArray, so the fill loop below
                                ' skips it and does not count it twice.
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    ' pColumn1 becomes 1 when the current number is in the top
                                    ' row. That already meets this row's quota of 1, so the fill
                                    ' loop below is skipped.
                                    pColumn1 += 1
                                End If
                            Next CountRows

                            ' Only the first called cell in the top row is taken, because the
                            ' quota for this row is 1. A nonzero PyramidArray entry can only come
                            ' from the current-number pass, and that pass would already have made
                            ' pColumn1 1 and skipped this loop.
                            If pColumn1 < 1 Then
                                For CountRows = 1 To 9
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) <> 0 Then
                                            Exit For
                                        Else
                                            pColumn1 += 1
                                            PyramidArray(CountRows) = 1
                                            ' With late claims on, any counted cell lets the claim
                                            ' pass. With them off, IsLateClaim keeps whatever the
                                            ' current-number pass gave it.
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                            Exit For
                                        End If
                                    End If
                                Next CountRows
                            End If

                            ' The middle row gets its own current-number pass. A match here sets
                            ' IsLateClaim whatever the setting and adds 1 towards the quota of 2.
                            For CountRows = FlashBoardBorderWidth To 18
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn2 += 1
                                End If
                            Next CountRows

                            ' Called cells not yet counted are added until the row reaches its
                            ' quota of 2, so the count for this row never goes above 2 through
                            ' this loop.
                            If pColumn2 < 2 Then
                                ' The fill loop walks the middle row left to right and takes
                                ' called cells that are not yet counted. For example, if the
                                ' current number sits in the middle row and two other middle cells
                                ' are called, the loop counts the leftmost of them and stops at 2.
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn2 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        ' The quota test sits inside the called-cell branch. The
                                        ' loop stops right after the count reaches 2, and any
                                        ' called cells further right are left uncounted.
                                        If pColumn2 = 2 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' The bottom row's current-number pass works like the other two and
                            ' adds 1 towards this row's quota of 3.
                            For CountRows = 19 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn3 += 1
                                End If
                            Next CountRows

                            ' The fill runs only while the bottom row is short of 3. For example,
                            ' with the current number in the top row and four called bottom cells,
                            ' the loop counts the first three from the left and stops.
                            If pColumn3 < 3 Then
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn3 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn3 = 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' Each row count stops at its quota (1, 2, 3), so a total of 6 means
                            ' every row met its quota. For example, the current number in the
                            ' bottom row plus 2 other called bottom cells gives pColumn3 = 3. With
                            ' 1 called top cell and 2 called middle cells, the total is 1 + 2 + 3
                            ' = 6 and the code is 9.
                            If pColumn1 + pColumn2 + pColumn3 >= 6 And IsLateClaim = True Then
                                ' For example, with late claims off and the current number nowhere
                                ' on the ticket, IsLateClaim stays False. Even a complete 1-2-3
                                ' spread of called cells is then reported as false.
                                WinningPattern = 9
                            Else
                                ' The row counts are cleared when the check fails. They are
                                ' locals, so the next screen starts them from 0 in any case.
                                pColumn1 = Nothing
                                pColumn2 = Nothing
                                pColumn3 = Nothing
                                IsLateClaim = False
                            End If

                        ' Upside-down pyramid reverses the quotas: 3 in the top row, 2 in the
                        ' middle and 1 in the bottom, still 6 in all. Its win code is the value of
                        ' FlashBoardBorderWidth, and the button logic below tests for that same
                        ' value.
                        Case My.Settings.strUpsideDownPyramid
                            ReDim PyramidArray(27)

                            ' The top row is searched first for the current number, as in the
                            ' pyramid, but here the row counts towards a quota of 3.
                            For CountRows = 1 To 9
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn1 += 1
                                End If
                            Next CountRows

                            ' The top-row fill runs while fewer than 3 cells are counted. For
                            ' example, with the current number in the top row (pColumn1 = 1) and
                            ' three other called top cells, the first two are taken and the loop
                            ' stops at 3.
                            If pColumn1 < 3 Then
                                For CountRows = 1 To 9
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn1 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn1 = 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' The middle row keeps the quota of 2. This pass and the fill below
                            ' repeat the pyramid's middle-row steps.
                            For CountRows = FlashBoardBorderWidth To 18
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn2 += 1
                                End If
                            Next CountRows

                            If pColumn2 < 2 Then
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn2 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn2 = 2 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' This is the bottom row's current-number pass. The quota here is 1,
                            ' so a match alone meets it and the single-take loop below is skipped.
                            For CountRows = 19 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn3 += 1
                                End If
                            Next CountRows

                            ' The bottom row has a quota of 1 here, so only the first called
                            ' bottom cell is taken. The loop runs only if the current number was
                            ' not in this row.
                            If pColumn3 < 1 Then
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) <> 0 Then
                                            Exit For
                                        Else
                                            pColumn3 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                            Exit For
                                        End If

                                    End If
                                Next CountRows
                            End If

                            ' This is the same capped-total test as the pyramid. Reaching 3 + 2 +
                            ' 1 = 6 means every row met its quota.
                            If pColumn1 + pColumn2 + pColumn3 >= 6 And IsLateClaim = True Then
                                WinningPattern = FlashBoardBorderWidth
                            Else
                                pColumn1 = Nothing
                                pColumn2 = Nothing
                                pColumn3 = Nothing
                                IsLateClaim = False
                            End If

                        ' The current number is counted first, wherever it lies. Other called
                        ' cells are then added until the count reaches FlashBoardBorderWidth.
                        ' PyramidArray is reused here only to avoid counting the current number
                        ' twice.
                        Case My.Settings.strAnyTenNumbers
                            ReDim PyramidArray(27)

                            ' The whole ticket is scanned for the current number first. A match
                            ' flags the cell in PyramidArray, sets the timing flag and counts it,
                            ' whatever the setting.
                            For CountRows = 1 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    UpperLine += 1
                                End If
                            Next CountRows

                            ' Other called cells are then added in order from cell 1. A cell
                            ' already counted by the current-number pass is skipped, so it is not
                            ' counted twice.
                            For CountRows = 1 To 27
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    If PyramidArray(CountRows) = 0 Then
                                        UpperLine += 1
                                        PyramidArray(CountRows) = 1
                                        If My.Settings.AllowLateClaims = True Then
                                            IsLateClaim = True
                                        End If
                                    End If
                                    ' Counting stops once the target is reached, so extra called
                                    ' cells do not change the result.
                                    If UpperLine = FlashBoardBorderWidth Then Exit For
                                End If
                            Next CountRows

                            ' The win needs the count to reach FlashBoardBorderWidth with the
                            ' timing flag set. A ticket with fewer called cells than that leaves
                            ' WinningPattern at 0.
                            If UpperLine >= FlashBoardBorderWidth And IsLateClaim = True Then
                                ' Code 11 is grouped with the other single-pattern codes in the
                                ' button logic below, so the good-call button is shown for it.
                                WinningPattern = 11
                            Else
                                UpperLine = 0
                                IsLateClaim = False
                            End If

                        ' This is the same single-row test as the any-line case, but for the top
                        ' row only, and it reuses code 1.
                        Case My.Settings.strTopLine
                            ' The top-line pattern counts cells 1 to 9 exactly like the first row
                            ' of the any-line Case, with the same five-cell and timing tests.
                            For CountRows = 1 To 9
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 5 And IsLateClaim = True Then
                                ' Code 1 is shared with the any-line top row, so the result
                                ' display and button handling below treat the two patterns alike.
                                WinningPattern = 1
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                            End If

                        ' Middle row only, reusing code 2.
                        Case My.Settings.strMiddleLine
                            ' This is the middle line only. It uses the same span from
                            ' FlashBoardBorderWidth to 18 as the any-line Case.
                            For CountRows = FlashBoardBorderWidth To 18
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 5 And IsLateClaim = True Then
                                ' A middle-line win shares code 2 with the any-line middle row.
                                WinningPattern = 2
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                            End If

                        ' Bottom row only, reusing code 3.
                        Case My.Settings.strBottomLine
                            ' This is the bottom line only. No other row is tested, so a complete
                            ' top row does not help this claim.
                            For CountRows = 19 To 27
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 5 And IsLateClaim = True Then
                                WinningPattern = 3
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' Race track needs the whole top and bottom rows plus the outermost
                        ' numbers of the middle row. MidLeft is the first filled cell searching up
                        ' from FlashBoardBorderWidth to 14. MidRight is the first filled cell
                        ' searching down from 18 to 14.
                        Case My.Settings.strRaceTrack
                            ReDim PyramidArray(27)

                            ' The left end of the middle row is searched from
                            ' FlashBoardBorderWidth up to 14. If no cell in that span holds a
                            ' number, MidLeft keeps the value it already had.
                            For CountRows = FlashBoardBorderWidth To 14
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    MidLeft = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' The right end is searched from 18 down to 14. For example, if cells
                            ' 18 and 17 are blank and 16 holds a number, MidRight is 16.
                            For CountRows = 18 To 14 Step -1
                                If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                    MidRight = CountRows
                                    Exit For
                                End If
                            Next CountRows

                            ' The whole top row counts towards the race-track total, with the
                            ' usual per-cell timing test.
                            For CountRows = 1 To 9
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' The two middle-row ends count like the corners. Their timing test
                            ' below is separate from the row loops, and any one of them can set
                            ' the flag.
                            If ThisNumberBeenCalled(MidLeft) = 1 Then UpperLine += 1
                            If ThisNumberBeenCalled(MidRight) = 1 Then UpperLine += 1

                            If My.Settings.AllowLateClaims = False Then
                                ' Either middle end holding the current number passes the timing
                                ' rule, even when neither the top nor the bottom row does.
                                If AllCallerScreens(0).ThisTicketData(MidLeft) = CurrentNumber Or AllCallerScreens(0).ThisTicketData(MidRight) = CurrentNumber Then
                                    IsLateClaim = True
                                End If
                            Else
                                IsLateClaim = True
                            End If

                            ' The bottom row adds to the same total and the same timing flag as
                            ' the top row and the middle ends.
                            For CountRows = 19 To 27
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' Twelve marked cells are needed across the top row, both middle ends
                            ' and the bottom row. For example, 5 + 2 + 5 = 12.
                            If UpperLine = 12 And IsLateClaim = True Then
                                WinningPattern = 12
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' Each row is tried in turn (codes 1–3). Only if none wins are the four
                        ' corners tried (code 8), using the same corner search as the four-corners
                        ' pattern.
                        Case My.Settings.strAnyLineAndOrFourCorners
                            ' The top row is tried first with the single-row rule. A win here ends
                            ' the search before the corners are looked at.
                            For CountRows = 1 To 9
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' A top-row win gives code 1, exactly as in the any-line Case.
                            If UpperLine = 5 And IsLateClaim = True Then
                                WinningPattern = 1
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                                ' After the top row fails, the middle row is tried with a fresh
                                ' count.
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        UpperLine += 1
                                    End If
                                    If My.Settings.AllowLateClaims = False Then
                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                            IsLateClaim = True
                                        End If
                                    Else
                                        IsLateClaim = True
                                    End If
                                Next CountRows

                                If UpperLine = 5 And IsLateClaim = True Then
                                    WinningPattern = 2
                                Else
                                    UpperLine = Nothing
                                    IsLateClaim = False

                                    ' The bottom row is the last line tried before the corners.
                                    For CountRows = 19 To 27
                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                            UpperLine += 1
                                        End If
                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If
                                    Next CountRows

                                    If UpperLine = 5 And IsLateClaim = True Then
                                        WinningPattern = 3
                                    Else
                                        UpperLine = Nothing
                                        IsLateClaim = False

                                        ' Corners are located only when no row has won, so TopLeft
                                        ' and the other corner fields are not updated on a line
                                        ' win.
                                        For CountRows = 1 To 5
                                            If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                                TopLeft = CountRows
                                                Exit For
                                            End If
                                        Next CountRows

                                        For CountRows = 9 To 5 Step -1
                                            If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                                TopRight = CountRows
                                                Exit For
                                            End If
                                        Next CountRows

                                        For CountRows = 19 To 23
                                            If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                                BottomLeft = CountRows
                                                Exit For
                                            End If
                                        Next CountRows

                                        For CountRows = 27 To 23 Step -1
                                            If AllCallerScreens(0).ThisTicketData(CountRows) <> "" Then
                                                BottomRight = CountRows
                                                Exit For
                                            End If
                                        Next CountRows

                                        ' The corner count starts from 0 because the failed
                                        ' bottom-row branch cleared UpperLine just before this.
                                        If ThisNumberBeenCalled(TopLeft) = 1 Then UpperLine += 1
                                        If ThisNumberBeenCalled(TopRight) = 1 Then UpperLine += 1
                                        If ThisNumberBeenCalled(BottomLeft) = 1 Then UpperLine += 1
                                        If ThisNumberBeenCalled(BottomRight) = 1 Then UpperLine += 1

                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(TopLeft) = CurrentNumber Or AllCallerScreens(0).ThisTicketData(TopRight) = CurrentNumber _
                                                Or AllCallerScreens(0).ThisTicketData(BottomLeft) = CurrentNumber Or AllCallerScreens(0).ThisTicketData(BottomRight) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If

                                        ' Code 8 is the same code the four-corners pattern uses,
                                        ' so a corners win is drawn and handled the same way in
                                        ' both games.
                                        If UpperLine = 4 And IsLateClaim = True Then
                                            WinningPattern = 8
                                        Else
                                            UpperLine = Nothing
                                            IsLateClaim = False
                                        End If
                                    End If

                                End If
                            End If

                        ' Quotas are 1 in the top row, 3 in the middle and 5 in the bottom, for a
                        ' total of 9. The steps follow the pyramid block: current number first,
                        ' then other called cells up to each quota.
                        Case My.Settings.strPyramid135
                            ReDim PyramidArray(27)

                            ' The top row keeps a quota of 1. If the current number is in this
                            ' row, the row is already complete.
                            For CountRows = 1 To 9
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn1 += 1
                                End If
                            Next CountRows

                            If pColumn1 < 1 Then
                                For CountRows = 1 To 9
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) <> 0 Then
                                            Exit For
                                        Else
                                            pColumn1 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                            Exit For
                                        End If

                                    End If
                                Next CountRows
                            End If

                            For CountRows = FlashBoardBorderWidth To 18
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn2 += 1
                                End If
                            Next CountRows

                            ' In this variant the middle row's quota rises to 3. The fill adds
                            ' called middle cells until pColumn2 reaches 3.
                            If pColumn2 < 3 Then
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn2 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn2 = 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            For CountRows = 19 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn3 += 1
                                End If
                            Next CountRows

                            ' The bottom row needs 5. For example, with the current number in the
                            ' bottom row and six other called bottom cells, the loop takes the
                            ' first four and stops at 5.
                            If pColumn3 < 5 Then
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn3 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        ' This stop test uses >= rather than =. The count rises by
                                        ' one at a time from below 5, so both forms stop at 5.
                                        If pColumn3 >= 5 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' Every row is capped at its quota, so 1 + 3 + 5 = 9 is reached only
                            ' when all three quotas are met.
                            If pColumn1 + pColumn2 + pColumn3 >= 9 And IsLateClaim = True Then
                                ' Code 13 is grouped below with the single-pattern codes that show
                                ' the good-call button.
                                WinningPattern = 13
                            Else
                                pColumn1 = Nothing
                                pColumn2 = Nothing
                                pColumn3 = Nothing
                                IsLateClaim = False
                            End If

                        ' Quotas are 5 in the top row, 3 in the middle and 1 in the bottom, for a
                        ' total of 9.
                        Case My.Settings.strUpsideDownPyramid531
                            ReDim PyramidArray(27)

                            For CountRows = 1 To 9
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn1 += 1
                                End If
                            Next CountRows

                            ' The top row needs 5 in this variant, which reverses the 1-3-5
                            ' pyramid.
                            If pColumn1 < 5 Then
                                For CountRows = 1 To 9
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn1 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn1 >= 5 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            For CountRows = FlashBoardBorderWidth To 18
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn2 += 1
                                End If
                            Next CountRows

                            ' The middle quota of 3 is the same as in the 1-3-5 pyramid.
                            If pColumn2 < 3 Then
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn2 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn2 = 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            For CountRows = 19 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn3 += 1
                                End If
                            Next CountRows

                            ' The bottom row takes a single cell, so only the first called bottom
                            ' cell is counted.
                            If pColumn3 < 1 Then
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) <> 0 Then
                                            Exit For
                                        Else
                                            pColumn3 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                            Exit For
                                        End If
                                    End If
                                Next CountRows
                            End If

                            If pColumn1 + pColumn2 + pColumn3 >= 9 And IsLateClaim = True Then
                                ' Code 14 is the 5-3-1 upside-down win. It is grouped below with
                                ' the codes that show the good-call button.
                                WinningPattern = 14
                            Else
                                pColumn1 = Nothing
                                pColumn2 = Nothing
                                pColumn3 = Nothing
                                IsLateClaim = False
                            End If

                        ' Quotas are 3 in the top row, 1 in the middle and 3 in the bottom, for a
                        ' total of 3 + 1 + 3 = 7.
                        Case My.Settings.strSandwich313
                            ReDim PyramidArray(27)

                            For CountRows = 1 To 9
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn1 += 1
                                End If
                            Next CountRows

                            ' The sandwich needs 3 in the top row. The fill stops once pColumn1
                            ' reaches 3.
                            If pColumn1 < 3 Then
                                For CountRows = 1 To 9
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn1 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn1 >= 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            For CountRows = FlashBoardBorderWidth To 18
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn2 += 1
                                End If
                            Next CountRows

                            ' The middle row needs only 1. A current number already in the middle
                            ' row fills it. Otherwise the first uncounted called cell is taken.
                            If pColumn2 < 1 Then
                                For CountRows = FlashBoardBorderWidth To 18
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn2 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn2 = 1 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            For CountRows = 19 To 27
                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                    PyramidArray(CountRows) = 1
                                    IsLateClaim = True
                                    pColumn3 += 1
                                End If
                            Next CountRows

                            ' The bottom row needs 3, the same as the top row.
                            If pColumn3 < 3 Then
                                For CountRows = 19 To 27
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        If PyramidArray(CountRows) = 0 Then
                                            pColumn3 += 1
                                            PyramidArray(CountRows) = 1
                                            If My.Settings.AllowLateClaims = True Then
                                                IsLateClaim = True
                                            End If
                                        End If
                                        If pColumn3 >= 3 Then Exit For
                                    End If
                                Next CountRows
                            End If

                            ' The total of 7 is reached only when all three row quotas are met,
                            ' because each count stops at its quota.
                            If pColumn1 + pColumn2 + pColumn3 >= 7 And IsLateClaim = True Then
                                ' Code 15 is the sandwich win.
                                WinningPattern = 15
                            Else
                                pColumn1 = Nothing
                                pColumn2 = Nothing
                                pColumn3 = Nothing
                                IsLateClaim = False
                            End If

                    End Select

                    ' No pattern matched, or the timing rule failed. The false-claim box is drawn,
                    ' the good-call button is hidden and the false-call button is shown.
                    If WinningPattern = 0 Then
                        ' The light-yellow box is sized from LoserString_SizeF. The text is drawn
                        ' 1 px lower so it sits inside the black border.
                        window.TicketGraphics.FillRectangle(ResultBoxBrush, window.FalseXpos, window.GoodFalseYpos, window.LoserString_SizeF.Width, window.LoserString_SizeF.Height)
                        ' The border is drawn over the same rectangle as the fill, so the box has
                        ' a black outline.
                        window.TicketGraphics.DrawRectangle(Pens.Black, window.FalseXpos, window.GoodFalseYpos, window.LoserString_SizeF.Width, window.LoserString_SizeF.Height)
                        window.TicketGraphics.DrawString(My.Settings.strFalseClaim, window.TicketLabelGoodFalse_Font, Brushes.Black, window.FalseXpos, window.GoodFalseYpos + 1)
                        ' Buttons and logging are handled only on the primary screen, so the other
                        ' screens only redraw the ticket.
                        If window.isPrimaryScreen = True Then
                            ' Only the primary screen changes buttons. The test is made on each
                            ' window in turn, so every screen decides this through its own
                            ' isPrimaryScreen.
                            If window.GoodCallButton.Visible = True Then
                                window.GoodCallButton.Visible = False
                            End If
                            If window.FalseCallButton.Visible = False Then
                                ' After a false claim only the false-call button shows here.
                                ' CheckSNButton_Click may later show GoodCallButton on its own
                                ' form if its own settings test passes.
                                window.FalseCallButton.Visible = True
                            End If
                            ' For a false claim, the log gets the snowball flag only when a
                            ' snowball game is on and the pattern is full house.
                            If My.Settings.SnowballGame = True And CurrentGameLabel.Tag.ToString = strFullHouse Then
                                ' In this method's log calls, the first flag is False for every
                                ' false claim and True for every win. The second is True only in a
                                ' snowball game, and the third only for a snowball win.
                                WriteLog("CheckTicket", "", False, True, False)
                            Else
                                WriteLog("CheckTicket", "", False, False, False)
                            End If
                        End If

                    Else
                        ' Full house (code 7) is the only regular pattern that can win the
                        ' snowball. It does so when no more than RegularSnowballNumber numbers
                        ' have been called. For example, with RegularSnowballNumber 50, a full
                        ' house on call 50 wins the snowball, and on call 51 it is an ordinary
                        ' winner.
                        If WinningPattern = 7 Then
                            ' The snowball branch needs both SnowballGame and a call count within
                            ' the limit. If either fails, a full house is drawn as an ordinary
                            ' winner.
                            If My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Then
                                ' The snowball box uses its own position, size and font, separate
                                ' from the winner box.
                                window.TicketGraphics.FillRectangle(ResultBoxBrush, window.SnowballTextXpos, window.SnowballTextYpos, window.SnowballString_SizeF.Width, window.SnowballString_SizeF.Height)
                                window.TicketGraphics.DrawRectangle(Pens.Black, window.SnowballTextXpos, window.SnowballTextYpos, window.SnowballString_SizeF.Width, window.SnowballString_SizeF.Height)
                                window.TicketGraphics.DrawString(My.Settings.strYouveWonTheSnowball, window.SnowballText_Font, Brushes.Black, window.SnowballTextXpos, window.SnowballTextYpos + 1)
                                ' The sound plays only from the primary screen, although every
                                ' screen draws the snowball message.
                                If window.isPrimaryScreen = True AndAlso My.Settings.PlaySnowballWonWav = True Then
                                    ' The sound is skipped when the file is missing. Background
                                    ' play returns at once, so drawing the other screens continues
                                    ' while it plays.
                                    If My.Computer.FileSystem.FileExists(PathToVoices & "\SnowballWon.wav") Then
                                        My.Computer.Audio.Play(PathToVoices & "\SnowballWon.wav", AudioPlayMode.Background)
                                    End If
                                End If
                            Else
                                ' A full house outside the snowball limit uses the ordinary winner
                                ' box at GoodXpos.
                                window.TicketGraphics.FillRectangle(ResultBoxBrush, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                                window.TicketGraphics.DrawRectangle(Pens.Black, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                                window.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, window.TicketLabelGoodFalse_Font, Brushes.Black, window.GoodXpos, window.GoodFalseYpos + 1)

                            End If
                            ' Flash restarts from white. The timer belongs to the first screen,
                            ' whichever window is being drawn.
                            window.Flash = Color.White
                            ' CheckSNButton_Click turns off its own form's timer at the start of
                            ' each check. Here the first screen's timer is turned on for a win,
                            ' and nothing in this method turns it off.
                            AllCallerScreens(0).WinningLineFlashTimer.Enabled = True
                            ' After a full house, both claim buttons are hidden.
                            If window.isPrimaryScreen = True Then
                                If window.FalseCallButton.Visible = True Then
                                    window.FalseCallButton.Visible = False
                                End If

                                If window.GoodCallButton.Visible = True Then
                                    window.GoodCallButton.Visible = False
                                End If

                                ' The log arguments follow the outcome. A snowball win passes
                                ' (True, True, True). A snowball game won after the limit passes
                                ' (True, True, False). Any other game passes (True, False, False).
                                If My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Then
                                    WriteLog("CheckTicket", "", True, True, True)
                                ElseIf My.Settings.SnowballGame = True And TotalNumbersCalled > My.Settings.RegularSnowballNumber Then
                                    WriteLog("CheckTicket", "", True, True, False)
                                Else
                                    WriteLog("CheckTicket", "", True, False, False)
                                End If
                            End If
                        Else
                            ' Every win code other than 7 draws the ordinary winner box.
                            window.TicketGraphics.FillRectangle(ResultBoxBrush, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                            window.TicketGraphics.DrawRectangle(Pens.Black, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                            window.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, window.TicketLabelGoodFalse_Font, Brushes.Black, window.GoodXpos, window.GoodFalseYpos + 1)
                            If window.isPrimaryScreen = True Then
                                If window.FalseCallButton.Visible = True Then
                                    ' Any win hides the false-call button on the primary screen.
                                    window.FalseCallButton.Visible = False
                                End If

                                ' For single-line wins, the good-call button is shown only for the
                                ' GameType values listed here and hidden for all others.
                                If (WinningPattern = 1 Or WinningPattern = 2 Or WinningPattern = 3) Then
                                    If My.Settings.GameType = 1 Or My.Settings.GameType = 2 Or My.Settings.GameType = 4 Or My.Settings.GameType = 28 Or My.Settings.GameType = 26 Or My.Settings.GameType = 25 Or My.Settings.GameType = 27 Or My.Settings.GameType = 24 Then
                                        If window.GoodCallButton.Visible = False Then
                                            window.GoodCallButton.Visible = True
                                        End If
                                    Else
                                        ' A button hidden here may be shown again by
                                        ' CheckSNButton_Click, which re-tests a hidden
                                        ' GoodCallButton on its own form after this method
                                        ' returns.
                                        If window.GoodCallButton.Visible = True Then
                                            window.GoodCallButton.Visible = False
                                        End If
                                    End If

                                ElseIf WinningPattern = 4 Or WinningPattern = 6 Or WinningPattern = 5 Then
                                    ' For two-line wins, the good-call button is shown only for
                                    ' GameType 1 or 3.
                                    If My.Settings.GameType = 1 Or My.Settings.GameType = 3 Then
                                        If window.GoodCallButton.Visible = False Then
                                            window.GoodCallButton.Visible = True
                                        End If
                                    Else
                                        If window.GoodCallButton.Visible = True Then
                                            window.GoodCallButton.Visible = False
                                        End If
                                    End If
                                ElseIf WinningPattern = 16 Then
                                    ' A last-person-standing win, code 16, always hides the
                                    ' good-call button.
                                    If window.GoodCallButton.Visible = True Then
                                        window.GoodCallButton.Visible = False
                                    End If
                                ElseIf WinningPattern = 8 Or WinningPattern = 9 Or WinningPattern = FlashBoardBorderWidth Or WinningPattern = 11 _
                                    Or WinningPattern = 12 Or WinningPattern = 13 Or WinningPattern = 14 Or WinningPattern = 15 Then
                                    ' The listed codes are the corners, pyramid, upside-down
                                    ' pyramid, any-numbers, race track, 1-3-5, 5-3-1 and sandwich
                                    ' wins, and each shows the good-call button. A code outside
                                    ' every branch of this chain leaves the button as it was.
                                    If window.GoodCallButton.Visible = False Then
                                        window.GoodCallButton.Visible = True
                                    End If
                                End If

                                ' Every non-full-house win is logged the same way, whichever
                                ' button state was chosen above.
                                WriteLog("CheckTicket", "", True, False, False)
                            End If
                            ' The flash colour is reset to white on every screen that shows a win,
                            ' whichever code won.
                            window.Flash = Color.White
                            AllCallerScreens(0).WinningLineFlashTimer.Enabled = True
                        End If
                    End If


                Else
                    ' The quick ticket has 4 by 4 cells numbered 1–16 row by row. Index 0 is
                    ' unused. Row r holds cells 4(r−1)+1 to 4r, and column c holds cells c, c+4,
                    ' c+8 and c+12.
                    ReDim ThisNumberBeenCalled(16)

                    ' Differential is the inset of the coloured block inside each cell. It is
                    ' converted to Integer by rounding. For example, with cell height 60 and font
                    ' size 24, (60 − 24) / 2.9 = 12.41, which rounds to 12.
                    Dim Differential As Integer = (window.TicketCellHeight - window.Cell_FontSize) / 2.9

                    ' CurrentColour starts white and is replaced for each column below.
                    Dim CurrentColour As Brush = Brushes.White

                    ' The 4 by 4 area is painted white before the coloured blocks. The inset gap
                    ' between each block and its outline is therefore white.
                    window.TicketGraphics.FillRectangle(Brushes.White, x, y, window.TicketCellWidth * 4, window.TicketCellHeight * 4)

                    ' Four rows of four cells make TicketIndex run from 1 to 16. For example, row
                    ' 3, column 2 is cell 4 × 2 + 2 = 10.
                    For Rows = 1 To 4
                        For Columns = 1 To 4
                            ' Columns are tinted coral, yellow, light sky blue and white. The
                            ' column patterns below, which use Step 4, pick cells by these
                            ' columns.
                            If Columns = 1 Then
                                ' The column colours are fixed brushes, not settings, so they do
                                ' not follow the colour being played.
                                CurrentColour = Brushes.Coral
                            ElseIf Columns = 2 Then
                                CurrentColour = Brushes.Yellow
                            ElseIf Columns = 3 Then
                                CurrentColour = Brushes.LightSkyBlue
                            ElseIf Columns = 4 Then
                                ' Column 4 is white like the background, so only its outline sets
                                ' it apart.
                                CurrentColour = Brushes.White
                            End If
                            ' The black outline is drawn first and the coloured block inside it.
                            ' Because of the inset, the block never covers the outline.
                            window.TicketGraphics.DrawRectangle(CellPen, x, y, window.TicketCellWidth, window.TicketCellHeight)
                            ' The coloured block is inset by Differential on every side, so the
                            ' black cell outline stays visible around it.
                            window.TicketGraphics.FillRectangle(CurrentColour, x + Differential, y + Differential, window.TicketCellWidth - (2 * Differential), window.TicketCellHeight - (2 * Differential))

                            ' The quick ticket is also read from the first screen, so every screen
                            ' draws the same 16 numbers.
                            window.Cell_String = AllCallerScreens(0).ThisTicketData(TicketIndex)
                            window.String_SizeF = window.TicketGraphics.MeasureString(window.Cell_String, window.Cell_Font)

                            ' For GameType 15 or 16, the first key always takes the free-square
                            ' branch for cell 1. That cell's text is drawn once, and its shading
                            ' is a square.
                            For Each KeyName In NumbersBeenCalled
                                ' For GameType 15 or 16, the top-left cell is marked as called on
                                ' the first key, whatever its number. It is shaded with a filled
                                ' square instead of a circle, so it counts toward every pattern
                                ' that includes cell 1.
                                If (My.Settings.GameType = 15 Or My.Settings.GameType = 16) AndAlso (Rows = 1 And Columns = 1) Then
                                    ' Quick-ticket text is moved 4 px down, instead of the 2 px
                                    ' used on the regular grid.
                                    window.TicketGraphics.DrawString(window.Cell_String, window.Cell_Font, Brushes.Black, x + (((window.TicketCellWidth) - window.String_SizeF.Width) / 2), y + 4 + (((window.TicketCellHeight) - window.String_SizeF.Height) / 2))
                                    ' The free square covers the whole cell inset by 1 px. It is
                                    ' larger than the circle used for called numbers.
                                    window.TicketGraphics.FillRectangle(ThisNumberTransp, x + 1, y + 1, window.TicketCellWidth - 2, window.TicketCellHeight - 2)
                                    ' Marking the free cell here lets it count in every pattern
                                    ' below without extra code in the pattern tests.
                                    ThisNumberBeenCalled(TicketIndex) = 1
                                    Exit For
                                ElseIf AllCallerScreens(0).ThisTicketData(TicketIndex) = KeyName Then
                                    window.TicketGraphics.DrawString(window.Cell_String, window.Cell_Font, Brushes.Black, x + (((window.TicketCellWidth) - window.String_SizeF.Width) / 2), y + 4 + (((window.TicketCellHeight) - window.String_SizeF.Height) / 2))
                                    ' The circle uses the cell height as its diameter and is
                                    ' centred horizontally, so it stays round in a wide cell. For
                                    ' example, with width 80 and height 60, it starts at x + 4 +
                                    ' 10 = x + 14 with diameter 52, spanning x + 14 to x + 66
                                    ' around the centre x + 40.
                                    window.TicketGraphics.FillEllipse(ThisNumberTransp, CInt((x + 4) + (window.TicketCellWidth - window.TicketCellHeight) / 2), y + 4, window.TicketCellHeight - 8, window.TicketCellHeight - 8)
                                    ' A called number on the quick ticket is marked in the same
                                    ' array that the pattern tests read.
                                    ThisNumberBeenCalled(TicketIndex) = 1
                                    Exit For
                                Else
                                    ' A key that does not match draws the number unmarked, and the
                                    ' cell stays 0 unless a later key matches.
                                    window.TicketGraphics.DrawString(window.Cell_String, window.Cell_Font, Brushes.Black, x + (((window.TicketCellWidth) - window.String_SizeF.Width) / 2), y + 4 + (((window.TicketCellHeight) - window.String_SizeF.Height) / 2))
                                End If
                            Next

                            x += window.TicketCellWidth

                            TicketIndex += 1
                        Next
                        ' x returns to the left edge and y moves down one cell, so the next row
                        ' starts under the first cell.
                        x = window.TicketLabel_XVar
                        y += window.TicketCellHeight
                    Next

                    ' The quick patterns are chosen by the same tag text. If the tag matches no
                    ' Case, WinningPattern stays 0 and the claim is shown as false. A Tag of
                    ' Nothing makes ToString throw, which ends in the Catch below.
                    Select Case CurrentGameLabel.Tag.ToString
                        ' The patterns are tried in this order: the four rows (codes 17–20), the
                        ' four columns (21–24), the diagonal 1, 6, 11, 16 (25), the diagonal 4, 7,
                        ' 10, 13 (26), the corners 1, 4, 13, 16 (27), and then cells 6, 7,
                        ' FlashBoardBorderWidth and 11 (28). The first that wins stops the search,
                        ' and each needs 4 marked cells.
                        Case My.Settings.strAnyLineFourCornersOrFourInnerSquares
                            ' Row 1 is cells 1 to 4, and all four must be marked for code 17.
                            For CountRows = 1 To 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 17
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False

                                ' Row 2 is cells 5 to 8. It is tried only after row 1 has failed.
                                For CountRows = 5 To 8
                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                        UpperLine += 1
                                    End If
                                    If My.Settings.AllowLateClaims = False Then
                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                            IsLateClaim = True
                                        End If
                                    Else
                                        IsLateClaim = True
                                    End If
                                Next CountRows

                                If UpperLine = 4 And IsLateClaim = True Then
                                    WinningPattern = 18
                                Else
                                    UpperLine = Nothing
                                    IsLateClaim = False

                                    ' Row 3 is cells 9 to 12.
                                    For CountRows = 9 To 12
                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                            UpperLine += 1
                                        End If
                                        If My.Settings.AllowLateClaims = False Then
                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                IsLateClaim = True
                                            End If
                                        Else
                                            IsLateClaim = True
                                        End If
                                    Next CountRows

                                    If UpperLine = 4 And IsLateClaim = True Then
                                        WinningPattern = 19
                                    Else
                                        UpperLine = Nothing
                                        IsLateClaim = False

                                        ' Row 4 is cells 13 to 16, the last row tried before the
                                        ' columns.
                                        For CountRows = 13 To 16
                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                UpperLine += 1
                                            End If
                                            If My.Settings.AllowLateClaims = False Then
                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                    IsLateClaim = True
                                                End If
                                            Else
                                                IsLateClaim = True
                                            End If
                                        Next CountRows

                                        If UpperLine = 4 And IsLateClaim = True Then
                                            WinningPattern = 20
                                        Else
                                            UpperLine = Nothing
                                            IsLateClaim = False

                                            ' Step 4 from 1 picks cells 1, 5, 9 and 13, which is
                                            ' the first column.
                                            For CountRows = 1 To 13 Step 4
                                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                                    UpperLine += 1
                                                End If
                                                If My.Settings.AllowLateClaims = False Then
                                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                        IsLateClaim = True
                                                    End If
                                                Else
                                                    IsLateClaim = True
                                                End If
                                            Next CountRows

                                            If UpperLine = 4 And IsLateClaim = True Then
                                                WinningPattern = 21
                                            Else
                                                UpperLine = Nothing
                                                IsLateClaim = False

                                                ' Step 4 from 2 picks cells 2, 6, 10 and 14, which
                                                ' is the second column.
                                                For CountRows = 2 To 14 Step 4
                                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                                        UpperLine += 1
                                                    End If
                                                    If My.Settings.AllowLateClaims = False Then
                                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                            IsLateClaim = True
                                                        End If
                                                    Else
                                                        IsLateClaim = True
                                                    End If
                                                Next CountRows

                                                If UpperLine = 4 And IsLateClaim = True Then
                                                    WinningPattern = 22
                                                Else
                                                    UpperLine = Nothing
                                                    IsLateClaim = False

                                                    ' Step 4 from 3 picks cells 3, 7, 11 and 15, which
                                                    ' is the third column.
                                                    For CountRows = 3 To 15 Step 4
                                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                                            UpperLine += 1
                                                        End If
                                                        If My.Settings.AllowLateClaims = False Then
                                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                IsLateClaim = True
                                                            End If
                                                        Else
                                                            IsLateClaim = True
                                                        End If
                                                    Next CountRows

                                                    If UpperLine = 4 And IsLateClaim = True Then
                                                        WinningPattern = 23
                                                    Else
                                                        UpperLine = Nothing
                                                        IsLateClaim = False

                                                        ' Step 4 from 4 picks cells 4, 8, 12 and 16, which
                                                        ' is the fourth column.
                                                        For CountRows = 4 To 16 Step 4
                                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                UpperLine += 1
                                                            End If
                                                            If My.Settings.AllowLateClaims = False Then
                                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                    IsLateClaim = True
                                                                End If
                                                            Else
                                                                IsLateClaim = True
                                                            End If
                                                        Next CountRows

                                                        If UpperLine = 4 And IsLateClaim = True Then
                                                            WinningPattern = 24
                                                        Else
                                                            UpperLine = Nothing
                                                            IsLateClaim = False

                                                            ' Step 5 from 1 picks cells 1, 6, 11 and 16. The
                                                            ' bound 20 is never reached, because the next value
                                                            ' would be 21.
                                                            For CountRows = 1 To 20 Step 5
                                                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                    UpperLine += 1
                                                                End If
                                                                If My.Settings.AllowLateClaims = False Then
                                                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                        IsLateClaim = True
                                                                    End If
                                                                Else
                                                                    IsLateClaim = True
                                                                End If
                                                            Next CountRows

                                                            If UpperLine = 4 And IsLateClaim = True Then
                                                                WinningPattern = 25
                                                            Else
                                                                UpperLine = Nothing
                                                                IsLateClaim = False

                                                                ' Step 3 from 4 picks cells 4, 7, 10 and 13.
                                                                For CountRows = 4 To 13 Step 3
                                                                    If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                        UpperLine += 1
                                                                    End If
                                                                    If My.Settings.AllowLateClaims = False Then
                                                                        If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                            IsLateClaim = True
                                                                        End If
                                                                    Else
                                                                        IsLateClaim = True
                                                                    End If
                                                                Next CountRows

                                                                If UpperLine = 4 And IsLateClaim = True Then
                                                                    WinningPattern = 26
                                                                Else
                                                                    UpperLine = Nothing
                                                                    IsLateClaim = False

                                                                    ' These single-cell loops build a pattern from
                                                                    ' separate cells while keeping the same count and
                                                                    ' timing test as the other patterns. The count and
                                                                    ' flag add up across all four loops.
                                                                    For CountRows = 1 To 1
                                                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                            UpperLine += 1
                                                                        End If
                                                                        If My.Settings.AllowLateClaims = False Then
                                                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Else
                                                                            IsLateClaim = True
                                                                        End If
                                                                    Next CountRows

                                                                    For CountRows = 4 To 4
                                                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                            UpperLine += 1
                                                                        End If
                                                                        If My.Settings.AllowLateClaims = False Then
                                                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Else
                                                                            IsLateClaim = True
                                                                        End If
                                                                    Next CountRows

                                                                    For CountRows = 13 To 13
                                                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                            UpperLine += 1
                                                                        End If
                                                                        If My.Settings.AllowLateClaims = False Then
                                                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Else
                                                                            IsLateClaim = True
                                                                        End If
                                                                    Next CountRows

                                                                    For CountRows = 16 To 16
                                                                        If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                            UpperLine += 1
                                                                        End If
                                                                        If My.Settings.AllowLateClaims = False Then
                                                                            If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Else
                                                                            IsLateClaim = True
                                                                        End If
                                                                    Next CountRows

                                                                    ' For example, with all four corners marked and the
                                                                    ' latest call in cell 13, the count is 4 and the
                                                                    ' code is 27.
                                                                    If UpperLine = 4 And IsLateClaim = True Then
                                                                        WinningPattern = 27
                                                                    Else
                                                                        UpperLine = Nothing
                                                                        IsLateClaim = False

                                                                        ' The four cells tested here are summed into one
                                                                        ' count, as with the corners.
                                                                        For CountRows = 6 To 6
                                                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                                UpperLine += 1
                                                                            End If
                                                                            If My.Settings.AllowLateClaims = False Then
                                                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                    IsLateClaim = True
                                                                                End If
                                                                            Else
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Next CountRows

                                                                        For CountRows = 7 To 7
                                                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                                UpperLine += 1
                                                                            End If
                                                                            If My.Settings.AllowLateClaims = False Then
                                                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                    IsLateClaim = True
                                                                                End If
                                                                            Else
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Next CountRows

                                                                        For CountRows = FlashBoardBorderWidth To FlashBoardBorderWidth
                                                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                                UpperLine += 1
                                                                            End If
                                                                            If My.Settings.AllowLateClaims = False Then
                                                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                    IsLateClaim = True
                                                                                End If
                                                                            Else
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Next CountRows

                                                                        For CountRows = 11 To 11
                                                                            If ThisNumberBeenCalled(CountRows) = 1 Then
                                                                                UpperLine += 1
                                                                            End If
                                                                            If My.Settings.AllowLateClaims = False Then
                                                                                If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                                                                    IsLateClaim = True
                                                                                End If
                                                                            Else
                                                                                IsLateClaim = True
                                                                            End If
                                                                        Next CountRows

                                                                        If UpperLine = 4 And IsLateClaim = True Then
                                                                            ' Code 28 is the last chance in this Case. If it
                                                                            ' fails, WinningPattern stays 0 and the claim is
                                                                            ' shown as false.
                                                                            WinningPattern = 28
                                                                        Else
                                                                            UpperLine = Nothing
                                                                            IsLateClaim = False
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        ' This pattern takes columns 1 and 4, the coral and white columns, for 8
                        ' cells in all.
                        Case My.Settings.strRedWhiteLines
                            ' Column 1 is counted first. Column 4 then adds to the same total and
                            ' the same timing flag.
                            For CountRows = 1 To 13 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            For CountRows = 4 To 16 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' For example, seven marked cells out of the eight give UpperLine 7,
                            ' which fails. All eight marked, with the latest call among them, give
                            ' code 29.
                            If UpperLine = 8 And IsLateClaim = True Then
                                WinningPattern = 29
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes columns 2 and 3, the yellow and light sky blue
                        ' columns, for 8 cells.
                        Case My.Settings.strYellowBlueLines
                            ' Column 2 and then column 3 feed one total of up to 8.
                            For CountRows = 2 To 14 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            For CountRows = 3 To 15 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 8 And IsLateClaim = True Then
                                WinningPattern = 30
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes the top and bottom rows, for 8 cells.
                        Case My.Settings.strTopBottomLines
                            ' Row 1 and row 4 feed one total. The middle rows play no part.
                            For CountRows = 1 To 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            For CountRows = 13 To 16
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 8 And IsLateClaim = True Then
                                WinningPattern = 31
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes the two middle rows, cells 5–12.
                        Case My.Settings.strMiddleLines
                            ' Rows 2 and 3 are counted together, cells 5 to 8 and then 9 to 12.
                            For CountRows = 5 To 8
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            For CountRows = 9 To 12
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 8 And IsLateClaim = True Then
                                WinningPattern = 32
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes column 1 only, for 4 cells.
                        Case My.Settings.strRedLineOnly
                            ' Column 1 alone is counted: cells 1, 5, 9 and 13.
                            For CountRows = 1 To 13 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 4 And IsLateClaim = True Then
                                ' Code 33 is shown as a winner, but the button logic below hides
                                ' the good-call button for it.
                                WinningPattern = 33
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This uses the same cells and test as the column-1 pattern but returns
                        ' code 34, which keeps the good-call button shown below.
                        Case My.Settings.strRedLineFullHouseFreeSquare
                            For CountRows = 1 To 13 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 34
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If


                        ' All 16 cells must be marked. On GameType 15 or 16, the top-left cell
                        ' already counts as called.
                        Case My.Settings.strFullHouseFreeSquare
                            ' All sixteen cells are counted. The timing flag is set if any of them
                            ' holds the current number, or on every cell when late claims are
                            ' allowed.
                            For CountRows = 1 To 16
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' For example, on GameType 15 the free cell already counts as marked.
                            ' Called numbers covering the other fifteen cells, with the current
                            ' number among them, make 16 and give code 35.
                            If UpperLine = 16 And IsLateClaim = True Then
                                WinningPattern = 35
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' The quick-ticket full house shares code 7 with the regular full house,
                        ' so the snowball check below treats both alike.
                        Case My.Settings.strFullHouse
                            ' This is the same test as the free-square full house, but the win is
                            ' reported as code 7.
                            For CountRows = 1 To 16
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 16 And IsLateClaim = True Then
                                WinningPattern = 7
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes column 2 only.
                        Case My.Settings.strYellowLineOnly
                            For CountRows = 2 To 14 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1

                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            ' For example, cells 2, 6, 10 and 14 all marked, with the latest call
                            ' among them, give code 36.
                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 36
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes column 3 only.
                        Case My.Settings.strBlueLineOnly
                            ' Column 3 alone is counted: cells 3, 7, 11 and 15.
                            For CountRows = 3 To 15 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 37
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                        ' This pattern takes column 4 only.
                        Case My.Settings.strWhiteLineOnly
                            ' Column 4 alone is counted: cells 4, 8, 12 and 16.
                            For CountRows = 4 To 16 Step 4
                                If ThisNumberBeenCalled(CountRows) = 1 Then
                                    UpperLine += 1
                                End If
                                If My.Settings.AllowLateClaims = False Then
                                    If AllCallerScreens(0).ThisTicketData(CountRows) = CurrentNumber Then
                                        IsLateClaim = True
                                    End If
                                Else
                                    IsLateClaim = True
                                End If
                            Next CountRows

                            If UpperLine = 4 And IsLateClaim = True Then
                                WinningPattern = 38
                            Else
                                UpperLine = Nothing
                                IsLateClaim = False
                            End If

                    End Select

                    ' A quick false claim draws the same false-claim box as the regular ticket.
                    If WinningPattern = 0 Then
                        window.TicketGraphics.FillRectangle(ResultBoxBrush, window.FalseXpos, window.GoodFalseYpos, window.LoserString_SizeF.Width, window.LoserString_SizeF.Height)
                        window.TicketGraphics.DrawRectangle(Pens.Black, window.FalseXpos, window.GoodFalseYpos, window.LoserString_SizeF.Width, window.LoserString_SizeF.Height)
                        window.TicketGraphics.DrawString(My.Settings.strFalseClaim, window.TicketLabelGoodFalse_Font, Brushes.Black, window.FalseXpos, window.GoodFalseYpos + 1)
                        ' Only the primary screen updates buttons and writes the log.
                        If window.isPrimaryScreen = True Then
                            If window.GoodCallButton.Visible = True Then
                                window.GoodCallButton.Visible = False
                            End If
                            If window.FalseCallButton.Visible = False Then
                                window.FalseCallButton.Visible = True
                            End If
                            ' Both full-house variants count as snowball games for the false-claim
                            ' log.
                            If My.Settings.SnowballGame = True And CurrentGameLabel.Tag.ToString = strFullHouse Then
                                WriteLog("CheckTicket", "", False, True, False)
                            ElseIf My.Settings.SnowballGame = True And CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare Then
                                WriteLog("CheckTicket", "", False, True, False)
                            Else
                                WriteLog("CheckTicket", "", False, False, False)
                            End If

                        End If
                    Else
                        ' On the quick ticket, both full-house codes (35 and 7) can win the
                        ' snowball. They are judged against QuickSnowballNumber instead of
                        ' RegularSnowballNumber.
                        If WinningPattern = 35 Or WinningPattern = 7 Then
                            ' For example, with QuickSnowballNumber 30, a full house on call 30
                            ' wins the snowball, and on call 31 it is an ordinary winner.
                            If My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                                window.TicketGraphics.FillRectangle(ResultBoxBrush, window.SnowballTextXpos, window.SnowballTextYpos, window.SnowballString_SizeF.Width, window.SnowballString_SizeF.Height)
                                window.TicketGraphics.DrawRectangle(Pens.Black, window.SnowballTextXpos, window.SnowballTextYpos, window.SnowballString_SizeF.Width, window.SnowballString_SizeF.Height)
                                window.TicketGraphics.DrawString(My.Settings.strYouveWonTheSnowball, window.SnowballText_Font, Brushes.Black, window.SnowballTextXpos, window.SnowballTextYpos + 1)
                                If window.isPrimaryScreen = True AndAlso My.Settings.PlaySnowballWonWav = True Then
                                    If My.Computer.FileSystem.FileExists(PathToVoices & "\SnowballWon.wav") Then
                                        My.Computer.Audio.Play(PathToVoices & "\SnowballWon.wav", AudioPlayMode.Background)
                                    End If
                                End If
                            Else
                                window.TicketGraphics.FillRectangle(ResultBoxBrush, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                                window.TicketGraphics.DrawRectangle(Pens.Black, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                                window.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, window.TicketLabelGoodFalse_Font, Brushes.Black, window.GoodXpos, window.GoodFalseYpos + 1)
                            End If
                            ' Both buttons end hidden after a quick full house, the same as after
                            ' a regular one.
                            If window.isPrimaryScreen = True Then
                                If window.FalseCallButton.Visible = True Then
                                    window.FalseCallButton.Visible = False
                                End If

                                If window.GoodCallButton.Visible = True Then
                                    window.GoodCallButton.Visible = False
                                End If

                                ' The log arguments follow the same scheme as the regular ticket,
                                ' using the quick snowball limit.
                                If My.Settings.SnowballGame = True And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                                    WriteLog("CheckTicket", "", True, True, True)
                                ElseIf My.Settings.SnowballGame = True And TotalNumbersCalled > My.Settings.QuickSnowballNumber Then
                                    WriteLog("CheckTicket", "", True, True, False)
                                Else
                                    WriteLog("CheckTicket", "", True, False, False)
                                End If
                            End If
                            ' The flash starts after a full house whether or not the snowball was
                            ' won.
                            window.Flash = Color.White
                            AllCallerScreens(0).WinningLineFlashTimer.Enabled = True
                        Else
                            ' Any other quick win draws the ordinary winner box.
                            window.TicketGraphics.FillRectangle(ResultBoxBrush, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                            window.TicketGraphics.DrawRectangle(Pens.Black, window.GoodXpos, window.GoodFalseYpos, window.Winnerstring_SizeF.Width, window.Winnerstring_SizeF.Height)
                            window.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, window.TicketLabelGoodFalse_Font, Brushes.Black, window.GoodXpos, window.GoodFalseYpos + 1)

                            If window.isPrimaryScreen = True Then
                                If window.FalseCallButton.Visible = True Then
                                    window.FalseCallButton.Visible = False
                                End If

                                ' Single-pattern wins and code 34 keep the good-call button.
                                ' Double-line and single-column wins hide it.
                                If WinningPattern = 17 Or WinningPattern = 18 Or WinningPattern = 19 Or WinningPattern = 20 Or WinningPattern = 21 Or WinningPattern = 22 Or WinningPattern = 23 _
                                    Or WinningPattern = 24 Or WinningPattern = 25 Or WinningPattern = 26 Or WinningPattern = 27 Or WinningPattern = 28 Or WinningPattern = 34 Then

                                    If window.GoodCallButton.Visible = False Then
                                        window.GoodCallButton.Visible = True
                                    End If
                                ElseIf WinningPattern = 29 Or WinningPattern = 30 Or WinningPattern = 31 Or WinningPattern = 32 Or WinningPattern = 33 _
                                    Or WinningPattern = 36 Or WinningPattern = 37 Or WinningPattern = 38 Then
                                    ' Codes 29 to 33 and 36 to 38 hide the good-call button. Code
                                    ' 35 never reaches this branch because it is handled with the
                                    ' full house above.
                                    If window.GoodCallButton.Visible = True Then
                                        window.GoodCallButton.Visible = False
                                    End If
                                End If

                                ' All non-full-house quick wins are logged alike.
                                WriteLog("CheckTicket", "", True, False, False)

                            End If
                            ' The flash restarts from white for every quick win.
                            window.Flash = Color.White
                            AllCallerScreens(0).WinningLineFlashTimer.Enabled = True
                        End If
                    End If

                End If

                ' The serial area is filled white first, so the earlier serial text does not show
                ' through the new text.
                window.TicketGraphics.FillRectangle(Brushes.White, window.TicketLabelSerialNumberXpos, window.TicketLabelSerialNumberYpos, window.SerialNumberString_SizeF.Width, window.SerialNumberString_SizeF.Height)
                ' The serial shown is the text of the first screen's input box, drawn at the same
                ' place on every screen.
                window.TicketGraphics.DrawString(AllCallerScreens(0).SerialNoInputTextbox.Text, window.TicketLabelSerialNumber_Font, Brushes.Black, window.TicketLabelSerialNumberXpos, window.TicketLabelSerialNumberYpos)

                ' The Graphics is disposed on every pass and recreated from the bitmap on the next
                ' call. Invalidate then makes the label repaint from the updated bitmap.
                window.TicketGraphics.Dispose()
                ThisNumberTransp.Dispose()
                CellPen.Dispose()
                ResultBoxBrush.Dispose()
                ' The repaint is queued per screen, so each label shows its own bitmap after the
                ' loop.
                window.TicketLabel.Invalidate()

            Next

        Catch ex As System.Exception
            ' The error is shown here and not passed on. CheckSNButton_Click therefore goes on to
            ' its button handling after this method returns.
            MessageBox.Show(ex.Message, "CheckTheTicket", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#End Region

End Class
