' Restores and redraws the bingo caller screens from shared game state: a pacer countdown, a
' flashing current number on the board, custom painting of board labels, a formatted history
' ribbon, and rebuilding a game from cached data. CacheSetupScreen fills the shared collections
' (NumbersBeenCalled, AllAvailableNumbers, NumbersCalledLog, GameStoppedNumbers, WinningNumbers)
' and sets CurrentNumber, lays out every screen in AllCallerScreens, then calls EditRTFCode.
' GridFlashTimer_Tick swaps the colour of each screen's LabelToUpdate. FlashBoard_Paint reads that
' label's ForeColor when it paints the current number, so the flash reaches the board through the
' paint handler. LabelToUpdate must therefore be assigned before the current number is painted.
Option Explicit On
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    'Displays the current time remaining and plays a tone when pacer reaches zero
    Private Sub CountDownTimer_Tick(sender As System.Object, e As System.EventArgs) Handles CountDownTimer.Tick
        Try
            ' The label text is the running value and goes down by 0.5 per tick, so a start of "3"
            ' becomes 2.5, 2, 1.5, 1, 0.5, 0 and stops on the sixth tick. If the text is not
            ' numeric, CDbl throws and the message box in the Catch is shown instead.
            Dim Decrement As Double = CDbl(CountdownTimerLabel.Text) - 0.5
            CountdownTimerLabel.Text = CStr(Decrement)
            ' The test is <= rather than = so that a start value that is not a multiple of 0.5
            ' still stops the timer (0.3 becomes -0.2 and ends here).
            If CDbl(Decrement) <= 0 Then
                CountDownTimer.Enabled = False
                'Play the chime provided that the system is not speaking because it just speaks when it reaches 0 and the chime sound overlays the speech voice
                If ManualCallingFlag = True And My.Settings.UseSpeech = False And My.Settings.PlaySoundWhenGamePacerIsZero = True Then
                    ' The existence check means a missing wave file skips the chime without
                    ' raising an error. Background mode returns at once, so the tick handler is
                    ' not held up while the sound plays.
                    If My.Computer.FileSystem.FileExists(PathToVoices + "\GamePacerZero.wav") = True Then
                        My.Computer.Audio.Play(PathToVoices + "\GamePacerZero.wav", AudioPlayMode.Background)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CountDownTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Flashes the current called number on every caller screen by switching its label's colour
    ''' between the called and not-called board colours on each tick.
    ''' </summary>
    Private Sub GridFlashTimer_Tick(sender As System.Object, e As System.EventArgs) Handles GridFlashTimer.Tick
        Try

            ' Once at least one number has been called, the timer is kept enabled. Nothing in this
            ' handler disables it.
            If TotalNumbersCalled > 0 Then
                GridFlashTimer.Enabled = True
            End If
            ' CurrentNumber is shared by all screens, but each screen has its own BoardCollection
            ' and colours, so the same number flashes on each board in that screen's own colours.
            For Each CallerScreenInstance As CallerScreenClass In AllCallerScreens
                With CallerScreenInstance
                    .LabelToUpdate = CType(.BoardCollection(CurrentNumber), Label)
                    ' The colour alternates on each tick. A starting value that is neither colour
                    ' becomes the called colour on the first tick, then not-called, then called
                    ' again.
                    If .FlashingGridColour = .FlashBoard_Called_Color Then
                        .FlashingGridColour = .FlashBoard_NotCalled_Color
                    Else
                        .FlashingGridColour = .FlashBoard_Called_Color
                    End If
                    ' The style is compared first so that a new Font is built only when the label
                    ' is not yet in the panel style plus Bold, rather than on every tick.
                    If .LabelToUpdate.Font.Style <> CType(.BingoBoardPanelControlsFontStyle Or FontStyle.Bold, FontStyle) Then
                        .LabelToUpdate.Font = New Font(.LabelToUpdate.Font, CType(.BingoBoardPanelControlsFontStyle Or FontStyle.Bold, FontStyle))
                    End If
                    ' Changing ForeColor causes a repaint. FlashBoard_Paint then draws the current
                    ' number with this colour.
                    .LabelToUpdate.ForeColor = .FlashingGridColour
                End With
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GridFlashTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the number on one board label. The sender must be a Label inside a Panel whose parent
    ''' is a CallerScreenClass, otherwise a cast fails and the Catch reports it.
    ''' </summary>
    Private Sub FlashBoard_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        Try
            Dim ctlPanelLabelTBD As Label = CType(sender, Label)
            Dim ctlCallerScreenTBD As CallerScreenClass = CType(CType(ctlPanelLabelTBD.Parent, Panel).Parent, CallerScreenClass)
            Dim ctlName As String = ctlPanelLabelTBD.Name
            ' The font and brush created here are disposed before they are used. Each branch below
            ' assigns the font and brush that are actually drawn with.
            Dim FontToDraw As New Font("Arial", 10, FontStyle.Strikeout, GraphicsUnit.Point)
            Dim BrushToWriteWith As New SolidBrush(Color.Blue)

            ' The label name is split on "FlashBoard", so a name such as "FlashBoard42" gives {"",
            ' "42"} and sSplit(1) is the number's text. A name without that marker has no second
            ' element, and indexing it throws.
            Dim sSplit() As String = Split(ctlName, "FlashBoard", , CompareMethod.Binary)

            FontToDraw.Dispose()
            BrushToWriteWith.Dispose()
            ' AllAvailableNumbers is keyed by the number as a string and holds only numbers not
            ' yet called.
            If AllAvailableNumbers.Contains(sSplit(1)) Then 'Then its a number that has not been called
                BrushToWriteWith = New SolidBrush(ctlCallerScreenTBD.FlashBoard_NotCalled_Color)
                FontToDraw = New Font(ctlPanelLabelTBD.Font.FontFamily, ctlCallerScreenTBD.BingoBoardNonCurrentNumber_FontSize, ctlPanelLabelTBD.Font.Style)
            Else 'It is not in the notcalledgrid so must be a called number
                ' The module-level CurrentNumber is read explicitly through its module name into
                ' this local variable.
                Dim CurrentNumber As Integer = PublicVariablesModule.CurrentNumber
                ' The current number is drawn in whatever colour the flash timer last gave
                ' LabelToUpdate, using the larger current-number font. Other called numbers use
                ' the fixed called colour and the smaller font.
                If CDbl(sSplit(1)) = CurrentNumber Then
                    BrushToWriteWith = New SolidBrush(ctlCallerScreenTBD.LabelToUpdate.ForeColor)
                    FontToDraw = New Font(ctlPanelLabelTBD.Font.FontFamily, ctlCallerScreenTBD.BingoBoardCurrentNumber_FontSize, ctlPanelLabelTBD.Font.Style)
                Else
                    BrushToWriteWith = New SolidBrush(ctlCallerScreenTBD.FlashBoard_Called_Color)
                    FontToDraw = New Font(ctlPanelLabelTBD.Font.FontFamily, ctlCallerScreenTBD.BingoBoardNonCurrentNumber_FontSize, ctlPanelLabelTBD.Font.Style)
                End If
            End If

            Dim SizeOfStringToDraw As SizeF = New SizeF()
            ' The height comes from TextRenderer, while the width comes from GDI+ with
            ' GenericTypographic. That width matches the DrawString call below, which uses the
            ' same format and so adds no extra padding.
            SizeOfStringToDraw.Height = (TextRenderer.MeasureText(sSplit(1), FontToDraw, New Size(Integer.MaxValue, Integer.MaxValue))).Height
            SizeOfStringToDraw.Width = e.Graphics.MeasureString(sSplit(1), FontToDraw, CType(New Size(Integer.MaxValue, Integer.MaxValue), SizeF), StringFormat.GenericTypographic()).Width
            Dim PointToStartDrawing As Point = New Point()
            ' Centring uses the size of the panel's Controls(1), not the sender, so every board
            ' label is assumed to share that size. For example, a width of 60 and a text width of
            ' 24 give X = 18.
            PointToStartDrawing.X = CInt(CDbl((ctlCallerScreenTBD.FlashBoardPanel.Controls(1).Width - SizeOfStringToDraw.Width) / 2))
            PointToStartDrawing.Y = CInt(CDbl((ctlCallerScreenTBD.FlashBoardPanel.Controls(1).Height - SizeOfStringToDraw.Height) / 2))
            e.Graphics.DrawString(sSplit(1), FontToDraw, BrushToWriteWith, PointToStartDrawing, StringFormat.GenericTypographic)
            ' Both objects were created in this call and are released once drawing is done.
            FontToDraw.Dispose()
            BrushToWriteWith.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashBoard_Paint", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the history ribbon from NumbersBeenCalled in call order. Stopped-game numbers are
    ''' black on Gainsboro, winning numbers are bold red on yellow, and all other numbers are plain
    ''' black on white.
    ''' </summary>
    Private Sub EditRTFCode()
        Try
            HistoryRibbonRichTextBox.Clear()
            With Me
                ' The loop variable is the form member Counter_2, reached through With Me. The
                ' Counter_2 references inside the loop are that same member, and NumbersBeenCalled
                ' is indexed from 1.
                For .Counter_2 = 1 To NumbersBeenCalled.Count
                    If GameStoppedNumbers.Contains(CStr(NumbersBeenCalled.Item(Counter_2))) Then
                        ' The first entry is written without a separator, and every later entry is
                        ' preceded by ", ".
                        If HistoryRibbonRichTextBox.Text = "" Then
                            HistoryRibbonRichTextBox.AppendText(CStr(NumbersBeenCalled.Item(Counter_2)))
                        Else
                            HistoryRibbonRichTextBox.AppendText(", " + CStr(NumbersBeenCalled.Item(Counter_2)))
                            ' In either default layout, the ribbon grows once from height 23 to 40
                            ' when the measured text width passes the control width. Because the
                            ' height test is 23, it never grows again after that.
                            If (My.Settings.UseRegularDefaultLayout = True And My.Settings.PlayingRegularBingo = True) Or
                               (My.Settings.UseQuickDefaultLayout = True And My.Settings.PlayingRegularBingo = False) Then
                                If HistoryRibbonRichTextBox.Height = 23 And TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width > HistoryRibbonRichTextBox.Width Then
                                    HistoryRibbonRichTextBox.Height = 40
                                End If
                            End If
                        End If
                        Dim NumberCalled As String = CStr(NumbersBeenCalled.Item(Counter_2))
                        ' The number was just appended, so its last occurrence is at the end of
                        ' the text. This selects exactly the new entry even when the same digits
                        ' appear earlier, such as "7" inside "17".
                        Dim LastInstance As Integer = HistoryRibbonRichTextBox.Text.LastIndexOf(NumberCalled)
                        HistoryRibbonRichTextBox.SelectionStart = LastInstance
                        HistoryRibbonRichTextBox.SelectionLength = NumberCalled.Length
                        HistoryRibbonRichTextBox.SelectionColor = Color.Black
                        HistoryRibbonRichTextBox.SelectionBackColor = Color.Gainsboro
                        ' For stopped and winning numbers, the formatting is applied to the
                        ' selection after the text is appended, so only that number is highlighted
                        ' and not the separator.
                        HistoryRibbonRichTextBox.SelectionFont = New Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)

                    ElseIf WinningNumbers.Contains(CStr(NumbersBeenCalled.Item(Counter_2))) Then
                        If HistoryRibbonRichTextBox.Text = "" Then
                            HistoryRibbonRichTextBox.AppendText(CStr(NumbersBeenCalled.Item(Counter_2)))
                        Else
                            HistoryRibbonRichTextBox.AppendText(", " + CStr(NumbersBeenCalled.Item(Counter_2)))
                            If (My.Settings.UseRegularDefaultLayout = True And My.Settings.PlayingRegularBingo = True) Or
                               (My.Settings.UseQuickDefaultLayout = True And My.Settings.PlayingRegularBingo = False) Then
                                If HistoryRibbonRichTextBox.Height = 23 And TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width > HistoryRibbonRichTextBox.Width Then
                                    HistoryRibbonRichTextBox.Height = 40
                                End If
                            End If
                        End If
                        Dim NumberCalled As String = CStr(NumbersBeenCalled.Item(Counter_2))
                        Dim LastInstance As Integer = HistoryRibbonRichTextBox.Text.LastIndexOf(NumberCalled)
                        HistoryRibbonRichTextBox.SelectionStart = LastInstance
                        HistoryRibbonRichTextBox.SelectionLength = NumberCalled.Length
                        HistoryRibbonRichTextBox.SelectionColor = Color.Red
                        HistoryRibbonRichTextBox.SelectionBackColor = Color.Yellow
                        HistoryRibbonRichTextBox.SelectionFont = New Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style Or FontStyle.Bold)
                    Else
                        ' For ordinary numbers, the caret is moved to the end with nothing
                        ' selected and the formatting is set before appending. The appended text
                        ' takes the plain style instead of carrying over an earlier highlight.
                        HistoryRibbonRichTextBox.SelectionStart = HistoryRibbonRichTextBox.TextLength
                        HistoryRibbonRichTextBox.SelectionColor = Color.Black
                        HistoryRibbonRichTextBox.SelectionBackColor = Color.White
                        HistoryRibbonRichTextBox.SelectionFont = New Font(HistoryRibbonRichTextBox.Font, HistoryRibbonRichTextBox.Font.Style)

                        If HistoryRibbonRichTextBox.Text = "" Then
                            HistoryRibbonRichTextBox.AppendText(CStr(NumbersBeenCalled.Item(Counter_2)))
                        Else
                            HistoryRibbonRichTextBox.AppendText(", " + CStr(NumbersBeenCalled.Item(Counter_2)))
                            If (My.Settings.UseRegularDefaultLayout = True And My.Settings.PlayingRegularBingo = True) Or
                               (My.Settings.UseQuickDefaultLayout = True And My.Settings.PlayingRegularBingo = False) Then
                                If HistoryRibbonRichTextBox.Height = 23 And TextRenderer.MeasureText(HistoryRibbonRichTextBox.Text, HistoryRibbonRichTextBox.Font).Width > HistoryRibbonRichTextBox.Width Then
                                    HistoryRibbonRichTextBox.Height = 40
                                End If
                            End If

                        End If
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EditRTFCode", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Restores a game from CacheData. CacheData(1) holds the record number, and the record's
    ''' fields sit at offsets 4, 5, 6, 7 and 9 from CacheRecordNumber multiplied by
    ''' FlashBoardBorderWidth. For example, record 2 with that value at 10 puts the called-numbers
    ''' string at index 25.
    ''' </summary>
    Private Sub CacheSetupScreen()
        Try
            Dim CacheRecordNumber As Integer = CInt(CacheData(1))
            ' The called numbers are stored as two-digit pairs in call order, so "074213" means 7,
            ' 42 and then 13.
            Dim CacheNumbersCalled As String = CacheData(CacheRecordNumber * FlashBoardBorderWidth + 5)
            Dim NumbersCalledIndex As Integer = 1
            Dim NumbersCalled2 As String = CacheData(CacheRecordNumber * FlashBoardBorderWidth + 6)
            Dim NumbersCalled3 As String = CacheData(CacheRecordNumber * FlashBoardBorderWidth + 7)
            LogFileNameString = CacheData(CacheRecordNumber * FlashBoardBorderWidth + 9)
            For Each CallerScreenInstance As CallerScreenClass In AllCallerScreens
                ' Each screen's game label gets its Tag from SetCacheCurrentGameLabelTag, and the
                ' Text shows that Tag.
                CallerScreenInstance.CurrentGameLabel.Tag = SetCacheCurrentGameLabelTag()
                CallerScreenInstance.CurrentGameLabel.Text = CallerScreenInstance.CurrentGameLabel.Tag.ToString()
            Next
            Dim CacheNumbersCalledCounter As Integer
            Dim TempNumberCalled As Integer
            ' Each pair is read with Mid, added to NumbersBeenCalled under its string key if not
            ' already there, and removed from AllAvailableNumbers. After "074213", numbers 7, 42
            ' and 13 are marked as called.
            For CacheNumbersCalledCounter = 1 To CacheNumbersCalled.Length / 2
                TempNumberCalled = CInt(Mid(CacheNumbersCalled, NumbersCalledIndex, 2)) 'Get each individual number that has been called
                If Not NumbersBeenCalled.Contains(CStr(TempNumberCalled)) Then
                    NumbersBeenCalled.Add(TempNumberCalled, CStr(TempNumberCalled))
                End If
                If AllAvailableNumbers.Contains(CStr(TempNumberCalled)) Then
                    AllAvailableNumbers.Remove(CStr(TempNumberCalled))
                End If
                NumbersCalledIndex = NumbersCalledIndex + 2 'Add 2 because each number is two positions long, add this count to the index of each called number
                If My.Settings.PlayingRegularBingo Then
                    ' Each restored number is replayed through AutoVerify when FAWN is on and a
                    ' serial number is in play, using the regular or quick ticket-type setting to
                    ' match the current game kind and skipping ticket type 4.
                    If My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And Not My.Settings.TicketType_RegularBingo = 4 Then
                        AutoVerify(TempNumberCalled, True)
                    End If
                ElseIf My.Settings.FAWN_Enabled And (LowestSerialNumberInPlay > 0 Or LowestSerialNumber2InPlay > 0) And Not My.Settings.TicketType_QuickBingo = 4 Then
                    AutoVerify(TempNumberCalled, True)
                End If
            Next
            'Now get the last numbers in the log for recall
            NumbersCalledIndex = CacheNumbersCalled.Length - (CacheNumbersCalledLogPointer * 2) + 1
            Dim CacheCounter As Integer
            For CacheCounter = 1 To CacheNumbersCalledLogPointer
                TempNumberCalled = CInt(Mid(CacheNumbersCalled, NumbersCalledIndex, 2))
                If Not NumbersCalledLog.Contains(CStr(TempNumberCalled)) Then
                    NumbersCalledLog.Add(TempNumberCalled, CStr(TempNumberCalled))
                End If
                NumbersCalledIndex = NumbersCalledIndex + 2
            Next

            ' Stopped-game numbers use the same two-digit format, and an empty string leaves
            ' GameStoppedNumbers unchanged.
            If NumbersCalled2 <> "" Then
                NumbersCalledIndex = 1
                Dim StoppedNumber As Integer
                For CacheNumbersCalledCounter = 1 To NumbersCalled2.Length / 2
                    StoppedNumber = CInt(Mid(NumbersCalled2, NumbersCalledIndex, 2))
                    If Not GameStoppedNumbers.Contains(CStr(StoppedNumber)) Then
                        GameStoppedNumbers.Add(StoppedNumber, CStr(StoppedNumber))
                    End If
                    NumbersCalledIndex = NumbersCalledIndex + 2
                Next
            End If
            ' Winning numbers are read the same way. They must be loaded before EditRTFCode runs
            ' so that the history ribbon can highlight them.
            If NumbersCalled3 <> "" Then
                NumbersCalledIndex = 1
                Dim WinningNumber As Integer
                For CacheNumbersCalledCounter = 1 To NumbersCalled3.Length / 2
                    WinningNumber = CInt(Mid(NumbersCalled3, NumbersCalledIndex, 2))
                    If Not WinningNumbers.Contains(CStr(WinningNumber)) Then
                        WinningNumbers.Add(WinningNumber, CStr(WinningNumber))
                    End If
                    NumbersCalledIndex = NumbersCalledIndex + 2
                Next
            End If
            ' The total is the number of pairs, so "074213" gives 3.
            TotalNumbersCalled = CacheNumbersCalled.Length / 2
            ' CByte throws if the cached value is not numeric or is above 255.
            NumbersCalledLogPointer = CByte(CacheData(CacheRecordNumber * FlashBoardBorderWidth + 4))
            For Each CallerScreenInstance As CallerScreenClass In AllCallerScreens
                CallerScreenInstance.WelcomeLabel.Visible = False
                CallerScreenInstance.CurrentCalledNumberLabel.Visible = True
                ' TempNumberCalled still holds the last pair read from the called string, because
                ' the stopped and winning loops use their own variables. That pair becomes the
                ' current number, or 0 when the cache string was empty.
                CurrentNumber = TempNumberCalled
                CallerScreenInstance.CurrentCalledNumberLabel.Text = ""
                ' The label's Text is cleared and the current number is kept in its Tag.
                CallerScreenInstance.CurrentCalledNumberLabel.Tag = CurrentNumber
                CallerScreenInstance.GameNumberLabel.Text = CacheGameNumberString
                ' Screens without a flashboard get the large current-number label and the
                ' no-flashboard positions. Screens with a flashboard get the small label and the
                ' with-flashboard positions.
                If Not CallerScreenInstance.ShowFlashBoard Then
                    CallerScreenInstance.BingoLingoLabel.Location = CallerScreenInstance.BingoLingoLabel_NoFlashboardLocationTopCentre
                    CallerScreenInstance.CurrentCalledNumberLabel.Size = CallerScreenInstance.CurrentCalledNumberLabel_SizeLarge
                    CallerScreenInstance.CurrentCalledNumberLabel.Location = CallerScreenInstance.CurrentCalledNumberLabel_NoFlashboardLocation
                    CallerScreenInstance.CurrentCalledNumberLabel.Font = CallerScreenInstance.CurrentCalledNumberLabel_LargeFont
                    ' The game label is centred on a stored top-centre point by subtracting half
                    ' its width. For example, a centre X of 400 with a width of 120 puts the label
                    ' at X = 340.
                    CallerScreenInstance.CurrentGameLabel.Location = New Point(CInt(CallerScreenInstance.CurrentGameLabel_NoFlashboardLocationTopCentre.X - (CallerScreenInstance.CurrentGameLabel.Width / 2)), CallerScreenInstance.CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
                    CallerScreenInstance.GameNumberTextLabel.Location = CallerScreenInstance.GameNumberTextLabel_NoFlashboardLocation
                    CallerScreenInstance.GameNumberLabel.Location = CallerScreenInstance.GameNumberLabel_NoFlashboardLocation
                    CallerScreenInstance.PreviousNumberLabel.Location = CallerScreenInstance.PreviousNumberLabel_NoFlashboardLocation
                    CallerScreenInstance.PreviousNumberTextLabel.Location = CallerScreenInstance.PreviousNumberTextLabel_NoFlashboardLocation
                    CallerScreenInstance.TicketColourLabel.Location = New Point(CInt(CallerScreenInstance.TicketColourLabel_NoFlashboardLocationTopCentre.X - (CallerScreenInstance.TicketColourLabel_Size.Width / 2)), CallerScreenInstance.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                    CallerScreenInstance.TicketColourTextLabel.Location = CallerScreenInstance.TicketColourTextLabel_NoFlashboardLocation
                    CallerScreenInstance.TotalNumbersLabel.Location = CallerScreenInstance.TotalNumbersLabel_NoFlashboardLocation
                    CallerScreenInstance.TotalNumbersTextLabel.Location = CallerScreenInstance.TotalNumbersTextLabel_NoFlashboardLocation
                    ' Only the primary screen has its speed, countdown and serial-number controls
                    ' repositioned.
                    If CallerScreenInstance.isPrimaryScreen Then
                        CallerScreenInstance.SpeedGroupBox.Location = CallerScreenInstance.SpeedGroupbox_NoFlashboardLocation
                        CallerScreenInstance.CountdownTimerLabel.Location = CallerScreenInstance.CountdownTimerLabel_NoFlashboardLocation
                        CallerScreenInstance.SpeedMinusButton.Location = CallerScreenInstance.SpeedMinusButton_NoFlashboardLocation
                        CallerScreenInstance.SpeedPlusButton.Location = CallerScreenInstance.SpeedPlusButton_NoFlashboardLocation
                        CallerScreenInstance.SpeedTextLabel.Location = CallerScreenInstance.SpeedTextLabel_NoFlashboardLocation
                        CallerScreenInstance.SerialNoInputPanel.Location = CallerScreenInstance.SerialNoInputPanel_NoFlashboardLocation
                        CallerScreenInstance.CheckSNButton.Location = CallerScreenInstance.CheckSNButton_NoFlashboardLocation
                        CallerScreenInstance.SerialInputPanelLabel.Location = CallerScreenInstance.SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation
                        CallerScreenInstance.SerialNoInputTextbox.Location = CallerScreenInstance.SerialNoInputTextbox_NoFlashboardLocation
                    End If
                Else
                    CallerScreenInstance.BingoLingoLabel.Location = CallerScreenInstance.BingoLingoLabel_WithFlashboardLocationTopCentre
                    CallerScreenInstance.CurrentCalledNumberLabel.Size = CallerScreenInstance.CurrentCalledNumberLabel_SizeSmall
                    CallerScreenInstance.CurrentCalledNumberLabel.Location = CallerScreenInstance.CurrentCalledNumberLabel_WithFlashboardLocation
                    CallerScreenInstance.CurrentCalledNumberLabel.Font = CallerScreenInstance.CurrentCalledNumberLabel_SmallFont
                    CallerScreenInstance.CurrentGameLabel.Location = New Point(CInt(CallerScreenInstance.CurrentGameLabel_WithFlashboardLocationTopCentre.X - (CallerScreenInstance.CurrentGameLabel.Width / 2)), CallerScreenInstance.CurrentGameLabel_WithFlashboardLocationTopCentre.Y)
                    CallerScreenInstance.GameNumberLabel.Location = CallerScreenInstance.GameNumberLabel_WithFlashboardLocation
                    CallerScreenInstance.GameNumberTextLabel.Location = CallerScreenInstance.GameNumberTextLabel_WithFlashboardLocation
                    CallerScreenInstance.PreviousNumberLabel.Location = CallerScreenInstance.PreviousNumberLabel_WithFlashboardLocation
                    CallerScreenInstance.PreviousNumberTextLabel.Location = CallerScreenInstance.PreviousNumberTextLabel_WithFlashboardLocation
                    CallerScreenInstance.TicketColourLabel.Location = New Point(CInt(CallerScreenInstance.TicketColourLabel_WithFlashboardLocationTopCentre.X - (CallerScreenInstance.TicketColourLabel_Size.Width / 2)), CallerScreenInstance.TicketColourLabel_WithFlashboardLocationTopCentre.Y)
                    CallerScreenInstance.TicketColourTextLabel.Location = CallerScreenInstance.TicketColourTextLabel_WithFlashboardLocation
                    CallerScreenInstance.TotalNumbersLabel.Location = CallerScreenInstance.TotalNumbersLabel_WithFlashboardLocation
                    CallerScreenInstance.TotalNumbersTextLabel.Location = CallerScreenInstance.TotalNumbersTextLabel_WithFlashboardLocation
                    If CallerScreenInstance.isPrimaryScreen Then
                        CallerScreenInstance.SpeedGroupBox.Location = CallerScreenInstance.SpeedGroupbox_WithFlashboardLocation
                        CallerScreenInstance.CountdownTimerLabel.Location = CallerScreenInstance.CountdownTimerLabel_WithFlashboardLocation
                        CallerScreenInstance.SpeedMinusButton.Location = CallerScreenInstance.SpeedMinusButton_WithFlashboardLocation
                        CallerScreenInstance.SpeedPlusButton.Location = CallerScreenInstance.SpeedPlusButton_WithFlashboardLocation
                        CallerScreenInstance.SpeedTextLabel.Location = CallerScreenInstance.SpeedTextLabel_WithFlashboardLocation
                        CallerScreenInstance.SerialNoInputPanel.Location = CallerScreenInstance.SerialNoInputPanel_WithFlashboardLocation
                        CallerScreenInstance.CheckSNButton.Location = CallerScreenInstance.CheckSNButton_WithFlashboardLocation
                        CallerScreenInstance.SerialInputPanelLabel.Location = CallerScreenInstance.SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation
                        CallerScreenInstance.SerialNoInputTextbox.Location = CallerScreenInstance.SerialNoInputTextbox_WithFlashboardLocation
                    End If
                End If
                ' The previous number is the second-last pair, starting at length minus 3. In
                ' "074213" (length 6) it starts at position 3 and gives 42. A single call leaves
                ' the previous-number Tag at 0.
                If CacheNumbersCalled.Length > 2 Then
                    Dim TempCurrentNumber As Integer = CInt(Mid(CacheNumbersCalled, CacheNumbersCalled.Length - 3, 2))
                    CallerScreenInstance.PreviousNumberLabel.Tag = TempCurrentNumber
                    CallerScreenInstance.PreviousNumberLabel.Refresh()
                Else
                    CallerScreenInstance.PreviousNumberLabel.Tag = 0
                End If
                CallerScreenInstance.TotalNumbersLabel.Text = CStr(TotalNumbersCalled)
                If CallerScreenInstance.ShowBingoLingo Then
                    ' The bingo lingo text is looked up by the restored current number and shown
                    ' only on screens that have it turned on.
                    CallerScreenInstance.BingoLingoLabel.Text = CStr(BingoLingoCollection(CurrentNumber))
                    CallerScreenInstance.BingoLingoLabel.Visible = True
                Else
                    If CallerScreenInstance.BingoLingoLabel.Visible Then
                        CallerScreenInstance.BingoLingoLabel.Visible = False
                    End If
                End If
                ' These module-level values do not depend on the screen, so each pass of the loop
                ' sets them to the same result.
                SessionManagerGameNumber = CInt(CacheGameNumberString)
                CacheGameReset = False
                ' This relies on LabelToUpdate having already been assigned for this screen. A
                ' Nothing value throws and ends the restore through the Catch.
                CallerScreenInstance.LabelToUpdate.ForeColor = CallerScreenInstance.FlashBoard_Called_Color
            Next
            WriteLog("CacheSetupScreen", "", False, False, False)
            ' The ribbon is rebuilt last, after NumbersBeenCalled, GameStoppedNumbers and
            ' WinningNumbers have all been loaded from the cache.
            EditRTFCode()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CacheSetupScreen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub



End Class
