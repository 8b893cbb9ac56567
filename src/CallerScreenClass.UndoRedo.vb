' Undoes and redoes number calls on the caller screens by moving numbers between
' NumbersBeenCalled, AllAvailableNumbers and the replay log NumbersCalledLog, whose position is
' held in NumbersCalledLogPointer. Undo drops the last called number, appends it back to
' AllAvailableNumbers and steps the pointer back. Redo steps the pointer forward, re-adds the
' logged number and removes the last available entry, so each Redo depends on the Undo before it
' having appended that number. Both handlers then repaint the board cells, current and previous
' number labels, totals and bingo lingo on each screen in AllCallerScreens, trim or extend the
' history ribbon, write a log entry and toggle the two buttons. Any exception is shown in a
' message box titled with the handler's name.
Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reverts the last call. The board cell of CurrentNumber is reset before the collections
    ''' change, so on entry CurrentNumber must still hold the number being undone.
    ''' </summary>
    Private Sub UndoButton_Click(sender As System.Object, e As System.EventArgs)
        Try
            My.Computer.Audio.Stop()
            If WinningLineFlashTimer.Enabled Then WinningLineFlashTimer.Enabled = False
            If SerialNoInputPanel.Visible Then
                For Each F In AllCallerScreens
                    F.TicketLabel.Visible = False
                Next
                SerialNoInputTextbox.Text = ""
            End If
            ' VB's And binds tighter than Or, so this reads as regular mode with a regular ticket
            ' type other than 4, or quick mode with a quick ticket type other than 4.
            If My.Settings.TicketType_RegularBingo <> 4 And My.Settings.PlayingRegularBingo Or My.Settings.TicketType_QuickBingo <> 4 And Not My.Settings.PlayingRegularBingo Then
                If GoodCallButton.Visible Then GoodCallButton.Visible = False
                FalseCallButton.Visible = True
            End If
            For Each F In AllCallerScreens
                ' BoardCollection is indexed by the called number, so this picks the cell of the
                ' number being undone and restores its not-called colour.
                F.LabelToUpdate = F.BoardCollection.Item(CurrentNumber)
                F.LabelToUpdate.ForeColor = F.FlashBoard_NotCalled_Color
                F.LabelToUpdate.Font = New System.Drawing.Font(F.LabelToUpdate.Font, F.BingoBoardPanelControlsFontStyle)
            Next
            TotalNumbersCalled = TotalNumbersCalled - 1
            'change the good call button mode separately
            If My.Settings.TicketType_RegularBingo = 4 And My.Settings.PlayingRegularBingo Then
                ' For ticket type 4 the Good Call button is not hidden but re-evaluated from the
                ' current game's tag.
                GoodCallButton.Enabled = EnableGoodCallButton(CurrentGameLabel.Tag.ToString)
            ElseIf My.Settings.TicketType_QuickBingo = 4 And Not My.Settings.PlayingRegularBingo Then
                GoodCallButton.Enabled = EnableGoodCallButton(CurrentGameLabel.Tag.ToString)
            End If

            Dim tempCNCollection As New Collection
            For i1 = 1 To GameStoppedNumbers.Count
                tempCNCollection.Add((GameStoppedNumbers.Item(i1)), CStr(GameStoppedNumbers.Item(i1)))
            Next i1
            ' Collection.Contains tests keys, so this asks whether the log holds an entry keyed by
            ' the text of the last called number. Example: with NumbersBeenCalled holding 5, 12,
            ' 40 and CurrentNumber 40, the 40 is removed, added back to AllAvailableNumbers under
            ' key "40", and the pointer drops by one.
            If NumbersCalledLog.Contains(CStr(NumbersBeenCalled.Item(NumbersBeenCalled.Count))) Then
                NumbersBeenCalled.Remove(NumbersBeenCalled.Count)
                AllAvailableNumbers.Add(CurrentNumber, CStr(CurrentNumber))
                NumbersCalledLogPointer -= 1
                ' Undo is disabled once the pointer falls below 2.
                If NumbersCalledLogPointer < 2 Then UndoButton.Enabled = False
                'auto verify prizes
                If My.Settings.PlayingRegularBingo Then
                    If My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_RegularBingo <> 4 Then
                        ' Passes False here, where Redo passes True for the same prize check.
                        AutoVerify(CurrentNumber, False)
                    End If
                ElseIf My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_QuickBingo <> 4 Then
                    AutoVerify(CurrentNumber, False)
                End If
            Else
                ' A last number with no log entry cannot be undone, so only the button is disabled
                ' and the remaining steps still run.
                UndoButton.Enabled = False
            End If
            Dim TextToFind As String = ""
            Dim posn As Integer = HistoryRibbonRichTextBox.Rtf.LastIndexOf(TextToFind)
            HistoryRibbonRichTextBox.Rtf = HistoryRibbonRichTextBox.Rtf.Remove(posn)
            TextToFind = ", "
            ' Each call appends ", " before its number, so cutting the RTF at the last ", " drops
            ' the final number from the ribbon.
            posn = HistoryRibbonRichTextBox.Rtf.LastIndexOf(TextToFind)
            HistoryRibbonRichTextBox.Rtf = HistoryRibbonRichTextBox.Rtf.Remove(posn)

            ' Shrinks the ribbon from 40 back to 23 pixels once the remaining text fits its width,
            ' the reverse of Redo's growth check.
            If HistoryRibbonRichTextBox.Height = 40 And System.Windows.Forms.TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width <= HistoryRibbonRichTextBox.Width Then HistoryRibbonRichTextBox.Height = 23

            WriteLog("UndoButton", "", False, False, False)

            ' After the removal the new last entry becomes the current number, and the entry
            ' before it, or 0 when only one remains, becomes the previous number.
            CurrentNumber = CInt(NumbersBeenCalled.Item(NumbersBeenCalled.Count))
            For Each F In AllCallerScreens
                If NumbersBeenCalled.Count > 1 Then
                    F.PreviousNumberLabel.Tag = NumbersBeenCalled.Item(NumbersBeenCalled.Count - 1)
                Else
                    F.PreviousNumberLabel.Tag = 0
                End If

                F.PreviousNumberLabel.Invalidate()

                ' UpdateTheCache runs once per screen inside this loop, after NumbersBeenCalled
                ' has already been shortened.
                UpdateTheCache()

                    F.CurrentCalledNumberLabel.Tag = CurrentNumber
                    F.CurrentCalledNumberLabel.Location = F.CurrentCalledNumberLabel_WithFlashboardLocation
                    F.CurrentCalledNumberLabel.Visible = True
                    F.CurrentCalledNumberLabel.Invalidate()

                F.TotalNumbersLabel.Text = CStr(TotalNumbersCalled)

                If F.ShowBingoLingo Then
                    ' BingoLingoCollection is indexed by number, so a number beyond its count
                    ' hides the label instead of reading past the end.
                    If BingoLingoCollection.Count >= CurrentNumber Then
                        F.BingoLingoLabel.Visible = True
                        F.BingoLingoLabel.Text = CStr(BingoLingoCollection.Item(CurrentNumber))
                        ' Centres the label on the stored top-centre point: an X of 400 and a
                        ' label width of 120 put its left edge at 340.
                        If My.Settings.UseRegularDefaultLayout And My.Settings.PlayingRegularBingo Or My.Settings.UseQuickDefaultLayout And Not My.Settings.PlayingRegularBingo Then F.BingoLingoLabel.Location = New Point(CInt(F.BingoLingoLabel_WithFlashboardLocationTopCentre.X - (F.BingoLingoLabel.Width / 2)), F.BingoLingoLabel_WithFlashboardLocationTopCentre.Y)
                    Else
                        F.BingoLingoLabel.Visible = False
                    End If
                End If

                ' Leaves Undo disabled when only one called number remains.
                If NumbersBeenCalled.Count = 1 Then UndoButton.Enabled = False
                If Not RedoButton.Enabled Then RedoButton.Enabled = True
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UndoButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub
    ''' <summary>
    ''' Re-applies the next number in NumbersCalledLog after one or more Undo clicks.
    ''' </summary>
    Private Sub RedoButton_Click(sender As System.Object, e As System.EventArgs)
        Try
            If WinningLineFlashTimer.Enabled Then WinningLineFlashTimer.Enabled = False
            If SerialNoInputPanel.Visible Then
                For Each F In AllCallerScreens
                    F.TicketLabel.Visible = False
                Next
                SerialNoInputTextbox.Text = ""
            End If
            TotalNumbersCalled = TotalNumbersCalled + 1
            'change the good call button mode separately
            If My.Settings.TicketType_RegularBingo = 4 And My.Settings.PlayingRegularBingo Then
                GoodCallButton.Enabled = EnableGoodCallButton(CurrentGameLabel.Tag.ToString)
            ElseIf My.Settings.TicketType_QuickBingo = 4 And Not My.Settings.PlayingRegularBingo Then
                GoodCallButton.Enabled = EnableGoodCallButton(CurrentGameLabel.Tag.ToString)

            End If
            ' The pointer is advanced first so it indexes the number being re-applied; adding a
            ' key already in NumbersBeenCalled raises an error that the Catch reports.
            NumbersCalledLogPointer += 1
            Dim tempCNCollection As Collection = GameStoppedNumbers
            NumbersBeenCalled.Add(NumbersCalledLog.Item(NumbersCalledLogPointer), CStr(NumbersCalledLog.Item(NumbersCalledLogPointer)))
            ' Removes the last available number, which is the entry Undo appended for this number.
            AllAvailableNumbers.Remove(AllAvailableNumbers.Count)
            UpdateTheCache()
            If TotalNumbersCalled > 0 Then
                For Each F In AllCallerScreens
                    ' Recolours the cell of the number before the one just re-added as called, and
                    ' starts GridFlashTimer if it is idle.
                    F.LabelToUpdate = F.BoardCollection(NumbersBeenCalled.Item(NumbersBeenCalled.Count - 1))
                    F.LabelToUpdate.ForeColor = F.FlashBoard_Called_Color
                    F.LabelToUpdate.Font = New System.Drawing.Font(F.LabelToUpdate.Font, F.BingoBoardPanelControlsFontStyle)

                    If Not GridFlashTimer.Enabled Then
                        GridFlashTimer.Enabled = True
                    End If
                Next
            End If
            For Each F In AllCallerScreens
                If NumbersBeenCalled.Count > 1 Then
                    ' CurrentNumber briefly holds the previous number here and is replaced with
                    ' the logged number after this loop.
                    CurrentNumber = CInt(NumbersBeenCalled.Item(NumbersBeenCalled.Count - 1))
                    F.PreviousNumberLabel.Tag = CurrentNumber
                Else
                    F.PreviousNumberLabel.Tag = 0
                End If
                F.PreviousNumberLabel.Invalidate()
            Next
            CurrentNumber = CInt(NumbersCalledLog.Item(NumbersCalledLogPointer))
            'auto verify prizes
            If My.Settings.PlayingRegularBingo Then
                If My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_RegularBingo <> 4 Then
                    ' True marks a re-applied call for AutoVerify, the counterpart of Undo's
                    ' False.
                    AutoVerify(CurrentNumber, True)
                End If
            ElseIf My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And My.Settings.TicketType_QuickBingo <> 4 Then
                AutoVerify(CurrentNumber, True)
            End If

            WriteLog("RedoButton", "", False, False, False)

            For Each F In AllCallerScreens
                F.CurrentCalledNumberLabel.Tag = CurrentNumber
                F.CurrentCalledNumberLabel.Location = F.CurrentCalledNumberLabel_WithFlashboardLocation
                F.CurrentCalledNumberLabel.Visible = True
                F.CurrentCalledNumberLabel.Invalidate()
            Next
            ' Numbers found in GameStoppedNumbers are highlighted on a grey background; others are
            ' written black on white. This branch appends first and then selects the last
            ' occurrence of the number's text, which is the one just appended; the other branch
            ' sets the style at the end before appending.
            If GameStoppedNumbers.Contains(CStr(CurrentNumber)) Then
                HistoryRibbonRichTextBox.AppendText(", " & CStr(CurrentCalledNumberLabel.Tag))
                ' Grows the ribbon from 23 to 40 pixels when the text no longer fits its width.
                If HistoryRibbonRichTextBox.Height = 23 And System.Windows.Forms.TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width >= HistoryRibbonRichTextBox.Width Then HistoryRibbonRichTextBox.Height = 40

                'find the last del from the text
                Dim searchString As String = CStr(CurrentNumber)
                Dim insertPos As Integer = HistoryRibbonRichTextBox.Text.LastIndexOf(searchString)
                HistoryRibbonRichTextBox.SelectionStart = insertPos
                HistoryRibbonRichTextBox.SelectionLength = searchString.Length
            HistoryRibbonRichTextBox.SelectionColor = Color.Black
            HistoryRibbonRichTextBox.SelectionBackColor = Color.Gainsboro
            HistoryRibbonRichTextBox.SelectionFont = New Drawing.Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)
        Else
            HistoryRibbonRichTextBox.SelectionStart = HistoryRibbonRichTextBox.TextLength
            HistoryRibbonRichTextBox.SelectionColor = Color.Black
            HistoryRibbonRichTextBox.SelectionBackColor = Color.White
            HistoryRibbonRichTextBox.SelectionFont = New Drawing.Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)
            HistoryRibbonRichTextBox.AppendText(", " & CStr(CurrentCalledNumberLabel.Tag))


            If HistoryRibbonRichTextBox.Height = 23 And System.Windows.Forms.TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width >= HistoryRibbonRichTextBox.Width Then HistoryRibbonRichTextBox.Height = 40
        End If
            For Each F In AllCallerScreens
                F.TotalNumbersLabel.Text = CStr(TotalNumbersCalled)

                If F.ShowBingoLingo Then
                    If BingoLingoCollection.Count >= CurrentNumber Then
                        F.BingoLingoLabel.Visible = True
                        F.BingoLingoLabel.Text = CStr(BingoLingoCollection.Item(CurrentNumber))
                        If My.Settings.UseRegularDefaultLayout And My.Settings.PlayingRegularBingo Or My.Settings.UseQuickDefaultLayout And Not My.Settings.PlayingRegularBingo Then F.BingoLingoLabel.Location = New Point(CInt(F.BingoLingoLabel_WithFlashboardLocationTopCentre.X - (F.BingoLingoLabel.Width / 2)), F.BingoLingoLabel_WithFlashboardLocationTopCentre.Y)
                    Else
                        F.BingoLingoLabel.Visible = False
                    End If
                End If
            Next
            ' Redo is disabled once the pointer reaches the last log entry, and any Redo makes
            ' Undo available again.
            If NumbersCalledLogPointer = NumbersCalledLog.Count Then RedoButton.Enabled = False
            If Not UndoButton.Enabled Then UndoButton.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RedoButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub
End Class
