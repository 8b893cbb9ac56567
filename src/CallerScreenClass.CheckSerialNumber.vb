' Looks up the ticket a player claims by its serial number and loads its cells into ThisTicketData
' so that CheckTheTicket can judge the claim. The serial is padded to five digits and
' range-checked for the chosen ticket set. Its ticket text is then either cut from a built-in
' resource string or found among the rows that GetUserTickets loads from a user data file. Every
' caller screen is switched to show the ticket label, the two-character cells are decoded into the
' array, and CheckTheTicket runs. Last, the good-call button may be positioned and shown if it is
' hidden.
Option Explicit On
Option Strict On

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception raised below lands in the Catch at the end and is shown in a message box. One
    ''' example is CDbl on typed text that is not a number.
    ''' </summary>
    Private Sub CheckSNButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' These three steps run before the serial is validated. The ribbon, audio and
            ' winning-line flash therefore change even when the check then stops with a warning.
            If My.Settings.ShowHistoryRibbon = True Then HistoryRibbonRichTextBox.Visible = True
            My.Computer.Audio.Stop()
            WinningLineFlashTimer.Enabled = False
            Dim TicketNumber As String
            Dim TicketPosition As Integer
            ' A 1-based character index into CheckString, which moves forward by 2 for each
            ' decoded cell.
            Dim TicketDataPosition As Long = 1&
            Dim TicketDataString As String
            Dim CheckString As String = ""
            Dim SNString As String = "0000"
            ' Input of one to four characters is left-padded with zeros to five, so "42" becomes
            ' "00042". Input of five or more characters is kept as typed, and empty input warns
            ' and exits.
            If Len(SerialNoInputTextbox.Text) > 0& And Len(SerialNoInputTextbox.Text) < 5 Then SerialNoInputTextbox.Text = Strings.Right(SNString & SerialNoInputTextbox.Text, 5) Else If Len(SerialNoInputTextbox.Text) < 1 Then MessageBox.Show(strEnterASerialNumber, strEnterASerialNumberCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            ' Zero is not a serial. Any all-zero input of up to five characters reaches this test
            ' as "00000" because of the padding above.
            If SerialNoInputTextbox.Text = "00000" Then MessageBox.Show(strEnterAValidSerialNumber, strEnterAValidSerialNumberCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            ThisTicketData = Nothing
            Dim i As Integer = 1&

            '*******90 No Regular bingo tickets**************
            If My.Settings.PlayingRegularBingo = True Then
                ' Slots 1 to 27 each hold one cell, and slot 0 is unused. The ReDim comes before
                ' the range check, so an exit there leaves an array of empty slots.
                ReDim ThisTicketData(27)
                ' The upper bounds are 30000, 16800 or 99999 serials for ticket sets 1, 2 and 3.
                ' If the setting holds any other value, no branch below fills CheckString, so
                ' decoding meets empty text and the Catch reports it.
                If (My.Settings.TicketType_RegularBingo = 1 And CDbl(SerialNoInputTextbox.Text) > 30000) Or
                    (My.Settings.TicketType_RegularBingo = 2 And CDbl(SerialNoInputTextbox.Text) > 16800) Or
                    (My.Settings.TicketType_RegularBingo = 3 And CDbl(SerialNoInputTextbox.Text) > 99999) Then
                    MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
                End If

                If My.Settings.TicketType_RegularBingo = 1 Then '********30000 Ticket
                    TicketDataString = My.Resources.RegularData_30000Tickets
                    ' Each ticket owns a 60-character slot, and its 54 cell characters start at
                    ' the 7th character of that slot. For example, serial 1 gives i = 60 - 53 = 7
                    ' and serial 2 gives i = 120 - 53 = 67.
                    i = CInt(CDbl(SerialNoInputTextbox.Text) * 60 - 53)
                    CheckString = Mid$(TicketDataString, i, 54)
                ElseIf My.Settings.TicketType_RegularBingo = 2 Then '********16800 Ticket
                    TicketDataString = My.Resources._90NumberETData
                    ' Same 60-character slot layout as set 1, read from a different resource.
                    i = CInt(CDbl(SerialNoInputTextbox.Text) * 60 - 53)
                    CheckString = Mid$(TicketDataString, i, 54)
                ElseIf My.Settings.TicketType_RegularBingo = 3 Then '********99999 Tickets
                    Dim bt As BingoTypes = BingoTypes.Regular
                    ' Serials map to files of 5000 each by comparing the padded text. Five-digit
                    ' text sorts the same way as the numbers, so "05001" falls in file 2.
                    Select Case SerialNoInputTextbox.Text
                        Case "00001" To "05000" : Users90NumberTicketDataFileName = "\90NumberUserData1.dat"
                        Case "05001" To "10000" : Users90NumberTicketDataFileName = "\90NumberUserData2.dat"
                        Case "10001" To "15000" : Users90NumberTicketDataFileName = "\90NumberUserData3.dat"
                        Case "15001" To "20000" : Users90NumberTicketDataFileName = "\90NumberUserData4.dat"

                        Case "20001" To "25000" : Users90NumberTicketDataFileName = "\90NumberUserData5.dat"
                        Case "25001" To "30000" : Users90NumberTicketDataFileName = "\90NumberUserData6.dat"
                        Case "30001" To "35000" : Users90NumberTicketDataFileName = "\90NumberUserData7.dat"
                        Case "35001" To "40000" : Users90NumberTicketDataFileName = "\90NumberUserData8.dat"
                        Case "40001" To "45000" : Users90NumberTicketDataFileName = "\90NumberUserData9.dat"
                        Case "45001" To "50000" : Users90NumberTicketDataFileName = "\90NumberUserData10.dat"

                        Case "50001" To "55000" : Users90NumberTicketDataFileName = "\90NumberUserData11.dat"
                        Case "55001" To "60000" : Users90NumberTicketDataFileName = "\90NumberUserData12.dat"
                        Case "60001" To "65000" : Users90NumberTicketDataFileName = "\90NumberUserData13.dat"
                        Case "65001" To "70000" : Users90NumberTicketDataFileName = "\90NumberUserData14.dat"
                        Case "70001" To "75000" : Users90NumberTicketDataFileName = "\90NumberUserData15.dat"
                        Case "75001" To "80000" : Users90NumberTicketDataFileName = "\90NumberUserData16.dat"

                        Case "80001" To "85000" : Users90NumberTicketDataFileName = "\90NumberUserData17.dat"
                        Case "85001" To "90000" : Users90NumberTicketDataFileName = "\90NumberUserData18.dat"
                        Case "90001" To "95000" : Users90NumberTicketDataFileName = "\90NumberUserData19.dat"
                        Case "95001" To "99999" : Users90NumberTicketDataFileName = "\90NumberUserData20.dat"
                    End Select
                    ' GetUserTickets fills User90NumberTicketsArray from the chosen file. The code
                    ' below reads column 1 of each row as the serial and column 2 as the ticket
                    ' text, and treats Length / 3 as the row count.
                    GetUserTickets(bt, Users90NumberTicketDataFileName)
                    Dim SNArray() As Integer = Nothing
                    If User90NumberTicketsArray.Length > 0 Then
                        Dim SerialNumber As Integer
                        ' SNArray has one spare slot. Index 0 stays 0 and the row serials go to
                        ' indexes 1 upward. Zero was rejected earlier, so the spare 0 never
                        ' produces a match.
                        ReDim SNArray(CInt(User90NumberTicketsArray.Length / 3))
                        For SerialNumber = 0 To CInt(User90NumberTicketsArray.Length / 3) - 1
                            SNArray(SerialNumber + 1) = CInt(User90NumberTicketsArray(SerialNumber, 1))
                        Next
                        If SNArray.Contains(CInt(SerialNoInputTextbox.Text)) = False Then
                            MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' This second pass fetches the ticket text. It compares serials as text rather
                    ' than as integers, so only a stored serial written exactly like the padded
                    ' input matches. If several rows match, the last one wins.
                    For SerialNumber As Integer = 0 To CInt(User90NumberTicketsArray.Length / 3) - 1
                        If User90NumberTicketsArray(SerialNumber, 1) = SerialNoInputTextbox.Text Then CheckString = User90NumberTicketsArray(SerialNumber, 2)
                    Next
                End If
                '***Place tickets in Panel
                For Each page As CallerScreenClass In AllCallerScreens
                    ' Each screen in AllCallerScreens swaps the called-number and lingo labels for
                    ' the ticket label, and Invalidate makes that label repaint with the new
                    ' ticket.
                    If page.CurrentCalledNumberLabel.Visible = True Then page.CurrentCalledNumberLabel.Visible = False
                    If page.BingoLingoLabel.Visible = True Then page.BingoLingoLabel.Visible = False
                    If page.TicketLabel.Visible = False Then page.TicketLabel.Visible = True
                    page.TicketLabel.Invalidate()
                Next

                TicketDataPosition = 1
                ' Each cell is two characters. "00" becomes an empty cell, a leading zero is
                ' dropped so "07" gives "7", and any other pair such as "45" is kept. If
                ' CheckString has fewer than 54 characters, Mid$ returns empty text, CDbl throws
                ' and the Catch reports it.
                For TicketPosition = 1 To 27
                    TicketNumber = Mid$(CheckString, CInt(TicketDataPosition), 2)
                    If CDbl(Strings.Left(TicketNumber, 1)) = 0 Then
                        If TicketNumber = "00" Then
                            ThisTicketData(TicketPosition) = ""
                            TicketDataPosition += 2&
                        Else
                            TicketNumber = Strings.Right(TicketNumber, 1)

                            ThisTicketData(TicketPosition) = TicketNumber
                            TicketDataPosition += 2&
                        End If
                    Else
                        ThisTicketData(TicketPosition) = TicketNumber
                        TicketDataPosition += 2&
                    End If
                Next TicketPosition

            Else  '**************80 No Quick bingo tickets**************
                ' Slots 1 to 16 each hold one cell, and slot 0 is unused.
                ReDim ThisTicketData(16)
                ' The upper bounds are 30000, 1995 or 19950 serials for ticket sets 1, 2 and 3.
                ' Any other setting value leaves CheckString empty.
                If (My.Settings.TicketType_QuickBingo = 1 And CDbl(SerialNoInputTextbox.Text) > 30000) Or
                    (My.Settings.TicketType_QuickBingo = 2 And CDbl(SerialNoInputTextbox.Text) > 1995) Or
                    (My.Settings.TicketType_QuickBingo = 3 And CDbl(SerialNoInputTextbox.Text) > 19950) Then
                    MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
                End If
                If My.Settings.TicketType_QuickBingo = 1 Then '********30000 Ticket
                    TicketDataString = My.Resources.QuickData_30000Tickets
                    ' Each ticket owns a 38-character slot, and its 32 cell characters start at
                    ' the 7th character of that slot. For example, serial 1 gives i = 38 - 31 = 7
                    ' and serial 2 gives i = 45.
                    i = CInt(CDbl(SerialNoInputTextbox.Text) * 38 - 31)
                    CheckString = Mid$(TicketDataString, i, 32)
                ElseIf My.Settings.TicketType_QuickBingo = 2 Then '********1995 Ticket
                    TicketDataString = My.Resources._80NumberETData
                    ' Each ticket owns a 40-character slot, and its cells start at the 9th
                    ' character. For example, serial 1 gives i = 40 - 31 = 9 and serial 2 gives i
                    ' = 49.
                    i = CInt(CDbl(SerialNoInputTextbox.Text) * 40 - 31)
                    CheckString = Mid$(TicketDataString, i, 32)
                ElseIf My.Settings.TicketType_QuickBingo = 3 Then '********19950 Tickets
                    Dim bt As BingoTypes = BingoTypes.Quick
                    ' File n covers serials 1995 × (n - 1) + 1 to 1995 × n. For example, "01996"
                    ' to "03990" is file 2, and "19950" is the last serial, in file 10.
                    Select Case SerialNoInputTextbox.Text
                        Case "00001" To "01995" : Users80NumberTicketDataFileName = "\80NumberUserData1.dat"
                        Case "01996" To "03990" : Users80NumberTicketDataFileName = "\80NumberUserData2.dat"
                        Case "03991" To "05985" : Users80NumberTicketDataFileName = "\80NumberUserData3.dat"
                        Case "05986" To "07980" : Users80NumberTicketDataFileName = "\80NumberUserData4.dat"
                        Case "07981" To "09975" : Users80NumberTicketDataFileName = "\80NumberUserData5.dat"
                        Case "09976" To "11970" : Users80NumberTicketDataFileName = "\80NumberUserData6.dat"
                        Case "11971" To "13965" : Users80NumberTicketDataFileName = "\80NumberUserData7.dat"
                        Case "13966" To "15960" : Users80NumberTicketDataFileName = "\80NumberUserData8.dat"
                        Case "15961" To "17955" : Users80NumberTicketDataFileName = "\80NumberUserData9.dat"
                        Case "17956" To "19950" : Users80NumberTicketDataFileName = "\80NumberUserData10.dat"
                    End Select
                    ' Fills User80NumberTicketsArray, which is read with the same column layout
                    ' and the same two passes as the 90-number path.
                    GetUserTickets(bt, Users80NumberTicketDataFileName)
                    Dim SNArray() As Integer = Nothing
                    If User80NumberTicketsArray.Length > 0 Then
                        Dim SerialNumber As Integer
                        ReDim SNArray(CInt(User80NumberTicketsArray.Length / 3))
                        For SerialNumber = 0 To CInt(User80NumberTicketsArray.Length / 3) - 1
                            SNArray(SerialNumber + 1) = CInt(User80NumberTicketsArray(SerialNumber, 1))
                        Next
                        If SNArray.Contains(CInt(SerialNoInputTextbox.Text)) = False Then
                            MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show(strSerialNumberNotFound, StrSerialNumberNotFoundCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    For SerialNumber As Integer = 0 To CInt(User80NumberTicketsArray.Length / 3) - 1
                        If User80NumberTicketsArray(SerialNumber, 1) = SerialNoInputTextbox.Text Then CheckString = User80NumberTicketsArray(SerialNumber, 2)
                    Next
                End If
                '***Place tickets in Panel
                For Each page As CallerScreenClass In AllCallerScreens
                    If page.CurrentCalledNumberLabel.Visible = True Then page.CurrentCalledNumberLabel.Visible = False
                    If page.BingoLingoLabel.Visible = True Then page.BingoLingoLabel.Visible = False
                    If page.TicketLabel.Visible = False Then page.TicketLabel.Visible = True
                    page.TicketLabel.Invalidate()
                Next


                TicketDataPosition = 1
                For TicketPosition = 1 To 16
                    TicketNumber = Mid$(CheckString, CInt(TicketDataPosition), 2)
                    ' Unlike the 90-number decoding, "00" is not turned into an empty cell. It
                    ' only loses its leading zero and is stored as "0".
                    If CDbl(Strings.Left(TicketNumber, 1)) = 0 Then
                        TicketNumber = Strings.Right(TicketNumber, 1)

                        ThisTicketData(TicketPosition) = (TicketNumber)
                        TicketDataPosition += 2&
                    Else
                        ThisTicketData(TicketPosition) = TicketNumber
                        TicketDataPosition += 2&
                    End If
                Next TicketPosition
            End If
            ' CheckTheTicket runs only after ThisTicketData has been completely refilled for this
            ' serial.
            CheckTheTicket()
            ' This runs only while the good-call button is hidden, so layout and the
            ' ShowGoodCallButton_BelreVio check happen once until it is hidden again.
            If (My.Settings.TicketType_RegularBingo = 2 And GoodCallButton.Visible = False) Or
               (My.Settings.AlwaysShowGoodCallButton = True And GoodCallButton.Visible = False And My.Settings.PlayingRegularBingo = True) Or
               (My.Settings.TicketType_QuickBingo = 2 And GoodCallButton.Visible = False) Or
               (My.Settings.AlwaysShowGoodCallButton = True And GoodCallButton.Visible = False And My.Settings.PlayingRegularBingo = False) Then
                ' This step runs only with the default layout of the current game. FalseCallButton
                ' is placed one border width in, and GoodCallButton sits one border width to its
                ' right. At a client width of 800 the form's left edge is the anchor; otherwise
                ' FlashBoardPanel's left edge is used.
                If (My.Settings.UseRegularDefaultLayout = True And My.Settings.PlayingRegularBingo = True) Or
                   (My.Settings.UseQuickDefaultLayout = True And My.Settings.PlayingRegularBingo = False) Then
                    If Me.ClientSize.Width = 800 Then
                        FalseCallButton.Left = Me.ClientRectangle.Left + FlashBoardBorderWidth
                        GoodCallButton.Left = FalseCallButton.Left + FalseCallButton.Width + FlashBoardBorderWidth
                    Else
                        FalseCallButton.Left = FlashBoardPanel.Left + FlashBoardBorderWidth
                        GoodCallButton.Left = FalseCallButton.Left + FalseCallButton.Width + FlashBoardBorderWidth
                    End If
                End If
                ' CurrentGameLabel.Tag must hold a value here, because ToString on Nothing would
                ' throw and end in the Catch.
                GoodCallButton.Visible = ShowGoodCallButton_BelreVio(CurrentGameLabel.Tag.ToString)
                If GoodCallButton.Visible = True Then GoodCallButton.Enabled = True
            End If


        Catch ex As Exception
            ' The caption names this handler so the user can tell where the error arose.
            MessageBox.Show(ex.Message, "CheckSNButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
