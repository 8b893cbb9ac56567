Imports System.IO

''' <summary>
''' The main window: the session manager, the options and layouts, and the buttons that start the
''' caller, the other windows and the remote control's port.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Runs once as the window loads, in a fixed order: the welcome check, the data folders, the
    ''' bingo lingo, the voices, then the options, layouts and port list. Any exception stops every
    ''' later step and only shows its message. A missing file or folder therefore leaves the steps
    ''' after it undone, EnableControls included.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Seeds Rnd() once, so each start calls the numbers and chooses the voices afresh.
            Randomize()

            Me.Icon = My.Resources.DalreLioIcon

            ' A new version's first start shows the welcome text first; its Quit ends the program.
            If My.Settings.VersionNumber <> intVersionNumber Then
                WelcomeForm.WelcomeRichTextBox.Text = My.Resources.DalreLioVersion810Welcome
                WelcomeForm.ShowDialog()
                ' Exit Sub after Close keeps the rest of Load from building folders and lists for
                ' a window that is closing.
                If QuitNow Then
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' The data folders live in the storage location, or in the user's documents until one
            ' is chosen. Their users append "\" and a name, so none ends with a separator.
            If My.Settings.StorageLocation = "" Then
                PathToDalreLio = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DalreLio"
            Else
                PathToDalreLio = My.Settings.StorageLocation
            End If
            ' Every path is built from PathToDalreLio by plain concatenation. For a storage
            ' location X, the regular voices are in X\Voices\Regular and the 90-number ticket data
            ' is in X\Ticket Data\90 Number.
            PathToVoices = PathToDalreLio & "\Voices"
            PathToRegularVoices = PathToVoices & "\Regular"
            PathToQuickVoices = PathToVoices & "\Quick"
            PathToLogs = PathToDalreLio & "\Logs"
            PathToCache = PathToDalreLio & "\Cache"
            PathToUsersTicketData = PathToDalreLio & "\Ticket Data"
            PathToUsers90NumberTicketData = PathToUsersTicketData & "\90 Number"
            PathToUsers80NumberTicketData = PathToUsersTicketData & "\80 Number"
            PathToRegularLayoutData = PathToDalreLio & "\Layouts\Regular"
            PathToQuickLayoutData = PathToDalreLio & "\Layouts\Quick"
            ' Only the deepest folders are listed. CreateDirectory also makes any missing parent,
            ' such as Voices, Ticket Data and Layouts, and does nothing for a folder that already
            ' exists, so this can run on every start.
            For Each Folder As String In {PathToRegularVoices, PathToQuickVoices, PathToLogs, PathToCache, PathToUsers90NumberTicketData,
                                          PathToUsers80NumberTicketData, PathToRegularLayoutData, PathToQuickLayoutData}
                My.Computer.FileSystem.CreateDirectory(Folder)
            Next

            ' Item n of the bingo lingo is the phrase for number n, one line a number.
            BingoLingoCollection.Clear()
            ' The file is read from the running assembly's folder, not from PathToDalreLio. If it
            ' is missing, ReadAllLines throws and the Catch skips everything after it. The list is
            ' cleared first, so loading again never appends a second copy.
            For Each Phrase As String In File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(MainForm).Assembly.Location), "BingoLingo.txt"))
                BingoLingoCollection.Add(Phrase)
            Next

            ' Each folder in a voices folder is one voice, holding 1.wav to 90.wav.
            RegularVoicesToUse.Clear()
            ' Only the last part of each folder path, the voice's name, is kept. A folder counts
            ' as a voice whether or not it holds the sound files, and plain files in the voices
            ' folder are ignored.
            For Each VoiceFolder As String In Directory.GetDirectories(PathToRegularVoices)
                RegularVoicesToUse.Add(Path.GetFileName(VoiceFolder))
            Next
            QuickVoicesToUse.Clear()
            For Each VoiceFolder As String In Directory.GetDirectories(PathToQuickVoices)
                QuickVoicesToUse.Add(Path.GetFileName(VoiceFolder))
            Next

            ' ShowOptions sets check boxes and radio buttons from the settings. Where one changes,
            ' its handler below runs and writes back the same value.
            ShowOptions()
            ' The layouts are listed only after the folders exist, since GetLayouts reads the
            ' files in them.
            GetRegularBingoLayouts()
            GetQuickBingoLayouts()
            ' The list is filled once here and refilled on each drop-down, so ports added after
            ' start also appear.
            COMPortsComboBox.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
            CloseComPortsButton.Enabled = False
            EnableControls(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MainForm_Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#Region "Session manager"

    ''' <summary>
    ''' Adds a game as a new row of 13 controls, being edited. The Add Game button leaves the
    ''' buttons panel while any row is edited, so that fewer than 11 buttons there mean editing.
    ''' </summary>
    Private Sub AddGameButton_Click(sender As Object, e As EventArgs) Handles AddGameButton.Click
        Try
            ' Builds a blank game: regular bingo, the default game type, the saved ticket colour,
            ' no snowball, and five empty text cells for the snowball number and the two serial
            ' ranges. The prize string holds four empty amounts, which is three separators with
            ' nothing between them. True makes the row start unlocked.
            AddSessionManagerRow({strRegular, str1RegularGame_Line2LinesFullHouse, My.Settings.strWhite, strNo, "", "", "", "", "",
                                  String.Join(PrizeMoneyString_Separator, {"", "", "", ""})}, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AddGameButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Cells holds columns 1 to 10 of the row: bingo type, game type, colour, snowball, snowball
    ''' number, two serial ranges and the prize money.
    ''' </summary>
    Private Sub AddSessionManagerRow(Cells() As String, Editing As Boolean)
        ' The new row's index is the number of rows already there. With two games the panel holds
        ' 26 controls, so Row is 2 and the label reads 3.
        Dim Row As Integer = SessionManagerRows
        Dim RowControls As New List(Of Control)

        RowControls.Add(New Label With {.Text = CStr(Row + 1), .AutoSize = True, .Anchor = AnchorStyles.Left})
        Dim BingoTypeComboBox As ComboBox = RowComboBox(BingoTypesArray, Nothing)
        Dim GameTypeComboBox As ComboBox = RowComboBox({}, Nothing)
        ' The handler is attached before Cells(0) is selected, so selecting it fills the game type
        ' list for that bingo type; only then can Cells(1) be found and selected. Any later change
        ' of bingo type refills the list and falls back to its first entry. Each row's lambda
        ' captures its own pair of lists.
        AddHandler BingoTypeComboBox.SelectedIndexChanged, Sub()
                                                               GameTypeComboBox.Items.Clear()
                                                               If BingoTypeComboBox.Text = strQuick Then
                                                                   GameTypeComboBox.Items.AddRange(arrQuickGameType_Strings)
                                                               ElseIf BingoTypeComboBox.Text = strBackwards Then
                                                                   GameTypeComboBox.Items.AddRange(arrBackwardsGameType_Strings)
                                                               Else
                                                                   GameTypeComboBox.Items.AddRange(arrRegularGameType_Strings)
                                                               End If
                                                               GameTypeComboBox.SelectedIndex = 0
                                                           End Sub
        BingoTypeComboBox.SelectedItem = Cells(0)
        GameTypeComboBox.SelectedItem = Cells(1)
        ' The columns are 0 for the number label, 1 for bingo type, 2 for game type, 3 for colour
        ' and 4 for snowball Yes/No. The five text boxes take columns 5 to 9 and the prize money
        ' takes column 10, so a column is always one more than its Cells index.
        RowControls.AddRange({BingoTypeComboBox, GameTypeComboBox, RowComboBox(TicketColoursStringArray, Cells(2)), RowComboBox({strYes, strNo}, Cells(3))})
        For Cell As Integer = 4 To 8
            RowControls.Add(New TextBox With {.Text = Cells(Cell)})
        Next
        ' The name carries the row's 1-based number as it was when the box was made.
        RowControls.Add(New TextBox With {.Name = "PrizeMoneyLabel" & CStr(Row + 1), .Text = Cells(9)})

        ' Its text, Edit or Done, is set by SetRowEditing. That text also serves as the row's
        ' editing flag, read by ShowAddGameButton and EditButton_Click.
        Dim EditButton As New Button With {.AutoSize = True}
        AddHandler EditButton.Click, AddressOf EditButton_Click
        RowControls.Add(EditButton)
        Dim RemoveButton As New Button With {.Text = strRemove, .AutoSize = True}
        MainToolTip.SetToolTip(RemoveButton, strRemoveButtonToolTip)
        AddHandler RemoveButton.Click, AddressOf RemoveButton_Click
        RowControls.Add(RemoveButton)

        ' The panel keeps one empty row after the games, so RowCount is the number of games plus one.
        SessionManagerTableLayoutPanel.RowCount = Row + 2
        For Column As Integer = 0 To SessionManagerColumns - 1
            ' The label and the two buttons keep their own size, while the ten data controls fill
            ' their cells.
            RowControls(Column).Dock = If(Column = 0 Or Column > 10, DockStyle.None, DockStyle.Fill)
            SessionManagerTableLayoutPanel.Controls.Add(RowControls(Column), Column, Row)
        Next
        ' SetRowEditing finds controls by position, so it is called only after all 13 are in the
        ' panel.
        SetRowEditing(Row, Editing)
        UpdateSessionManagerControlsCollection()
    End Sub

    ''' <summary>
    ''' A row's drop-down list of Items, with Selected chosen.
    ''' </summary>
    Private Function RowComboBox(Items() As String, Selected As String) As ComboBox
        Dim List As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        List.Items.AddRange(Items)
        ' Passing Nothing leaves no entry chosen, as for the two type lists, whose selection the
        ' caller sets afterwards.
        List.SelectedItem = Selected
        Return List
    End Function

    ''' <summary>
    ''' One row a game, 13 controls a row.
    ''' </summary>
    Private ReadOnly Property SessionManagerRows As Integer
        Get
            ' Counts controls rather than RowCount, which is one higher. Because this is integer
            ' division, the result is right only while the panel holds nothing but whole rows of
            ' SessionManagerColumns controls.
            Return SessionManagerTableLayoutPanel.Controls.Count \ SessionManagerColumns
        End Get
    End Property

    Private Sub EditButton_Click(sender As Object, e As EventArgs)
        Try
            ' The row comes from the button's current position, so it stays right after rows above
            ' were removed and this one moved up.
            Dim Row As Integer = SessionManagerTableLayoutPanel.GetRow(DirectCast(sender, Control))
            ' A button reading Edit belongs to a locked row, so the click unlocks it; Done locks
            ' it again.
            SetRowEditing(Row, DirectCast(sender, Control).Text = strEdit)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EditButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SetRowEditing(Row As Integer, Editing As Boolean)
        ' Only the ten data columns change. The label and the Remove button stay as they are, so a
        ' row can be removed while being edited.
        For Column As Integer = 1 To 10
            SessionManagerTableLayoutPanel.GetControlFromPosition(Column, Row).Enabled = Editing
        Next
        Dim EditButton As Control = SessionManagerTableLayoutPanel.GetControlFromPosition(11, Row)
        EditButton.Text = If(Editing, strDone, strEdit)
        MainToolTip.SetToolTip(EditButton, If(Editing, strDoneButtonToolTip, strEditButtonToolTip))
        ShowAddGameButton()
    End Sub

    ''' <summary>
    ''' The Add Game button is in the buttons panel only while no row is being edited.
    ''' </summary>
    Private Sub ShowAddGameButton()
        Dim AnyRowEditing As Boolean = False
        For Row As Integer = 0 To SessionManagerRows - 1
            ' One row whose button reads Done is enough to take the Add Game button out.
            If SessionManagerTableLayoutPanel.GetControlFromPosition(11, Row).Text = strDone Then AnyRowEditing = True
        Next
        If AnyRowEditing Then
            ' Taking it out leaves fewer than 11 controls in the buttons panel, which is the test
            ' CallBingoButton_Click uses to refuse to start.
            ButtonsTableLayoutPanel.Controls.Remove(AddGameButton)
        ElseIf Not ButtonsTableLayoutPanel.Controls.Contains(AddGameButton) Then
            ' Put back in column 0, row 0, its place in the buttons panel.
            ButtonsTableLayoutPanel.Controls.Add(AddGameButton, 0, 0)
        End If
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs)
        Try
            Dim RemovedRow As Integer = SessionManagerTableLayoutPanel.GetRow(DirectCast(sender, Control))
            ' Taken before the removal, while it still counts the removed row; afterwards
            ' SessionManagerRows is one lower.
            Dim Rows As Integer = SessionManagerRows
            For Column As Integer = 0 To SessionManagerColumns - 1
                Dim RemovedControl As Control = SessionManagerTableLayoutPanel.GetControlFromPosition(Column, RemovedRow)
                SessionManagerTableLayoutPanel.Controls.Remove(RemovedControl)
                RemovedControl.Dispose()
            Next
            ' The rows below move up one and are numbered again.
            For Row As Integer = RemovedRow + 1 To Rows - 1
                For Column As Integer = 0 To SessionManagerColumns - 1
                    SessionManagerTableLayoutPanel.SetRow(SessionManagerTableLayoutPanel.GetControlFromPosition(Column, Row), Row - 1)
                Next
                ' After the move, the control at Row - 1 in column 0 is the label, and its 1-based
                ' number is Row.
                SessionManagerTableLayoutPanel.GetControlFromPosition(0, Row - 1).Text = CStr(Row)
            Next
            ' The old row count equals the new number of games plus one, which keeps the empty
            ' row. Four games had RowCount 5; the remaining three now have 4.
            SessionManagerTableLayoutPanel.RowCount = Rows
            ' Add Game comes back here if the removed row was the only one being edited.
            ShowAddGameButton()
            UpdateSessionManagerControlsCollection()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RemoveButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' SessionManagerControlsCollection holds the panel's controls row by row, 13 a row, from 1.
    ''' </summary>
    Private Sub UpdateSessionManagerControlsCollection()
        SessionManagerControlsCollection.Clear()
        For Row As Integer = 0 To SessionManagerRows - 1
            For Column As Integer = 0 To SessionManagerColumns - 1
                SessionManagerControlsCollection.Add(SessionManagerTableLayoutPanel.GetControlFromPosition(Column, Row))
            Next
        Next
    End Sub

#End Region

#Region "Call Bingo"

    Private Sub CallBingoButton_Click(sender As Object, e As EventArgs) Handles CallBingoButton.Click
        Try
            If SessionManagerTableLayoutPanel.Controls.Count = 0 Then
                MessageBox.Show(strSessionManagerEmptyText, strSessionManagerEmptyCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The buttons panel holds 11 controls in full. Fewer means ShowAddGameButton took Add
            ' Game out because some row reads Done.
            If ButtonsTableLayoutPanel.Controls.Count < 11 Then
                MessageBox.Show(strSessionManagerFinishEditingText, strSessionManagerFinishEditingCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' A fresh session starts at game 1, part 1. CacheGameReset is False here, whereas
            ' ResumeGameButton_Click sets it True.
            SessionManagerGameNumber = 1
            CacheGamePart = 1
            CacheGameReset = False
            StartTheCaller()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CallBingoButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up game SessionManagerGameNumber from its row, as the caller's Next Game does, then
    ''' opens a caller screen on each monitor, the primary in slot 0.
    ''' </summary>
    Private Sub StartTheCaller()
        ' SessionManagerGameNumber is 1-based and panel rows are 0-based, so game 1 is row 0.
        Dim Row As Integer = SessionManagerGameNumber - 1
        ' RowText(c) is the text of this row's control in column c. Column 1 is the bingo type and
        ' column 10 is the prize money.
        Dim RowText = Function(Column As Integer) SessionManagerTableLayoutPanel.GetControlFromPosition(Column, Row).Text

        ' Regular and Backwards games both use the regular voices and set the regular flag; any
        ' other bingo type uses the quick voices.
        If RowText(1) = strRegular Or RowText(1) = strBackwards Then
            My.Settings.PlayingRegularBingo = True
            PathToVoicesChosen = PathToRegularVoices
        Else
            My.Settings.PlayingRegularBingo = False
            PathToVoicesChosen = PathToQuickVoices
        End If
        SetGameTypeAndFirstPatternToPlay(RowText(2))
        ColourBeingPlayed = RowText(3)
        ' A Yes snowball needs a number in column 5. An empty or non-numeric entry makes CDec
        ' throw, and the click handler's Catch shows the message before any caller screen is made.
        If RowText(4) = strYes Then
            My.Settings.SnowballGame = True
            If My.Settings.PlayingRegularBingo Then
                My.Settings.RegularSnowballNumber = CDec(RowText(5))
            Else
                My.Settings.QuickSnowballNumber = CDec(RowText(5))
            End If
        Else
            My.Settings.SnowballGame = False
        End If
        ' An empty serial box becomes 0, and any other text must convert to an integer. Columns 6
        ' and 7 are the first range's low and high; columns 8 and 9 are the second range's.
        LowestSerialNumberInPlay = If(RowText(6) = "", 0, CInt(RowText(6)))
        HighestSerialNumberInPlay = If(RowText(7) = "", 0, CInt(RowText(7)))
        LowestSerialNumber2InPlay = If(RowText(8) = "", 0, CInt(RowText(8)))
        HighestSerialNumber2InPlay = If(RowText(9) = "", 0, CInt(RowText(9)))
        ' The pattern count comes from the game type and is worked out before the prize strings,
        ' which are given that count and the snowball Yes/No.
        intNumberOfPatternsSelected = CountPatternsInSelectedGame(RowText(2))
        If My.Settings.PrizeMoney_Enabled Then
            GetPrizeMoneyStrings(RowText(10), intNumberOfPatternsSelected, RowText(4))
        End If

        SessionManagerNumberOfGames = SessionManagerRows
        CacheGameNumberString = CStr(SessionManagerGameNumber)
        ' Hiding the Edit and Remove buttons of the game in play stops that row being changed or
        ' removed from this window.
        SessionManagerTableLayoutPanel.GetControlFromPosition(11, Row).Visible = False
        SessionManagerTableLayoutPanel.GetControlFromPosition(12, Row).Visible = False

        ' The cache line starts with the number of rows and columns 1 to 10 of every row.
        CacheSessionManagerString = "|" & SessionManagerNumberOfGames & "|"
        For CacheRow As Integer = 0 To SessionManagerNumberOfGames - 1
            For Column As Integer = 1 To 10
                CacheSessionManagerString &= SessionManagerTableLayoutPanel.GetControlFromPosition(Column, CacheRow).Text & "|"
            Next
        Next

        ' The primary screen gets slot 0, which the nag screen, the remote and the ticket check use.
        Dim Screens As List(Of Screen) = AllMyScreens.OrderBy(Function(s) If(s.Primary, 0, 1)).ToList()
        ScreenCounter = 1
        For ScreenNumber As Integer = 0 To Screens.Count - 1
            ' Slot n of AllCallerScreens gets the caller for the nth screen in that order.
            AllCallerScreens(ScreenNumber) = New CallerScreenClass(Screens(ScreenNumber))
            ScreenCounter += 1
        Next
        ' Only the primary's closing is watched; closing a secondary caller closes nothing else.
        AddHandler AllCallerScreens(0).FormClosed, AddressOf PrimaryCaller_FormClosed

        ' Only the primary resets and starts the game, and it does so before any screen is shown.
        AllCallerScreens(0).ResetVariablesForNewGame()
        AllCallerScreens(0).StartNewGame()
        For Each CallerScreen As CallerScreenClass In AllCallerScreens
            CallerScreen.Show()
        Next
        EnableControls(False)
    End Sub

    ''' <summary>
    ''' Closing the primary caller closes the secondary ones.
    ''' </summary>
    Private Sub PrimaryCaller_FormClosed(sender As Object, e As FormClosedEventArgs)
        Try
            For Each CallerScreen As CallerScreenClass In AllCallerScreens
                ' The sender is skipped, and so is any screen already disposed, so a caller that
                ' was closed by hand is not closed again.
                If CallerScreen IsNot sender AndAlso Not CallerScreen.IsDisposed Then CallerScreen.Close()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PrimaryCaller_FormClosed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' While the caller runs, the session, options and the buttons that start things are disabled;
    ''' the scanners and the remote's port stay usable.
    ''' </summary>
    Public Sub EnableControls(ByVal Enable As Boolean)
        For Each ControlToEnable As Control In New Control() {SessionTabPage, OptionsTabPage, LayoutsTabPage, AddGameButton, CallBingoButton,
                                                               SetupWizardButton, WhatsNewButton, TopUpButton, FlyerSettings_Print_Button}
            ControlToEnable.Enabled = Enable
        Next
        ' Disabling always turns Resume off. Enabling turns it on only if a saved cache file
        ' exists.
        ResumeGameButton.Enabled = Enable AndAlso File.Exists(PathToCache & "\lastcache.lbc")
    End Sub

#End Region

#Region "Options and layouts"

    ''' <summary>
    ''' Each option shows its setting's value; the handlers below write it back when changed.
    ''' </summary>
    Private Sub ShowOptions()
        UseBlowerCheckBox.Checked = My.Settings.UseBlower
        HistoryRibbonCheckBox.Checked = My.Settings.ShowHistoryRibbon
        ' Each button's Checked is set to whether the setting equals its layout, so a value
        ' matching none leaves all four unchecked.
        Grid10x9RadioButton.Checked = (My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.TenByNine)
        Grid15x6RadioButton.Checked = (My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.FifteenBySix)
        Grid9x10RadioButton.Checked = (My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.NineByTen)
        Grid6x15RadioButton.Checked = (My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.SixByFifteen)
        SoftwarePrintedTickets_Regular_RadioButton.Checked = (My.Settings.TicketType_RegularBingo = TicketTypes.Software)
        BelreVioTickets_Regular_RadioButton.Checked = (My.Settings.TicketType_RegularBingo = TicketTypes.EdThompson)
        OtherTickets_Regular_RadioButton.Checked = (My.Settings.TicketType_RegularBingo = TicketTypes.Other)
        OptionsPictureBox.BackColor = My.Settings.PrimaryScreen_Background_Colour
        DualDisplayPictureBox.BackColor = My.Settings.SecondaryScreen_Background_Colour
    End Sub

    Private Sub UseBlowerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles UseBlowerCheckBox.CheckedChanged
        My.Settings.UseBlower = UseBlowerCheckBox.Checked
    End Sub

    Private Sub HistoryRibbonCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles HistoryRibbonCheckBox.CheckedChanged
        My.Settings.ShowHistoryRibbon = HistoryRibbonCheckBox.Checked
    End Sub

    Private Sub GridRadioButtons_CheckedChanged(sender As Object, e As EventArgs) Handles Grid10x9RadioButton.CheckedChanged, Grid15x6RadioButton.CheckedChanged,
                                                                                         Grid9x10RadioButton.CheckedChanged, Grid6x15RadioButton.CheckedChanged
        ' The handler runs both for the button losing its check and for the one gaining it. It
        ' reads all four rather than the sender, so the setting ends on whichever is checked and
        ' stays unchanged while none is.
        If Grid10x9RadioButton.Checked Then My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.TenByNine
        If Grid15x6RadioButton.Checked Then My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.FifteenBySix
        If Grid9x10RadioButton.Checked Then My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.NineByTen
        If Grid6x15RadioButton.Checked Then My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout = FlashBoardDimensions.SixByFifteen
    End Sub

    Private Sub TicketsRadioButtons_CheckedChanged(sender As Object, e As EventArgs) Handles SoftwarePrintedTickets_Regular_RadioButton.CheckedChanged,
                                                                                            BelreVioTickets_Regular_RadioButton.CheckedChanged, OtherTickets_Regular_RadioButton.CheckedChanged
        ' Same pattern as the grid buttons: the checked button decides, and the sender is not
        ' used.
        If SoftwarePrintedTickets_Regular_RadioButton.Checked Then My.Settings.TicketType_RegularBingo = TicketTypes.Software
        If BelreVioTickets_Regular_RadioButton.Checked Then My.Settings.TicketType_RegularBingo = TicketTypes.EdThompson
        If OtherTickets_Regular_RadioButton.Checked Then My.Settings.TicketType_RegularBingo = TicketTypes.Other
    End Sub

    Public Sub GetRegularBingoLayouts()
        ' The two settings are passed by value for reading only; the radio button handler writes
        ' them back. Regular layouts are *.rbl files and quick ones are *.qbl.
        GetLayouts(RegularLayoutsPanel, DefaultRegularBingoLayoutName, PathToRegularLayoutData, "*.rbl",
                   My.Settings.UseRegularDefaultLayout, My.Settings.LastUsedRegularLayout)
    End Sub

    Public Sub GetQuickBingoLayouts()
        GetLayouts(QuickLayoutsPanel, DefaultQuickBingoLayoutName, PathToQuickLayoutData, "*.qbl",
                   My.Settings.UseQuickDefaultLayout, My.Settings.LastUsedQuickLayout)
    End Sub

    ''' <summary>
    ''' Fills a layouts panel with the default layout's radio button and one named after each
    ''' layout file, then checks the one in use.
    ''' </summary>
    Private Sub GetLayouts(LayoutsPanel As Panel, DefaultName As String, LayoutFolder As String, FilePattern As String,
                           UseDefaultLayout As Boolean, LastUsedLayout As String)
        ' A copy of the list is walked because disposing a control also takes it out of the panel.
        ' Clearing first means calling this again does not duplicate buttons.
        For Each OldButton As Control In LayoutsPanel.Controls.Cast(Of Control).ToArray()
            OldButton.Dispose()
        Next
        ' The default button has no Tag, and LayoutRadioButton_CheckedChanged treats a missing Tag
        ' as the default layout.
        LayoutsPanel.Controls.Add(New RadioButton With {.Name = DefaultName, .Text = "Default layout", .AutoSize = True})
        For Each LayoutFile As String In Directory.GetFiles(LayoutFolder, FilePattern)
            ' Name is the file name with its extension; it is the key saved as the last used
            ' layout and looked up below. Text drops the extension, and Tag keeps the full path
            ' for reading the file.
            LayoutsPanel.Controls.Add(New RadioButton With {.Name = Path.GetFileName(LayoutFile), .Text = Path.GetFileNameWithoutExtension(LayoutFile),
                                                            .Tag = LayoutFile, .AutoSize = True})
        Next
        ' Handlers are attached only after every button is in the panel and before the check
        ' below. That check therefore runs the handler and loads the chosen layout's data.
        For Each LayoutButton As RadioButton In LayoutsPanel.Controls
            AddHandler LayoutButton.CheckedChanged, AddressOf LayoutRadioButton_CheckedChanged
        Next
        ' The default is checked when the setting asks for it, or when the last used file is no
        ' longer in the folder.
        If UseDefaultLayout OrElse Not LayoutsPanel.Controls.ContainsKey(LastUsedLayout) Then
            DirectCast(LayoutsPanel.Controls(DefaultName), RadioButton).Checked = True
        Else
            DirectCast(LayoutsPanel.Controls(LastUsedLayout), RadioButton).Checked = True
        End If
    End Sub

    ''' <summary>
    ''' A layout file holds one block a screen, each ended by "##" and a line break.
    ''' </summary>
    Private Sub LayoutRadioButton_CheckedChanged(sender As Object, e As EventArgs)
        Try
            Dim LayoutButton As RadioButton = DirectCast(sender, RadioButton)
            ' Checking one button unchecks the others in the panel, which also raises this event;
            ' those calls end here.
            If Not LayoutButton.Checked Then Exit Sub
            ' Both panels share this handler, and the button's parent tells which kind of layout
            ' it is.
            Dim Regular As Boolean = LayoutButton.Parent Is RegularLayoutsPanel
            If LayoutButton.Tag Is Nothing Then
                If Regular Then My.Settings.UseRegularDefaultLayout = True Else My.Settings.UseQuickDefaultLayout = True
            ElseIf Regular Then
                ' A file holding "A##", a line break, "B##" and a line break splits into "A", "B"
                ' and an empty last item. If reading fails, the Catch shows the message before the
                ' settings below change, so the previous choice stays saved.
                Regular_CustomLayoutData_Array = Split(File.ReadAllText(CStr(LayoutButton.Tag)), "##" & vbCrLf)
                My.Settings.LastUsedRegularLayout = LayoutButton.Name
                My.Settings.UseRegularDefaultLayout = False
            Else
                Quick_CustomLayoutData_Array = Split(File.ReadAllText(CStr(LayoutButton.Tag)), "##" & vbCrLf)
                My.Settings.LastUsedQuickLayout = LayoutButton.Name
                My.Settings.UseQuickDefaultLayout = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LayoutRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Other windows and the flyer"

    Private Sub SetupWizardButton_Click(sender As Object, e As EventArgs) Handles SetupWizardButton.Click
        ' The wizard's Exit shows the tab control again.
        MainTabControl.Visible = False
        SetupWizard.Show(Me)
    End Sub

    Private Sub WhatsNewButton_Click(sender As Object, e As EventArgs) Handles WhatsNewButton.Click
        WhatsNew.ShowDialog()
    End Sub

    Private Sub TopUpButton_Click(sender As Object, e As EventArgs) Handles TopUpButton.Click
        TopUpForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Set by the print button just before printing and read by Flyer_PrintPage.
    ''' </summary>
    Private FlyerFirstSerialNumber As Integer
    Private Const FlyerTickets As Integer = 6

    ''' <summary>
    ''' Prints one flyer: a page of software-printed 90-number tickets, from the serial number after
    ''' the last one printed.
    ''' </summary>
    Public Sub FlyerSettings_Print_Button_Click(sender As Object, e As EventArgs) Handles FlyerSettings_Print_Button.Click
        Try
            ' Mod keeps the serial within 1 to Software90HighNum. A counter of 7 gives (6 Mod
            ' Software90HighNum) + 1 = 7, and a counter of Software90HighNum + 1 wraps back to 1.
            FlyerFirstSerialNumber = CInt((My.Settings.NumberOfRegularTicketsPrintedCounter - 1) Mod Software90HighNum) + 1
            ' Print raises PrintPage for the page before it returns, and the Using disposes the
            ' document afterwards. Each click adds the handler to a new document, so it runs once
            ' per flyer.
            Using Flyer As New Printing.PrintDocument
                Flyer.DocumentName = "DalreLio flyer"
                AddHandler Flyer.PrintPage, AddressOf Flyer_PrintPage
                Flyer.Print()
            End Using
            ' The counter moves on only after Print has returned without an exception.
            My.Settings.NumberOfRegularTicketsPrintedCounter += FlyerTickets
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlyerSettings_Print_Button_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' A record of RegularData_30000Tickets is 60 characters: one skipped, the five-digit serial,
    ''' then the top, middle and bottom rows, 9 cells of 2 digits each, "00" for an empty cell.
    ''' </summary>
    Public Sub Flyer_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        Dim TicketData As String = My.Resources.RegularData_30000Tickets
        ' The page is drawn in points; its margins are given in hundredths of an inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim Page As New RectangleF(e.MarginBounds.Left * 0.72F, e.MarginBounds.Top * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        ' Nine columns span the page width less one point. A 540-point width gives cells of 539 /
        ' 9, about 59.9 points.
        Dim CellWidth As Single = (Page.Width - 1) / 9.0F
        ' Each ticket takes 0.4 cell heights for its serial line and 3.3 for its three rows and
        ' gap, 3.7 in all, so six tickets need 22.2. On a 648-point-high page that limit is about
        ' 29.2, which is below 0.8 times a 59.9 width (about 47.9), so 29.2 is used.
        Dim CellHeight As Single = Math.Min(CellWidth * 0.8F, Page.Height / (FlyerTickets * 3.7F))
        Dim TicketTop As Single = Page.Top
        ' Both fonts scale with the cell height, so smaller pages get smaller figures.
        Using NumberFont As New Font("Arial", CellHeight * 0.45F, FontStyle.Bold, GraphicsUnit.Point),
              SerialFont As New Font("Arial", CellHeight * 0.3F, FontStyle.Regular, GraphicsUnit.Point),
              Centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            For Ticket As Integer = 0 To FlyerTickets - 1
                ' Serials wrap the same way as the first one. Starting at Software90HighNum,
                ' ticket 1 is (Software90HighNum Mod Software90HighNum) + 1 = 1.
                Dim Serial As Integer = (FlyerFirstSerialNumber - 1 + Ticket) Mod Software90HighNum + 1
                ' Serial 1 is characters 0 to 59 of the resource, and serial 2 is characters 60 to
                ' 119.
                Dim Record As String = TicketData.Substring((Serial - 1) * 60, 60)
                ' The printed serial comes from characters 1 to 5 of the record itself, not from
                ' the computed Serial.
                e.Graphics.DrawString("S/N " & Record.Substring(1, 5), SerialFont, Brushes.Black, Page.Left, TicketTop)
                TicketTop += CellHeight * 0.4F
                For Row As Integer = 0 To 2
                    For Column As Integer = 0 To 8
                        Dim Cell As New RectangleF(Page.Left + Column * CellWidth, TicketTop + Row * CellHeight, CellWidth, CellHeight)
                        e.Graphics.DrawRectangle(Pens.Black, Cell.X, Cell.Y, Cell.Width, Cell.Height)
                        ' Index Row * 9 + Column picks a 2-digit pair after the first 6
                        ' characters. The middle row's fifth cell (Row 1, Column 4) is index 13,
                        ' characters 32 and 33. The bottom right cell is index 26, characters 58
                        ' and 59, the record's last two.
                        Dim Number As String = Record.Substring(6 + (Row * 9 + Column) * 2, 2)
                        ' Empty cells keep their border but get no figure. CInt drops a leading
                        ' zero, so "07" prints as 7.
                        If Number <> "00" Then e.Graphics.DrawString(CStr(CInt(Number)), NumberFont, Brushes.Black, Cell, Centred)
                    Next
                Next
                TicketTop += CellHeight * 3.3F
            Next
        End Using
        ' A flyer is always a single page.
        e.HasMorePages = False
    End Sub

#End Region

#Region "Scanners and the remote control"

    Private Sub CameraScannerButton_Click(sender As Object, e As EventArgs) Handles CameraScannerButton.Click
        ScanWindow.Show(Me)
    End Sub

    Private Sub HandheldScannerButton_Click(sender As Object, e As EventArgs) Handles HandheldScannerButton.Click
        HandheldScannerForm.Show(Me)
    End Sub

    ''' <summary>
    ''' A scanned ticket's serial number is checked while the primary caller checks a claim. A
    ''' flyer's EAN-13 holds it in the five digits before the check digit; ZXing reads an EAN-13
    ''' that starts with 0 as a 12-digit UPC-A. Any other code ends with it.
    ''' </summary>
    Public Sub BarcodeDataReceived(ByVal code As String)
        Try
            Dim PrimaryCaller As CallerScreenClass = AllCallerScreens(0)
            ' A code is used only while the caller is loaded and the primary caller's serial
            ' number panel is open; otherwise it is only logged.
            If CallerIsLoaded AndAlso PrimaryCaller IsNot Nothing AndAlso PrimaryCaller.SerialNoInputPanel.Visible Then
                ' A code one digit short of FlyerBarcodeLength, all digits, is taken as the UPC-A
                ' reading and gets its leading 0 back.
                If code.Length = FlyerBarcodeLength - 1 AndAlso code.All(AddressOf Char.IsDigit) Then code = "0" & code
                If code.Length = FlyerBarcodeLength AndAlso code.All(AddressOf Char.IsDigit) Then
                    ' Takes the five digits just before the last one. For a 13-digit code,
                    ' Substring(7, 5) takes positions 8 to 12 and leaves out the check digit.
                    PrimaryCaller.SerialNoInputTextbox.Text = code.Substring(FlyerBarcodeLength - 6, 5)
                Else
                    ' Right gives the last five characters, or the whole code if it is shorter.
                    PrimaryCaller.SerialNoInputTextbox.Text = Strings.Right(code, 5)
                End If
                ' Clicking the check button runs the caller's own serial number check on the text
                ' just filled in.
                PrimaryCaller.CheckSNButton.PerformClick()
            Else
                UpdateMessage("Barcode " & code & " received, but no claim is being checked.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "BarcodeDataReceived", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Sub UpdateMessage(ByVal message As String)
        ' Each message goes on its own line at the end of the log box.
        BluetoothLogTextBox.AppendText(message & vbCrLf)
    End Sub

    Private Sub COMPortsComboBox_DropDown(sender As Object, e As EventArgs) Handles COMPortsComboBox.DropDown
        ' The list is cleared first, so ports that have gone since the last listing do not remain.
        COMPortsComboBox.Items.Clear()
        COMPortsComboBox.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
    End Sub

    Private Sub OpenComPortsButton_Click(sender As Object, e As EventArgs) Handles OpenComPortsButton.Click
        Try
            BlueToothSerialPort.PortName = COMPortsComboBox.Text
            ' If Open throws, the Catch shows why, and both buttons keep their state.
            BlueToothSerialPort.Open()
            ' Incoming data on the open port is handed to Bluetooth_DataReceived through
            ' SerialPortDataReceived.Watch.
            SerialPortDataReceived.Watch(BlueToothSerialPort, AddressOf Bluetooth_DataReceived)
            OpenComPortsButton.Enabled = False
            CloseComPortsButton.Enabled = True
            UpdateMessage(COMPortsComboBox.Text & " connected.")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "OpenComPortsButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CloseComPortsButton_Click(sender As Object, e As EventArgs) Handles CloseComPortsButton.Click
        Try
            BlueToothSerialPort.Close()
            OpenComPortsButton.Enabled = True
            CloseComPortsButton.Enabled = False
            UpdateMessage(COMPortsComboBox.Text & " disconnected.")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CloseComPortsButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Resume the last game"

    ''' <summary>
    ''' The cache line is "|R|", the R session rows' columns 1 to 10, then the game number, game
    ''' part, log pointer, called, stopped and winning numbers, total called and log file name.
    ''' </summary>
    Private Sub ResumeGameButton_Click(sender As Object, e As EventArgs) Handles ResumeGameButton.Click
        Try
            ' Split puts an empty item before the first "|", so item 1 is the row count and row
            ' r's cells start at item 2 + r * 10. CacheData is a field, so the items after the log
            ' pointer stay readable once this method ends.
            CacheData = Split(File.ReadAllText(PathToCache & "\lastcache.lbc"), "|")
            Dim Rows As Integer = CInt(CacheData(1))
            ' A copy is walked because each dispose takes the control out of the panel. Once the
            ' panel is empty, SessionManagerRows is 0 and the rebuilt rows start at index 0.
            For Each OldControl As Control In SessionManagerTableLayoutPanel.Controls.Cast(Of Control).ToArray()
                OldControl.Dispose()
            Next
            For Row As Integer = 0 To Rows - 1
                Dim Cells(9) As String
                ' With three rows, row 2 copies items 22 to 31, and the game number follows at
                ' item 32, which is Rows * 10 + 2.
                Array.Copy(CacheData, 2 + Row * 10, Cells, 0, 10)
                ' False brings each row back locked, so Add Game stays in its panel.
                AddSessionManagerRow(Cells, False)
            Next
            CacheGameNumberString = CacheData(Rows * 10 + 2)
            ' CByte throws above 255 or on non-numeric text. A short or malformed cache line stops
            ' this method at the first bad item, after the old rows are already gone.
            CacheGamePart = CByte(CacheData(Rows * 10 + 3))
            CacheNumbersCalledLogPointer = CByte(CacheData(Rows * 10 + 4))
            CacheGameReset = True
            SessionManagerGameNumber = CInt(CacheGameNumberString)
            ' StartTheCaller builds the cache session string afresh from the rebuilt rows, as for
            ' a fresh start.
            StartTheCaller()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ResumeGameButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

End Class
