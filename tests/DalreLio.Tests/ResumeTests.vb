Imports DalreLio
Imports DalreLio.PublicVariablesModule

<Collection("UI")>
Public Class ResumeTests

    ''' <summary>
    ''' Plays a two-game session into its second game and calls three numbers, then clears the
    ''' session and expects Resume to restore the rows, the game number, the game type and the
    ''' called numbers.
    ''' </summary>
    <Fact>
    Public Sub CacheWrittenDuringAGameRestoresItThroughResume()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                         Session.AddGame(GameModesModule.strQuick, GameModesModule.strQuickGame_RedWhite, Settings.strRed)
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         Session.Click("NextGameButton_Click")
                         UiThread.Wait(300)
                         Session.ClickToCall(3)
                         Assert.Equal(3, TotalNumbersCalled)
                         Dim Called = NumbersBeenCalled.Cast(Of Object).Select(Function(n) CInt(n)).ToList()
                         ' Reset closes the caller and removes every row, so the zero count below
                         ' shows that whatever comes back later comes only from Resume.
                         Session.Reset()
                         Assert.Equal(0, Session.Main().SessionManagerTableLayoutPanel.Controls.Count)

                         Session.Main().ResumeGameButton.PerformClick()
                         UiThread.Wait(300)
                         ' 26 controls are the two games' rows, at the 13 controls per row that
                         ' Session.AddGame counts.
                         Assert.Equal(26, Session.Main().SessionManagerTableLayoutPanel.Controls.Count)
                         Assert.Equal(2, SessionManagerGameNumber)
                         ' The second game is quick bingo, so resuming at game 2 must leave
                         ' PlayingRegularBingo off.
                         Assert.False(Settings.PlayingRegularBingo)
                         Assert.Equal(3, TotalNumbersCalled)
                         Assert.Equal(Called, NumbersBeenCalled.Cast(Of Object).Select(Function(n) CInt(n)).ToList())
                         Assert.True(Session.Caller().SerialNoInputPanel.Visible)
                     End Sub)
    End Sub

End Class
