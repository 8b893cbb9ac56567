Imports System.Reflection
Imports DalreLio

' The ticket data is generated at build time. A claim is checked by reading its serial's ticket
' by position (CheckSNButton_Click), the automatic check by loading every ticket at the start of a
' game (StartNewGame): both must give the same valid ticket.
<Collection("UI")>
Public Class TicketDataTests

    ''' <summary>
    ''' Used to reach the private fields and the click handler of CallerScreenClass by reflection.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' 30000 is the highest serial that the two 30000-ticket series hold.
    ''' </summary>
    <Theory>
    <InlineData(True, 12345)>
    <InlineData(False, 30000)>
    Public Sub ClaimAndGameReadTheSameValidTicket(regular As Boolean, serial As Integer)
        ' The settings object is shared, so the four values this test changes are saved here and
        ' put back in the Finally block even when an assertion fails.
        Dim settings = DalreLio.My.MySettings.Default
        Dim saved = {settings.PlayingRegularBingo, settings.FAWN_Enabled}
        Dim savedTypes = {settings.TicketType_RegularBingo, settings.TicketType_QuickBingo}
        Try
            UiThread.Run(Sub()
                             settings.PlayingRegularBingo = regular
                             settings.FAWN_Enabled = True
                             settings.TicketType_RegularBingo = 1
                             settings.TicketType_QuickBingo = 1
                             LowestSerialNumberInPlay = 1
                             Dim caller As New CallerScreenClass(Screen.PrimaryScreen)
                             ' Set here and cleared in the Finally block, along with
                             ' LowestSerialNumberInPlay.
                             AllCallerScreens(0) = caller
                             caller.CurrentGameLabel.Tag = ""
                             caller.StartNewGame()
                             ' The arrays are zero-based, so serial 12345 is read at index 12344.
                             Dim game = CType(GetType(CallerScreenClass).GetField(If(regular, "AllTickets90Array", "AllTickets80Array"), Hidden).GetValue(caller), Array).GetValue(serial - 1)
                             caller.SerialNoInputTextbox.Text = CStr(serial)
                             ' Invoked with no sender, the handler works from the serial typed
                             ' into the textbox above.
                             GetType(CallerScreenClass).GetMethod("CheckSNButton_Click", Hidden).Invoke(caller, {Nothing, EventArgs.Empty})
                             Dim claim = CType(GetType(CallerScreenClass).GetField("ThisTicketData", Hidden).GetValue(caller), String())
                             Dim cells As New List(Of Integer)
                             ' Cells are laid out in the claim's order: regular tickets row by
                             ' row, top line first; quick ones row by row too, each row red,
                             ' yellow, blue, white, which is the order Valid80 checks with i Mod
                             ' 4.
                             If regular Then
                                 For Each line As Byte() In {game.TopLineCellNumbers, game.MiddleLineCellNumbers, game.BottomLineCellNumbers}
                                     cells.AddRange(line.Select(Function(n) CInt(n)))
                                 Next
                             Else
                                 For row = 0 To 3
                                     For Each line As Byte() In {game.RedLineCellNumbers, game.YellowLineCellNumbers, game.BlueLineCellNumbers, game.WhiteLineCellNumbers}
                                         cells.Add(line(row))
                                     Next
                                 Next
                             End If
                             Assert.Equal(serial, game.SerialNumber)
                             ' Element 0 of the claim is skipped; an empty cell (0) of a regular
                             ' ticket appears there as an empty string, while quick tickets have
                             ' no 0.
                             Assert.Equal(cells.Select(Function(n) If(n = 0 AndAlso regular, "", CStr(n))), claim.Skip(1))
                             Assert.True(If(regular, Valid90(cells), Valid80(cells)))
                             caller.Dispose()
                         End Sub)
        Finally
            settings.PlayingRegularBingo = saved(0)
            settings.FAWN_Enabled = saved(1)
            settings.TicketType_RegularBingo = savedTypes(0)
            settings.TicketType_QuickBingo = savedTypes(1)
            LowestSerialNumberInPlay = 0
            AllCallerScreens(0) = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' size is the record length: the skipped lead characters, the five-digit serial, then two
    ''' digits a cell; 60 = 1 + 5 + 27 × 2, 38 = 1 + 5 + 16 × 2, 40 = 3 + 5 + 16 × 2.
    ''' </summary>
    <Theory>
    <InlineData("RegularData_30000Tickets", 30000, 60, 1)>
    <InlineData("_90NumberETData", 16800, 60, 1)>
    <InlineData("QuickData_30000Tickets", 30000, 38, 1)>
    <InlineData("_80NumberETData", 1995, 40, 3)>
    Public Sub EverySerialHoldsAValidTicket(name As String, count As Integer, size As Integer, skipped As Integer)
        Dim data = DalreLio.My.Resources.Resources.ResourceManager.GetString(name)
        ' Records follow each other with no separator, so the text is exactly count times size
        ' long.
        Assert.Equal(count * size, data.Length)
        For k = 1 To count
            Dim record = data.Substring((k - 1) * size, size)
            ' Record k starts at (k - 1) × size; for k = 2 in the quick series, the serial "00002"
            ' sits at characters 39 to 43.
            Assert.Equal(k.ToString("00000"), record.Substring(skipped, 5))
            ' For size 60 with one lead character this reads (60 - 1 - 5) \ 2 = 27 cells.
            Dim cells = Enumerable.Range(0, (size - skipped - 5) \ 2).Select(Function(i) CInt(record.Substring(skipped + 5 + i * 2, 2))).ToList()
            Assert.True(If(size = 60, Valid90(cells), Valid80(cells)), name & " " & k)
        Next
    End Sub

    ' Three rows of nine, five numbers a row, 15 different; column 1 holds 1-9, column 9 80-90,
    ' the others their decade; numbers rise down a column; 0 is an empty cell.
    Private Shared Function Valid90(cells As List(Of Integer)) As Boolean
        ' Distinct also rejects any number that appears twice.
        If cells.Where(Function(n) n <> 0).Distinct().Count() <> 15 Then Return False
        For row = 0 To 2
            If cells.Skip(row * 9).Take(9).Count(Function(n) n <> 0) <> 5 Then Return False
        Next
        For column = 0 To 8
            Dim c = column
            ' The lambda captures a local copy instead of the loop variable; blanks are dropped,
            ' so the order check compares only filled cells.
            Dim down = Enumerable.Range(0, 3).Select(Function(r) cells(r * 9 + c)).Where(Function(n) n <> 0).ToList()
            For i = 0 To down.Count - 1
                ' Bounds are Max(1, 0) = 1 to 9 for column 0, 30 to 39 for column 3, and 80 to 90
                ' for column 8; each filled cell must be greater than the filled one above it.
                If down(i) < Math.Max(1, column * 10) OrElse down(i) > If(column = 8, 90, column * 10 + 9) OrElse (i > 0 AndAlso down(i) <= down(i - 1)) Then Return False
            Next
        Next
        Return True
    End Function

    ' Four rows of red (1-20), yellow (21-40), blue (41-60) and white (61-80), 16 different.
    Private Shared Function Valid80(cells As List(Of Integer)) As Boolean
        ' Cell i must have colour i Mod 4, where (n - 1) \ 20 gives 0 for 1-20 up to 3 for 61-80;
        ' n >= 1 is needed because 0 would give (0 - 1) \ 20 = 0 and pass as red.
        Return cells.Distinct().Count() = 16 AndAlso cells.Select(Function(n, i) (n - 1) \ 20 = i Mod 4 AndAlso n >= 1).All(Function(ok) ok)
    End Function

End Class
