Imports System.IO
Imports System.Reflection
Imports DalreLio
Imports DalreLio.PublicVariablesModule

' Drives the program as a user does: the main window, its session manager rows and the caller.
Friend Module Session

    Public ReadOnly Settings As DalreLio.My.MySettings = DalreLio.My.MySettings.Default
    Public ReadOnly Storage As String = Path.Combine(Path.GetTempPath(), "DalreLioTests")

    Public Function Main() As MainForm
        Dim Form As MainForm = DalreLio.My.MyProject.Forms.MainForm
        If Not Form.Visible Then
            If Directory.Exists(Storage) Then Directory.Delete(Storage, True)
            Settings.StorageLocation = Storage
            Settings.VersionNumber = intVersionNumber
            Form.Show()
        End If
        Return Form
    End Function

    ' Closes any caller and empties the session manager.
    Public Sub Reset()
        If AllCallerScreens(0) IsNot Nothing AndAlso Not AllCallerScreens(0).IsDisposed Then AllCallerScreens(0).Close()
        UiThread.Wait(50)
        For Each RowControl As Control In Main().SessionManagerTableLayoutPanel.Controls.Cast(Of Control).ToArray()
            If RowControl.Text = StringsModule.strRemove Then DirectCast(RowControl, Button).PerformClick()
        Next
    End Sub

    Public Function Cell(Row As Integer, Column As Integer) As Control
        Return Main().SessionManagerTableLayoutPanel.GetControlFromPosition(Column, Row)
    End Function

    ' Adds a game through Add Game, fills its row and clicks Done.
    Public Sub AddGame(BingoType As String, GameType As String, Colour As String, Optional Lowest As String = "", Optional Highest As String = "")
        Main().AddGameButton.PerformClick()
        Dim Row As Integer = Main().SessionManagerTableLayoutPanel.Controls.Count \ 13 - 1
        DirectCast(Cell(Row, 1), ComboBox).SelectedItem = BingoType
        DirectCast(Cell(Row, 2), ComboBox).SelectedItem = GameType
        DirectCast(Cell(Row, 3), ComboBox).SelectedItem = Colour
        Cell(Row, 6).Text = Lowest
        Cell(Row, 7).Text = Highest
        DirectCast(Cell(Row, 11), Button).PerformClick()
    End Sub

    Public Function Caller() As CallerScreenClass
        Return AllCallerScreens(0)
    End Function

    ' Calls Count numbers as a click on the caller screen does, past its double-click guard.
    Public Sub ClickToCall(Count As Integer)
        For Call_ = 1 To Count
            Caller().StopDoubleClickTimer.Enabled = False
            GetType(CallerScreenClass).GetMethod("GenerateNumberFromMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Caller(), Nothing)
        Next
    End Sub

    ' Calls a private handler of the caller screen, as its button would.
    Public Sub Click(HandlerName As String)
        GetType(CallerScreenClass).GetMethod(HandlerName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Caller(), {Caller(), EventArgs.Empty})
    End Sub

End Module
