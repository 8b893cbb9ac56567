Imports System.IO
Imports System.Reflection
Imports DalreLio
Imports DalreLio.PublicVariablesModule

''' <summary>
''' Sharing the "UI" collection with the ticket tests keeps xUnit from running these tests in
''' parallel with them, since they all change the same module-level state and forms.
''' </summary>
<Collection("UI")>
Public Class SessionManagerTests

    <Fact>
    Public Sub CallBingoStartsGameOneFromRowOne()
        ' The body runs on the one message-loop thread that UiThread keeps, and an assertion that
        ' fails there is thrown again on the test thread.
        UiThread.Run(Sub()
                         Session.Reset()
                         ' Only game one passes "1" and "120", and the asserts below expect 120 as
                         ' HighestSerialNumberInPlay, so they show the state comes from row one
                         ' and not from the quick game added after it.
                         Session.AddGame(GameModesModule.strRegular, GameModesModule.str1RegularGame_Line2LinesFullHouse, Settings.strWhite, "1", "120")
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_RedWhite, Settings.strRed)
                         Session.Main().CallBingoButton.PerformClick()
                         ' The click's work finishes only while the loop pumps, so the asserts
                         ' wait 300 ms first.
                         UiThread.Wait(300)
                         Assert.True(CallerIsLoaded)
                         Assert.Equal(1, SessionManagerGameNumber)
                         Assert.True(Settings.PlayingRegularBingo)
                         Assert.Equal(GameModesModule.GameTypes.OneLineTwoLinesFullHouse, CType(Settings.GameType, GameModesModule.GameTypes))
                         Assert.Equal(Settings.strWhite, ColourBeingPlayed)
                         Assert.Equal(120, HighestSerialNumberInPlay)
                         ' For this regular game the caller's label tag starts at
                         ' strAnyLineAcross.
                         Assert.Equal(Settings.strAnyLineAcross, Session.Caller().CurrentGameLabel.Tag.ToString())
                         ' While the caller is loaded, Call Bingo is disabled and row one's
                         ' Cell(0, 12), the button that removes a row in the removal test, is
                         ' hidden; the next test shows both come back once the caller closes.
                         Assert.False(Session.Main().CallBingoButton.Enabled)
                         Assert.False(Session.Cell(0, 12).Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub NextGameReachesRowTwo()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_RedWhite, Settings.strRed, "5", "9")
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         ' The handler is invoked by its name, moving the session from game one to
                         ' game two.
                         Session.Click("NextGameButton_Click")
                         UiThread.Wait(300)
                         Assert.Equal(2, SessionManagerGameNumber)
                         Assert.False(Settings.PlayingRegularBingo)
                         Assert.Equal(GameModesModule.GameTypes.RedWhiteLines, CType(Settings.GameType, GameModesModule.GameTypes))
                         Assert.Equal(Settings.strRed, ColourBeingPlayed)
                         ' Game two was added with "5" and "9", so 9 is the highest serial in
                         ' play.
                         Assert.Equal(9, HighestSerialNumberInPlay)
                         Session.Caller().Close()
                         UiThread.Wait(100)
                         Assert.True(Session.Main().CallBingoButton.Enabled)
                         Assert.True(Session.Cell(0, 12).Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub CallBingoRefusesAnEmptySessionAndARowBeingEdited()
        UiThread.Run(Sub()
                         Session.Reset()
                         ' Captions are cleared so that the check below sees only the box shown by
                         ' this click, and no box kept from earlier tests.
                         UiThread.MessageBoxCaptions.Clear()
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         ' An empty session gives exactly one message box, with the empty-session
                         ' caption.
                         Assert.Equal({StringsModule.strSessionManagerEmptyCaption}, UiThread.MessageBoxCaptions)

                         Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                         ' Cell(0, 11) puts row one into editing: its text turns to strDone and
                         ' Cell(0, 2) becomes enabled.
                         DirectCast(Session.Cell(0, 11), Button).PerformClick()
                         Assert.Equal(StringsModule.strDone, Session.Cell(0, 11).Text)
                         Assert.True(Session.Cell(0, 2).Enabled)
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         ' Last is read because the list still holds the empty-session caption
                         ' from the first click.
                         Assert.Equal(StringsModule.strSessionManagerFinishEditingCaption, UiThread.MessageBoxCaptions.Last())
                         Assert.False(CallerIsLoaded)
                     End Sub)
    End Sub

    <Fact>
    Public Sub RemovingARowMovesTheRowsBelowUp()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_RedWhite, Settings.strRed)
                         ' Clicking row one's Cell(0, 12) removes that row; the quick game moves
                         ' up into row one and is renumbered "1".
                         DirectCast(Session.Cell(0, 12), Button).PerformClick()
                         Assert.Equal(13, Session.Main().SessionManagerTableLayoutPanel.Controls.Count)
                         Assert.Equal("1", Session.Cell(0, 0).Text)
                         Assert.Equal(GameModesModule.strQuick, Session.Cell(0, 1).Text)
                         ' SessionManagerControlsCollection shifts too, so its element 2 is now
                         ' the moved row's mode cell.
                         Assert.Same(Session.Cell(0, 1), SessionManagerControlsCollection(2))
                     End Sub)
    End Sub

    ' A quick White Line Only game has 20 numbers: all of them are logged, the last one too,
    ' and then the game ends.
    <Fact>
    Public Sub CallingOutThePoolLogsEveryNumberThenEndsTheGame()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_WhiteLineOnly, Settings.strWhite)
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         ' The pool is 61 to 80, so 20 calls use all of it.
                         Session.ClickToCall(20)
                         Dim Called = NumbersBeenCalled.Cast(Of Object).Select(Function(n) CStr(n)).ToList()
                         ' Every number has two digits, so sorting the strings gives numeric order
                         ' and can match Range(61, 20).
                         Assert.Equal(Enumerable.Range(61, 20).Select(Function(n) CStr(n)), Called.OrderBy(Function(n) n))
                         ' The log name is read from a private field; only CSV lines whose tenth
                         ' cell is numeric once its quotes are trimmed are kept, which drops
                         ' header and other lines.
                         Dim Logged = File.ReadAllLines(PathToLogs & "\" & GetType(CallerScreenClass).GetField("LogFileNameString", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Session.Caller()) & ".csv").Select(Function(Line) Line.Split(","c)).Where(Function(Cells) Cells.Length > 9 AndAlso IsNumeric(Cells(9).Trim(""""c))).Select(Function(Cells) Cells(9).Trim(""""c)).ToList()
                         ' Comparing in order checks that the numbers are logged in calling order,
                         ' the last one included.
                         Assert.Equal(Called, Logged)
                         Assert.EndsWith(", " & Called.Last(), Session.Caller().HistoryRibbonRichTextBox.Text)
                         ' The automatic calling button is hidden once the game has ended.
                         Assert.False(Session.Caller().AutomaticCallingButton.Visible)
                     End Sub)
    End Sub

End Class
