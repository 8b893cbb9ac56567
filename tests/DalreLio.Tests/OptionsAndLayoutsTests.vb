Imports System.IO
Imports System.Reflection
Imports DalreLio
Imports DalreLio.PublicVariablesModule

''' <summary>
''' The "UI" collection puts these tests with the other UI test classes, so xUnit runs them one
''' after another on the same main window, settings and Session state.
''' </summary>
<Collection("UI")>
Public Class OptionsAndLayoutsTests

    ''' <summary>
    ''' Checking the 15x6 radio button on the main window must store FifteenBySix in the regular
    ''' flash board setting, and a caller opened afterwards must take that layout; the Finally puts
    ''' 10x9 back so later tests start on that board even when an assert fails.
    ''' </summary>
    <Fact>
    Public Sub FlashBoardOptionWritesItsSettingAndTheNextCallerFollowsIt()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.Main().Grid15x6RadioButton.Checked = True
                         Try
                             ' The setting is converted to the enum so that the comparison is
                             ' between two enum values.
                             Assert.Equal(EnumsModule.FlashBoardDimensions.FifteenBySix, CType(Settings.PrimaryScreen_RegularBingo_FlashBoardLayout, EnumsModule.FlashBoardDimensions))
                             Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                             Session.Main().CallBingoButton.PerformClick()
                             UiThread.Wait(300)
                             ' The field is compared with CByte(2) because Assert.Equal gets the
                             ' field back as a boxed Byte, and a boxed Byte never equals an
                             ' Integer 2.
                             Assert.Equal(CByte(2), GetType(CallerScreenClass).GetField("flashboard_Layout", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Session.Caller()))
                         Finally
                             Session.Main().Grid10x9RadioButton.Checked = True
                         End Try
                     End Sub)
    End Sub

    ''' <summary>
    ''' Saves a layout from a running caller's editor, then checks that the main window selects it
    ''' and that a caller opened afterwards reads its positions from the saved file.
    ''' </summary>
    <Fact>
    Public Sub SavedLayoutBecomesCurrentAndTheNextCallerUsesIt()
        UiThread.Run(Sub()
                         Session.Reset()
                         Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                         Session.Main().CallBingoButton.PerformClick()
                         UiThread.Wait(300)
                         Session.Caller().LayoutEditor_Load()
                         ' The save handler takes its file name from EditorLastFileNameUsed, so
                         ' setting it to "Hall" produces the Hall.rbl checked below.
                         EditorLastFileNameUsed = "Hall"
                         Session.Click("LayoutEditorSaveButton_Click")
                         UiThread.Wait(300)
                         Session.Click("LayoutEditorExitButton_Click")
                         Try
                             Assert.True(DirectCast(Session.Main().RegularLayoutsPanel.Controls("Hall.rbl"), RadioButton).Checked)
                             Assert.Equal("Hall.rbl", Settings.LastUsedRegularLayout)
                             Assert.False(Settings.UseRegularDefaultLayout)

                             ' The label is moved in the saved file, as the editor would move it.
                             Dim LayoutFile = Path.Combine(PathToRegularLayoutData, "Hall.rbl")
                             ' Each line of the layout file is a "|"-separated record that starts
                             ' with the control's name; field 3 holds the location as "x,y", so
                             ' writing "300,150" must come back as Point(300, 150) on the new
                             ' caller.
                             Dim Lines = File.ReadAllLines(LayoutFile)
                             Dim LabelLine = Array.FindIndex(Lines, Function(l) l.StartsWith("PreviousNumberTextLabel|"))
                             Dim Fields = Lines(LabelLine).Split("|"c)
                             Fields(3) = "300,150"
                             Lines(LabelLine) = String.Join("|", Fields)
                             File.WriteAllText(LayoutFile, String.Join(vbCrLf, Lines))
                             ' The caller is closed and the layouts are read again before the next
                             ' call, so the new caller loads the edited file rather than keeping
                             ' the old positions.
                             Session.Caller().Close()
                             UiThread.Wait(100)
                             Session.Main().GetRegularBingoLayouts()
                             Session.Main().CallBingoButton.PerformClick()
                             UiThread.Wait(300)
                             Assert.Equal(New Point(300, 150), Session.Caller().PreviousNumberTextLabel.Location)

                             ' Choosing the built-in layout's radio button must switch
                             ' UseRegularDefaultLayout back on; the Finally sets it again in case
                             ' an assert stops the test first.
                             DirectCast(Session.Main().RegularLayoutsPanel.Controls(DefaultRegularBingoLayoutName), RadioButton).Checked = True
                             Assert.True(Settings.UseRegularDefaultLayout)
                         Finally
                             Settings.UseRegularDefaultLayout = True
                         End Try
                     End Sub)
    End Sub

    ' A background picture file that is gone gives the built-in picture, and the game starts.
    <Fact>
    Public Sub AMissingBackgroundPictureGivesTheBuiltInOne()
        ' Points the background setting at a file under Storage that is never written, so the
        ' caller has to fall back to the built-in picture.
        UiThread.Run(Sub()
                         Session.Reset()
                         Settings.PrimaryScreen_PathToBackground = Path.Combine(Session.Storage, "Gone.png")
                         Try
                             ' Captions are cleared just before the game starts, so the empty
                             ' check at the end counts only message boxes raised while opening the
                             ' caller.
                             UiThread.MessageBoxCaptions.Clear()
                             Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
                             Session.Main().CallBingoButton.PerformClick()
                             UiThread.Wait(300)
                             Assert.Empty(UiThread.MessageBoxCaptions)
                             Assert.NotNull(Session.Caller().BackgroundImage)
                         Finally
                             ' Restores the background setting even when an assert fails, so later
                             ' callers don't look for the missing file.
                             Settings.PrimaryScreen_PathToBackground = ""
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub FlyerPageHoldsTheTicketsOfTheSerialsItNames()
        ' Deleting the HOME/PDF folder first means the one PDF found later comes from this print,
        ' which Single() needs.
        Dim PdfFolder = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        If Directory.Exists(PdfFolder) Then Directory.Delete(PdfFolder, True)
        UiThread.Run(Sub()
                         Session.Reset()
                         ' Starting the counter at 29998 makes the six printed tickets run 29998,
                         ' 29999, 30000 and then wrap to 1, 2, 3; the counter ends at 30004.
                         Settings.NumberOfRegularTicketsPrintedCounter = 29998
                         Session.Main().FlyerSettings_Print_Button.PerformClick()
                         Assert.Equal(29998D + 6, Settings.NumberOfRegularTicketsPrintedCounter)
                     End Sub)
        ' The wait for the PDF runs outside UiThread.Run and gives up after 30 seconds, polling
        ' every 200 ms.
        Dim Deadline = DateTime.Now.AddSeconds(30)
        While Not (Directory.Exists(PdfFolder) AndAlso Directory.GetFiles(PdfFolder, "*.pdf").Any()) AndAlso DateTime.Now < Deadline
            Threading.Thread.Sleep(200)
        End While
        Threading.Thread.Sleep(500)
        ' pdftotext with "-" writes the page text to standard output, and -layout keeps each
        ' ticket row on one line; the lines are then split on LF, trimmed, and empty ones dropped.
        Dim ToText = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{Directory.GetFiles(PdfFolder, "*.pdf").Single()}"" -") With {.RedirectStandardOutput = True, .UseShellExecute = False})
        Dim Page = ToText.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).ToList()

        ' Serials 29998 to 30000, then 1 to 3: each followed by its three rows' numbers.
        Dim Data As String = DalreLio.My.Resources.Resources.RegularData_30000Tickets
        For Each Serial In {29998, 29999, 30000, 1, 2, 3}
            ' Each record is 60 characters, so serial s starts at (s - 1) * 60; serial 30000, for
            ' example, starts at 1799940.
            Dim Record = Data.Substring((Serial - 1) * 60, 60)
            ' Serials are printed padded to five digits, so serial 1 is looked for as "S/N 00001".
            Dim At = Page.IndexOf("S/N " & Serial.ToString("00000"))
            Assert.True(At >= 0, "S/N " & Serial)
            For Row = 0 To 2
                ' The 27 cells start at character 6, two digits each, so row r, column c sits at 6
                ' + (r * 9 + c) * 2 (row 1, column 0 at 24); zero cells are dropped, and the page
                ' row's padded spaces are collapsed before comparing.
                Dim Numbers = Enumerable.Range(0, 9).Select(Function(c) CInt(Record.Substring(6 + (Row * 9 + c) * 2, 2))).Where(Function(n) n > 0)
                Assert.Equal(String.Join(" ", Numbers), String.Join(" ", Page(At + 1 + Row).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)))
            Next
        Next
    End Sub

End Class
