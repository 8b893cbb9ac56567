Imports System.IO
Imports System.Reflection
Imports DalreLio
Imports DalreLio.PublicVariablesModule

' A claim: Claim Bingo, then the ticket's serial and Check S/N, or Good Call / False Call for
' other tickets; and the automatic verification of the tickets in play.
<Collection("UI")>
Public Class ClaimTests
    Implements IDisposable

    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    Private ReadOnly Saved As Object() = {Settings.UseBlower, Settings.TicketType_RegularBingo, Settings.TicketType_QuickBingo, Settings.AllowLateClaims}

    Public Sub Dispose() Implements IDisposable.Dispose
        Settings.UseBlower = Saved(0)
        Settings.TicketType_RegularBingo = Saved(1)
        Settings.TicketType_QuickBingo = Saved(2)
        Settings.AllowLateClaims = Saved(3)
    End Sub

    ' Starts one game with the blower in use, so that numbers are called by clicking them.
    Private Shared Sub Start(BingoType As String, GameType As String, Optional Lowest As String = "", Optional Highest As String = "")
        Settings.UseBlower = True
        Session.Reset()
        Session.AddGame(BingoType, GameType, Settings.strWhite, Lowest, Highest)
        Session.Main().CallBingoButton.PerformClick()
        UiThread.Wait(300)
        UiThread.MessageBoxCaptions.Clear()
    End Sub

    Private Shared Function Field(Name As String) As Object
        Return GetType(CallerScreenClass).GetField(Name, Hidden).GetValue(Session.Caller())
    End Function

    ' Calls the numbers as the operator does with a blower: a click on each on the flashboard.
    Private Shared Sub CallNumbers(Numbers As IEnumerable(Of Integer))
        For Each Number In Numbers
            Dim Label = DirectCast(Field("BoardCollection"), Microsoft.VisualBasic.Collection)(Number)
            GetType(CallerScreenClass).GetMethod("FlashBoardGrid_MouseUp", Hidden).Invoke(Session.Caller(), {Label, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Next
    End Sub

    ' Types the serial and checks it; returns the winning pattern, 0 for no win.
    Private Shared Function Check(Serial As String) As Integer
        Session.Caller().SerialNoInputTextbox.Text = Serial
        Session.Click("CheckSNButton_Click")
        Return CInt(Field("WinningPattern"))
    End Function

    ' The cells of a built-in ticket, row by row, 0 for an empty cell.
    Private Shared Function Cells(Resource As String, Serial As Integer) As Integer()
        Dim Size = If(Resource = "RegularData_30000Tickets", 60, 40)
        Dim Record = DalreLio.My.Resources.Resources.ResourceManager.GetString(Resource).Substring((Serial - 1) * Size, Size)
        Return Enumerable.Range(0, If(Size = 60, 27, 16)).Select(Function(i) CInt(Record.Substring(Size - If(Size = 60, 54, 32) + i * 2, 2))).ToArray()
    End Function

    ' Late claims off: the winner wins on the number that completes it and no longer after
    ' another number; a ticket that the numbers don't complete is not a winner.
    <Theory>
    <InlineData(True, "RegularData_30000Tickets", 4)>
    <InlineData(False, "_80NumberETData", 33)>
    Public Sub ASerialIsCheckedAgainstTheCalledNumbers(Regular As Boolean, Resource As String, Pattern As Integer)
        UiThread.Run(Sub()
                         Settings.TicketType_RegularBingo = 1
                         Settings.TicketType_QuickBingo = 2
                         Settings.AllowLateClaims = False
                         If Regular Then
                             Start(GameModesModule.strRegular, GameModesModule.strRegularGame_2LinesOnly)
                         Else
                             Start(GameModesModule.strQuick, GameModesModule.strQuickGame_RedLineOnly)
                         End If
                         ' The top and middle lines, or the red line.
                         Dim Winner = Cells(Resource, 25)
                         Dim Line = Winner.Where(Function(n, i) If(Regular, i < 18, i Mod 4 = 0) AndAlso n > 0).ToArray()
                         CallNumbers(Line)
                         Session.Click("ClaimBingoButton_Click")
                         Assert.True(Session.Caller().SerialNoInputPanel.Visible)
                         Assert.Equal(Pattern, Check("25"))
                         Assert.Equal("00025", Session.Caller().SerialNoInputTextbox.Text)
                         Assert.False(Session.Caller().FalseCallButton.Visible)
                         Assert.Equal(0, Check("26"))
                         Assert.True(Session.Caller().FalseCallButton.Visible)

                         Session.Click("FalseCallButton_Click")
                         CallNumbers({Enumerable.Range(1, 80).First(Function(n) Not Winner.Contains(n))})
                         Session.Click("ClaimBingoButton_Click")
                         Assert.Equal(0, Check("25"))
                         Assert.Empty(UiThread.MessageBoxCaptions)
                     End Sub)
    End Sub

    ' Other tickets have no serial: the caller judges the claim with Good Call or False Call.
    <Fact>
    Public Sub OtherTicketsAreJudgedByGoodOrFalseCall()
        UiThread.Run(Sub()
                         Settings.TicketType_RegularBingo = 4
                         Start(GameModesModule.strRegular, GameModesModule.str1RegularGame_Line2LinesFullHouse)
                         CallNumbers({1, 2, 3, 4, 5})
                         Session.Click("ClaimBingoButton_Click")
                         Assert.False(Session.Caller().SerialNoInputPanel.Visible)
                         Assert.True(Session.Caller().GoodCallButton.Visible)
                         ' The claim's guard against a double click holds for a second.
                         UiThread.Wait(1100)
                         Session.Click("FalseCallButton_Click")
                         Assert.True(Session.Caller().ClaimBingoButton.Visible)
                         Assert.Equal(Settings.strAnyLineAcross, Session.Caller().CurrentGameLabel.Tag)

                         Session.Click("ClaimBingoButton_Click")
                         UiThread.Wait(1100)
                         Session.Click("GoodCallButton_Click")
                         Assert.Equal(Settings.strAny2LinesAcross, Session.Caller().CurrentGameLabel.Tag)
                         Assert.True(Session.Caller().ClaimBingoButton.Visible)
                         Assert.Empty(UiThread.MessageBoxCaptions)
                     End Sub)
    End Sub

    ' A custom ticket (the user's file, records as the readers read them) in the game's serial
    ' range: the number that completes its line shows it among the winning tickets and claims
    ' for it, and the check finds the same ticket in the file. A part record at the file's end
    ' is left out.
    <Theory>
    <InlineData(True, "90 Number", "90NumberUserData1.dat", "C00007010023004500670089001224340056007800050000384900690090", "1,23,45,67,89", 1)>
    <InlineData(False, "80 Number", "80NumberUserData1.dat", "C800000701214161022242620323436304244464", "1,2,3,4", 33)>
    <InlineData(False, "80 Number", "80NumberUserData1.dat", "C800000701214161022242620323436304244464C80000070121416102224", "1,2,3,4", 33)>
    Public Sub TheAutomaticVerificationClaimsForAWinningTicket(Regular As Boolean, Folder As String, Name As String, Record As String, Line As String, Pattern As Integer)
        Dim File = Path.Combine(Session.Storage, "Ticket Data", Folder, Name)
        Try
            UiThread.Run(Sub()
                             Session.Main()
                             IO.File.WriteAllText(File, Record)
                             Settings.TicketType_RegularBingo = 3
                             Settings.TicketType_QuickBingo = 3
                             Start(If(Regular, GameModesModule.strRegular, GameModesModule.strQuick), If(Regular, GameModesModule.strRegularGame_1LineOnly, GameModesModule.strQuickGame_RedLineOnly), "7", "7")
                             ' An early claim: the check finds the ticket in the file, not yet a winner.
                             CallNumbers({7})
                             Session.Click("ClaimBingoButton_Click")
                             Assert.Equal(0, Check("7"))
                             Session.Click("FalseCallButton_Click")
                             Dim Numbers = Line.Split(","c).Select(Function(n) CInt(n)).ToArray()
                             CallNumbers(Numbers.Take(Numbers.Length - 1))
                             Assert.False(Session.Caller().SerialNoInputPanel.Visible)
                             Assert.Contains("Tickets needing 1 number = 1", DirectCast(Field("OneNumberLabel"), Label).Text)
                             ' Undo takes the last number off the ticket again, and Redo puts it back.
                             Session.Click("UndoButton_Click")
                             Assert.Contains("Tickets needing 2 numbers = 1", DirectCast(Field("TwoNumbersLabel"), Label).Text)
                             Session.Click("RedoButton_Click")
                             CallNumbers({Numbers.Last()})
                             Assert.Contains("Winning Tickets = 1" & vbNewLine & " - Serial Numbers (first 10):" & vbNewLine & "7", DirectCast(Field("WinningTicketsLabel"), Label).Text)
                             Assert.True(Session.Caller().SerialNoInputPanel.Visible)
                             Assert.Equal("7", Session.Caller().SerialNoInputTextbox.Text)
                             Assert.Equal(Pattern, Check("7"))
                             Assert.Empty(UiThread.MessageBoxCaptions)
                         End Sub)
        Finally
            IO.File.Delete(File)
        End Try
    End Sub

    ' In a free-square game after another game, the free square counts in the automatic
    ' verification: the rest of the red line makes the ticket a winner.
    <Fact>
    Public Sub TheNextGamesFreeSquareCountsInTheAutomaticVerification()
        UiThread.Run(Sub()
                         Settings.TicketType_QuickBingo = 2
                         Settings.UseBlower = True
                         Session.Reset()
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_WhiteLineOnly, Settings.strWhite)
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_RedLineFreeSquareFullHouse, Settings.strWhite, "25", "25")
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         Session.Click("NextGameButton_Click")
                         UiThread.Wait(300)
                         CallNumbers(Cells("_80NumberETData", 25).Where(Function(n, i) i Mod 4 = 0).Skip(1))
                         Assert.Contains("Winning Tickets = 1" & vbNewLine & " - Serial Numbers (first 10):" & vbNewLine & "25", DirectCast(Field("WinningTicketsLabel"), Label).Text)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyZeroUnknownOrNonNumericSerialIsRefused()
        UiThread.Run(Sub()
                         Settings.TicketType_RegularBingo = 1
                         Start(GameModesModule.strRegular, GameModesModule.strRegularGame_1LineOnly)
                         CallNumbers({1})
                         Session.Click("ClaimBingoButton_Click")
                         For Each Serial In {"", "0", "30001", "12a"}
                             Check(Serial)
                         Next
                         Assert.Equal({StringsModule.strEnterASerialNumberCaption, StringsModule.strEnterAValidSerialNumberCaption,
                                       StringsModule.StrSerialNumberNotFoundCaption, "CheckSNButton_Click"}, UiThread.MessageBoxCaptions)
                     End Sub)
    End Sub

End Class
