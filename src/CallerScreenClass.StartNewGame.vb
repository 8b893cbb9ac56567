' Resets every caller screen for a new game: fonts, show flags, colours, background image, flash
' board layout, label text and label positions all come from saved settings. The primary screen
' reads its own settings, while other screens use either the primary's settings or their own,
' chosen by two settings. Only on the primary screen, the calling speed is applied. There too,
' when FAWN is enabled with serial ranges in play, a whole ticket set is parsed from fixed-width
' text into the 90-number or 80-number ticket array and a tickets-in-play report is written; the
' text comes from a built-in resource or from every file in a user folder. Each screen is handled
' in a fixed order: settings, then the default layout followed by any custom layout, then
' visibility, handlers and blower-mode placement, all between SuspendLayout and PerformLayout.
' After the loop, the game label timer follows the prize money setting and a cached reset replays
' setup and a claim click.
Imports System.IO
Imports DalreLio.GameModesModule

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in one pass over AllCallerScreens, and the With block targets each screen in turn.
    ''' Unqualified members such as AutoCallTimer, LoadLabel, SpeedGroupBox and
    ''' AutomaticCallingButton belong to the instance this method is called on, not to Caller, so
    ''' those are set on this same form.
    ''' </summary>
    Public Sub StartNewGame()
        Try
            Dim i As Integer 'Integer variable used in For loop in this routine.

            ' Each screen in the shared AllCallerScreens list is processed completely, from fonts
            ' to layout, before the next one starts. The Catch sits outside the loop, so an
            ' exception on one screen leaves the later screens as they were.
            For Each Caller As CallerScreenClass In PublicVariablesModule.AllCallerScreens
                With Caller
                    ' Layout is suspended for the whole batch of property changes on this screen
                    ' and resumed at the end of the With block, so the form lays out once rather
                    ' than after each change.
                    Caller.SuspendLayout()

                    ' The flash board starts hidden on every screen. Only the blower branch
                    ' further down shows it again: on the primary screen unconditionally, and on
                    ' other screens according to ShowFlashBoard.
                    .FlashBoardPanel.Visible = False

                    .TicketLabel.Visible = False

                    ' Fonts are reset to the shared defaults before any layout code runs. The
                    ' blower branch may later replace the welcome label font with a computed or
                    ' stored one.
                    .BingoLingoLabel.Font = PublicVariablesModule.defaultFont1
                    .CurrentCalledNumberLabel.Font = PublicVariablesModule.defaultFont3
                    .WelcomeLabel.Font = PublicVariablesModule.defaultFont1
                    .PreviousNumberTextLabel.Font = PublicVariablesModule.defaultFont1
                    .PreviousNumberLabel.Font = PublicVariablesModule.defaultFont1
                    .CurrentGameLabel.Font = PublicVariablesModule.defaultFont1
                    .TotalNumbersTextLabel.Font = PublicVariablesModule.defaultFont1
                    .TotalNumbersLabel.Font = PublicVariablesModule.defaultFont1
                    .TicketLabel.Font = PublicVariablesModule.defaultFont1
                    .TicketColourTextLabel.Font = PublicVariablesModule.defaultFont1
                    .TicketColourLabel.Font = PublicVariablesModule.defaultFont1
                    .GameNumberTextLabel.Font = PublicVariablesModule.defaultFont1
                    .GameNumberLabel.Font = PublicVariablesModule.defaultFont1
                    .WelcomeLabel.Font = PublicVariablesModule.defaultFont1
                    .FlashBoardPanel.Font = PublicVariablesModule.defaultFont1

                    ' Controls(i - 1) covers indexes 0 to 89, so the flash board panel must hold
                    ' at least 90 child controls. With fewer, the index throws and the outer Catch
                    ' reports it.
                    For i = 1 To 90
                        .FlashBoardPanel.Controls(i - 1).Font = PublicVariablesModule.defaultButtonFont1
                    Next

                    ' The primary screen takes every option from the PrimaryScreen settings and is
                    ' the only screen that sets the calling speed and loads FAWN ticket data.
                    ' Other screens go through the Else branch further down.
                    If Caller.isPrimaryScreen = True Then
                        ' YHeight starts as this form's client height. It is lowered to the top of
                        ' the FAWN results panel below when that panel is shown.
                        YHeight = Me.ClientSize.Height

                        ' These Show flags are stored on the screen and read later in this method
                        ' to decide label visibility and, in blower mode, label placement.
                        .ShowFlashBoard = My.Settings.PrimaryScreen_ShowFlashBoard
                        .ShowBingoLingo = My.Settings.PrimaryScreen_ShowBingoLingo
                        .ShowPreviousNumber = My.Settings.PrimaryScreen_ShowPreviousNumber
                        .ShowTotalNumbersCalled = My.Settings.PrimaryScreen_ShowTotalNumbersCalled
                        .ShowTicketColor = My.Settings.PrimaryScreen_ShowTicketColour
                        .ShowGameNumber = My.Settings.PrimaryScreen_ShowGameNumber

                        ' Screen_BackColor keeps the chosen colour, and BackColor applies it at
                        ' once.
                        .Screen_BackColor = My.Settings.PrimaryScreen_Background_Colour
                        .BackColor = .Screen_BackColor

                        ' Style code 1 gives Tile, 2 gives Center and 3 gives Stretch; any other
                        ' value, including 0, gives Zoom.
                        If My.Settings.PrimaryScreen_BackgroundImage_Style = 1 Then
                            .BackgroundImageLayout = ImageLayout.Tile
                        ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 2 Then
                            .BackgroundImageLayout = ImageLayout.Center
                        ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 3 Then
                            .BackgroundImageLayout = ImageLayout.Stretch
                        Else
                            .BackgroundImageLayout = ImageLayout.Zoom
                        End If

                        ' The primary screen uses UseBackgroundPictureCaller1. When that flag is
                        ' off, the background image is removed so only BackColor shows.
                        .UseBackgroundPicture = My.Settings.UseBackgroundPictureCaller1
                        If .UseBackgroundPicture = True Then
                            If My.Settings.PrimaryScreen_PathToBackground <> "" Then
                                ' A non-empty path is loaded from disk, and GDI+ keeps the file
                                ' open while the image is in use. A file that is missing or
                                ' unreadable as an image, like an empty path, gives the built-in
                                ' background resource.
                                .BackgroundImage = GetBackgroundPicture(My.Settings.PrimaryScreen_PathToBackground)
                            Else
                                .BackgroundImage = My.Resources.Background
                            End If
                        Else
                            .BackgroundImage = Nothing
                        End If

                        ' These colour properties are only stored at this point. The label
                        ' ForeColor values are copied from them once the primary or secondary
                        ' branch has run, so both branches set the same group of properties.
                        .CurrentCalledNumber_ForeColor = My.Settings.PrimaryScreen_FontColour

                        .GameNumber_Text_Forecolor = My.Settings.PrimaryScreen_GameNumberText_FontColour

                        .TicketColor_Text_ForeColor = My.Settings.PrimaryScreen_TicketColourText_FontColour

                        .PreviousNumber_ForeColor = My.Settings.PrimaryScreen_PreviousNumber_FontColour
                        .PreviousNumber_Text_ForeColor = My.Settings.PrimaryScreen_PreviousNumberText_FontColour

                        .TotalNumbersCalled_ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalled_FontColour
                        .TotalNumbersCalled_Text_ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalledText_FontColour

                        .FlashBoard_BackColor = My.Settings.PrimaryScreen_FlashBoardBackground_Colour

                        .BingoLingo_ForeColour = My.Settings.PrimaryScreen_BingoLingoLabel_FontColour

                        ' Flash board colours and layout come from separate settings for regular
                        ' bingo, which loads 90-number tickets below, and quick bingo, which loads
                        ' 80-number tickets.
                        If My.Settings.PlayingRegularBingo = True Then
                            .FlashBoard_NotCalled_Color = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo
                            .FlashBoard_Called_Color = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_RegularBingo
                            .flashboard_Layout = My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout
                        Else
                            .FlashBoard_NotCalled_Color = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo
                            .FlashBoard_Called_Color = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_QuickBingo
                            .flashboard_Layout = My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout
                        End If

                        If My.Settings.PlayingRegularBingo = True Then
                            ' The timer interval is in milliseconds while the setting is in
                            ' seconds, so a setting of 5 gives 5,000. The countdown label, the
                            ' shared SpeedChange value and the speed text all start from the same
                            ' number, with strSecs appended to the text.
                            Me.AutoCallTimer.Interval = My.Settings.RegularCallingSpeed * 1000
                            CountdownTimerLabel.Text = My.Settings.RegularCallingSpeed
                            PublicVariablesModule.SpeedChange = My.Settings.RegularCallingSpeed
                            SpeedTextLabel.Text = PublicVariablesModule.SpeedChange & " " & My.Settings.strSecs
                        Else
                            Me.AutoCallTimer.Interval = My.Settings.QuickCallingSpeed * 1000
                            CountdownTimerLabel.Text = My.Settings.QuickCallingSpeed
                            PublicVariablesModule.SpeedChange = My.Settings.QuickCallingSpeed
                            SpeedTextLabel.Text = PublicVariablesModule.SpeedChange & " " & My.Settings.strSecs
                        End If

                        'Here we are going to load an all ticket arrays if FAWN is enabled and caller tickets have been loaded...

                        If My.Settings.FAWN_Enabled = True And (PublicVariablesModule.LowestSerialNumberInPlay > 0 Or PublicVariablesModule.LowestSerialNumber2InPlay > 0) And (My.Settings.PlayingRegularBingo = True And My.Settings.TicketType_RegularBingo <> 4 Or My.Settings.PlayingRegularBingo = False And My.Settings.TicketType_QuickBingo <> 4) Then

                            ' This block is reached when FAWN is on, at least one serial range
                            ' start is above zero, and the ticket type for the current bingo kind
                            ' is not 4. In the last group And binds tighter than Or, so it reads
                            ' as (regular and type not 4) or (quick and type not 4). Every part is
                            ' evaluated, because And and Or do not short-circuit. YHeight is then
                            ' taken from the top of the results panel.
                            YHeight = FawnResultsPanel.Top
                            FawnResultsPanel.Visible = True

                            ' Winning tickets recorded in the previous game are cleared before the
                            ' ticket arrays are rebuilt.
                            PreviousWinningTicketsCollection.Clear()

                            Dim inputBuffer1 As String = ""

                            'We load all the ticket numbers into memory, with read in of 90 number tickets first...

                            dataloadStopwatch.Reset()
                            ' The stopwatch times only the parsing of ticket data. It is stopped
                            ' where the 90-number and 80-number paths rejoin, and the elapsed time
                            ' is appended to LoadLabel.
                            dataloadStopwatch.Start()

                            If My.Settings.PlayingRegularBingo = True Then
                                ' LoadLabel.Text is assigned here, not appended, which clears the
                                ' previous game's report. Every later line in this block appends
                                ' to it.
                                LoadLabel.Text = "Data loaded for 90 number tickets" & vbCrLf

                                If My.Settings.TicketType_RegularBingo = 1 Then

                                    ' Type 1 holds 30,000 built-in tickets. The array is
                                    ' re-dimensioned to 0 to 29999, and ticket j goes to index j -
                                    ' 1.
                                    ReDim AllTickets90Array(29999)

                                    ' The resource is one string with all 60-character records
                                    ' back to back and no separator between them, which is what
                                    ' the position arithmetic below relies on.
                                    inputBuffer1 = My.Resources.RegularData_30000Tickets

                                    'Interpret fields in buffer
                                    Dim j As Integer
                                    For j = 1 To 30000


                                        ' A fresh structure and freshly re-dimensioned arrays for
                                        ' each ticket give every array element its own cell and
                                        ' marking arrays, so marking one ticket never changes
                                        ' another.
                                        Dim tempTicket As New Ticket90Structure
                                        ReDim tempTicket.TopLineCellNumbers(0 To 8)
                                        ReDim tempTicket.MiddleLineCellNumbers(0 To 8)
                                        ReDim tempTicket.BottomLineCellNumbers(0 To 8)

                                        ' Record j covers characters (j - 1) * 60 + 1 to j * 60 of
                                        ' the buffer, counting from 1 as Mid does. The serial is
                                        ' the 5 characters starting at the record's second
                                        ' character: characters 2 to 6 for j = 1, and 62 to 66 for
                                        ' j = 2. The first character of each record is not read.
                                        tempTicket.SerialNumber = Mid(inputBuffer1, (j * 60) - 58, 5)

                                        Dim i1 As Byte

                                        For i1 = 1 To 9

                                            'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                            tempTicket.TopLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 55 + i1 * 2, 2)
                                            tempTicket.MiddleLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 37 + i1 * 2, 2)
                                            tempTicket.BottomLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 19 + i1 * 2, 2)

                                        Next i1

                                        ' ReDim gives new arrays whose elements hold their default
                                        ' value, and the counts are zeroed. So every 90-number
                                        ' ticket starts with nothing marked, and these tickets get
                                        ' no free square.
                                        ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 8)
                                        ReDim tempTicket.WhichCellsMarkedOnMiddleLine(0 To 8)
                                        ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 8)

                                        tempTicket.HowManyCellsMarkedOnTopLine = 0
                                        tempTicket.HowManyCellsMarkedOnMiddleLine = 0
                                        tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                        'Finally we put this new ticket into an array element in the all tickets array...

                                        AllTickets90Array(j - 1) = tempTicket

                                    Next j

                                    ' The offset saved for this ticket type feeds the
                                    ' tickets-in-play count further down, where it is subtracted
                                    ' once per counted booklet.
                                    FAWN_Offset = My.Settings.FAWN_Offset_Software_Tickets


                                ElseIf My.Settings.TicketType_RegularBingo = 2 Then

                                    ' Type 2 is a second built-in set of 16,800 tickets in the
                                    ' same 60-character layout, stored at indexes 0 to 16799.
                                    ReDim AllTickets90Array(16799)

                                    inputBuffer1 = My.Resources._90NumberETData

                                    'Interpret fields in buffer
                                    Dim j As Integer
                                    For j = 1 To 16800


                                        Dim tempTicket As New Ticket90Structure
                                        ReDim tempTicket.TopLineCellNumbers(0 To 8)
                                        ReDim tempTicket.MiddleLineCellNumbers(0 To 8)
                                        ReDim tempTicket.BottomLineCellNumbers(0 To 8)

                                        ' The record layout is the same as type 1: the serial
                                        ' starts at the record's second character, and the three
                                        ' lines start at its 7th, 25th and 43rd characters.
                                        tempTicket.SerialNumber = Mid(inputBuffer1, (j * 60) - 58, 5)

                                        Dim i1 As Byte

                                        For i1 = 1 To 9

                                            'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                            tempTicket.TopLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 55 + i1 * 2, 2)
                                            tempTicket.MiddleLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 37 + i1 * 2, 2)
                                            tempTicket.BottomLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 19 + i1 * 2, 2)

                                        Next i1

                                        ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 8)
                                        ReDim tempTicket.WhichCellsMarkedOnMiddleLine(0 To 8)
                                        ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 8)

                                        tempTicket.HowManyCellsMarkedOnTopLine = 0
                                        tempTicket.HowManyCellsMarkedOnMiddleLine = 0
                                        tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                        'Finally we put this new ticket into an array element in the all tickets array...

                                        AllTickets90Array(j - 1) = tempTicket

                                    Next j

                                    ' Type 2 has its own offset setting, used in the same way as
                                    ' the type 1 offset.
                                    FAWN_Offset = My.Settings.FAWN_Offset_EdThompson_Tickets

                                ElseIf My.Settings.TicketType_RegularBingo = 3 Then
                                    '90 Number Custom Tickets
                                    'We first check all the files in the folder and work out how many tickets... it's the total number of characters divided by 60 minus 1....

                                    Dim totalLength As Integer = 0
                                    ' Type 3 reads every file in the user folder for 90-number
                                    ' tickets, without searching subfolders. A missing folder
                                    ' makes GetFiles throw, and the outer Catch reports it.
                                    Dim di As New IO.DirectoryInfo(PathToUsers90NumberTicketData)
                                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                                    Dim fi As IO.FileInfo
                                    For Each fi In aryFi
                                        ' Only whole 60-byte records count, so a 130-byte file
                                        ' adds 130 - 10 = 120 bytes, which is two tickets.
                                        totalLength = totalLength + fi.Length - fi.Length Mod 60
                                    Next

                                    ' When the folder holds no whole record the array is not
                                    ' re-dimensioned and keeps its current contents; only the
                                    ' offset below is set.
                                    If totalLength > 0 Then

                                        ' The ticket count comes from file sizes in bytes, whole
                                        ' 60-byte records only, so a part record at a file's end
                                        ' is left out. 1,200 bytes gives 20 - 1 = 19, so 20 slots;
                                        ' 1,230 bytes gives the same.
                                        ReDim AllTickets90Array(totalLength / 60 - 1)

                                        ' m is the next free array index and carries on across
                                        ' files, so the second file's tickets follow those of the
                                        ' first.
                                        Dim m As Integer = 0

                                        ' The folder is listed a second time. Files are taken in
                                        ' the order GetFiles returns them, which is not promised
                                        ' to be sorted, and each file's records are stored in
                                        ' record order.
                                        aryFi = di.GetFiles()
                                        For Each fi In aryFi

                                            ' The text is read as characters while the record
                                            ' counts come from byte lengths, so record positions
                                            ' line up when each character in the file takes one
                                            ' byte.
                                            inputBuffer1 = IO.File.ReadAllText(PathToUsers90NumberTicketData & "/" & fi.Name)

                                            'Interpret fields in buffer
                                            Dim j As Integer
                                            ' The per-file limit fi.Length \ 60 counts whole
                                            ' records in the same way as the bound above. j
                                            ' restarts at 1 for each file, so record offsets are
                                            ' relative to that file's text.
                                            For j = 1 To fi.Length \ 60

                                                ' Each record is parsed exactly as in the built-in
                                                ' 90-number sets: serial, then three lines of nine
                                                ' cells, then cleared marks.
                                                Dim tempTicket As New Ticket90Structure
                                                ReDim tempTicket.TopLineCellNumbers(0 To 8)
                                                ReDim tempTicket.MiddleLineCellNumbers(0 To 8)
                                                ReDim tempTicket.BottomLineCellNumbers(0 To 8)

                                                tempTicket.SerialNumber = Mid(inputBuffer1, (j * 60) - 58, 5)

                                                Dim i1 As Byte

                                                For i1 = 1 To 9

                                                    'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                                    tempTicket.TopLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 55 + i1 * 2, 2)
                                                    tempTicket.MiddleLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 37 + i1 * 2, 2)
                                                    tempTicket.BottomLineCellNumbers(i1 - 1) = Mid(inputBuffer1, (j * 60) - 19 + i1 * 2, 2)

                                                Next i1

                                                ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 8)
                                                ReDim tempTicket.WhichCellsMarkedOnMiddleLine(0 To 8)
                                                ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 8)

                                                tempTicket.HowManyCellsMarkedOnTopLine = 0
                                                tempTicket.HowManyCellsMarkedOnMiddleLine = 0
                                                tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                                'Finally we put this new ticket into an array element in the all tickets array...

                                                AllTickets90Array(m) = tempTicket

                                                m = m + 1

                                            Next j

                                        Next

                                    End If

                                    'And set the ticket offset number...

                                    FAWN_Offset = My.Settings.FAWN_Offset_Custom_Tickets

                                End If

                                '80 NUMBER TICKETS...

                            Else

                                ' For quick bingo the report starts with the 80-number heading,
                                ' again replacing the previous text.
                                LoadLabel.Text = "Loading data for 80 number tickets.." & vbCrLf

                                'Now repeat the process for the 80 number quickmatch tickets

                                If My.Settings.TicketType_QuickBingo = 1 Then

                                    ' Type 1 for quick bingo holds 30,000 built-in tickets of 38
                                    ' characters each, stored at indexes 0 to 29999. Each ticket
                                    ' has four coloured lines of four cells.
                                    ReDim AllTickets80Array(29999)

                                    inputBuffer1 = My.Resources.QuickData_30000Tickets

                                    'Interpret fields in buffer
                                    Dim j As Integer

                                    For j = 1 To 30000

                                        Dim tempTicket As New Ticket80Structure
                                        ReDim tempTicket.RedLineCellNumbers(0 To 3)
                                        ReDim tempTicket.YellowLineCellNumbers(0 To 3)
                                        ReDim tempTicket.BlueLineCellNumbers(0 To 3)
                                        ReDim tempTicket.WhiteLineCellNumbers(0 To 3)

                                        ' Record j covers characters (j - 1) * 38 + 1 to j * 38.
                                        ' The serial is 5 characters starting at the record's
                                        ' second character: characters 2 to 6 for j = 1, and 40 to
                                        ' 44 for j = 2.
                                        tempTicket.SerialNumber = Mid(inputBuffer1, j * 38 - 36, 5)

                                        ' fieldStart moves each later group of cells on by 6 more
                                        ' characters. Together with i1 * 2, that makes the step
                                        ' between groups 8 characters.
                                        Dim fieldStart As Integer = 0
                                        Dim i1 As Byte

                                        For i1 = 1 To 4

                                            'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                            tempTicket.RedLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 38 - 33 + (i1 * 2 + fieldStart), 2)
                                            ' Within a group the four lines sit side by side, in
                                            ' the order red, yellow, blue, white. For j = 1 the
                                            ' cells start at: red 7, 15, 23, 31; yellow 9, 17, 25,
                                            ' 33; blue 11, 19, 27, 35; white 13, 21, 29, 37. The
                                            ' last cell therefore ends at character 38.
                                            tempTicket.YellowLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 38 - 33 + (i1 * 2 + 2 + fieldStart), 2)
                                            tempTicket.BlueLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 38 - 33 + (i1 * 2 + 4 + fieldStart), 2)
                                            tempTicket.WhiteLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 38 - 33 + (i1 * 2 + 6 + fieldStart), 2)

                                            fieldStart = fieldStart + 6 'To account for other characters being stripped...

                                        Next i1

                                        ' Besides the four colour lines, each 80-number ticket has
                                        ' marking arrays and counts for top, second, third and
                                        ' bottom lines, and all of them are cleared here.
                                        ReDim tempTicket.WhichCellsMarkedOnRedLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnYellowLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnBlueLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnWhiteLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnSecondLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnThirdLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 3)

                                        tempTicket.HowManyCellsMarkedOnRedLine = 0
                                        tempTicket.HowManyCellsMarkedOnYellowLine = 0
                                        tempTicket.HowManyCellsMarkedOnBlueLine = 0
                                        tempTicket.HowManyCellsMarkedOnWhiteLine = 0
                                        tempTicket.HowManyCellsMarkedOnTopLine = 0
                                        tempTicket.HowManyCellsMarkedOnSecondLine = 0
                                        tempTicket.HowManyCellsMarkedOnThirdLine = 0
                                        tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                        ' The free square follows the new game's type. The game
                                        ' label's tag is set for the new game only further down.
                                        If My.Settings.GameType = GameTypes.RedLineFullHouseFreeSquare Or My.Settings.GameType = GameTypes.FullHouseFreeSquareOnly Then
                                            'Cover the red line free square...

                                            tempTicket.HowManyCellsMarkedOnRedLine += 1
                                            ' The free square is the first red cell. It is
                                            ' recorded in both the red line and the top line, at
                                            ' index 0 in each, and both counts rise to 1.
                                            tempTicket.HowManyCellsMarkedOnTopLine += 1
                                            tempTicket.WhichCellsMarkedOnRedLine(0) = True
                                            tempTicket.WhichCellsMarkedOnTopLine(0) = True

                                        End If

                                        'Finally we put this new ticket into an array element in the all tickets array...

                                        AllTickets80Array(j - 1) = tempTicket

                                    Next j


                                ElseIf My.Settings.TicketType_QuickBingo = 2 Then

                                    ' Type 2 for quick bingo has 1,995 built-in tickets of 40
                                    ' characters each, stored at indexes 0 to 1994.
                                    ReDim AllTickets80Array(1994)

                                    inputBuffer1 = My.Resources._80NumberETData

                                    'Interpret fields in buffer
                                    Dim j As Integer
                                    For j = 1 To 1995


                                        Dim tempTicket As New Ticket80Structure
                                        ReDim tempTicket.RedLineCellNumbers(0 To 3)
                                        ReDim tempTicket.YellowLineCellNumbers(0 To 3)
                                        ReDim tempTicket.BlueLineCellNumbers(0 To 3)
                                        ReDim tempTicket.WhiteLineCellNumbers(0 To 3)

                                        ' In the 40-character layout the serial is 5 characters
                                        ' starting at the record's fourth character, which is
                                        ' characters 4 to 8 for j = 1. The cells start 2
                                        ' characters later than in the 38-character layout: red at
                                        ' 9, 17, 25 and 33, with the last white cell ending at 40.
                                        ' Characters 1 to 3 of each record are not read.
                                        tempTicket.SerialNumber = Mid(inputBuffer1, j * 40 - 36, 5)

                                        Dim fieldStart As Integer = 0
                                        Dim i1 As Byte

                                        For i1 = 1 To 4


                                            'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                            tempTicket.RedLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + fieldStart), 2)
                                            tempTicket.YellowLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 2 + fieldStart), 2)
                                            tempTicket.BlueLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 4 + fieldStart), 2)
                                            tempTicket.WhiteLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 6 + fieldStart), 2)

                                            ' This is the same 6-character shift as in the
                                            ' 38-character tickets, giving an 8-character step
                                            ' between groups.
                                            fieldStart = fieldStart + 6
                                        Next i1

                                        ReDim tempTicket.WhichCellsMarkedOnRedLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnYellowLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnBlueLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnWhiteLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnSecondLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnThirdLine(0 To 3)
                                        ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 3)

                                        tempTicket.HowManyCellsMarkedOnRedLine = 0
                                        tempTicket.HowManyCellsMarkedOnYellowLine = 0
                                        tempTicket.HowManyCellsMarkedOnBlueLine = 0
                                        tempTicket.HowManyCellsMarkedOnWhiteLine = 0
                                        tempTicket.HowManyCellsMarkedOnTopLine = 0
                                        tempTicket.HowManyCellsMarkedOnSecondLine = 0
                                        tempTicket.HowManyCellsMarkedOnThirdLine = 0
                                        tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                        ' Same free-square rule as for the 38-character tickets.
                                        If My.Settings.GameType = GameTypes.RedLineFullHouseFreeSquare Or My.Settings.GameType = GameTypes.FullHouseFreeSquareOnly Then
                                            'Cover the red line free square...

                                            tempTicket.HowManyCellsMarkedOnRedLine += 1
                                            tempTicket.HowManyCellsMarkedOnTopLine += 1
                                            tempTicket.WhichCellsMarkedOnRedLine(0) = True
                                            tempTicket.WhichCellsMarkedOnTopLine(0) = True

                                        End If

                                        'Finally we put this new ticket into an array element in the all tickets array...

                                        AllTickets80Array(j - 1) = tempTicket

                                    Next j

                                ElseIf My.Settings.TicketType_QuickBingo = 3 Then
                                    '80 Number Custom Tickets


                                    'We first check all the files in the folder and work out how many tickets... it's the total number of characters divided by 40 minus 1....

                                    Dim totalLength As Integer = 0
                                    ' Type 3 for quick bingo reads every file in the user folder
                                    ' for 80-number tickets, counting only whole 40-character
                                    ' records. A 100-byte file adds 100 - 20 = 80 bytes, which is
                                    ' two tickets.
                                    Dim di As New IO.DirectoryInfo(PathToUsers80NumberTicketData)
                                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                                    Dim fi As IO.FileInfo
                                    For Each fi In aryFi
                                        totalLength = totalLength + fi.Length - fi.Length Mod 40
                                    Next

                                    ' When no file holds a whole 40-byte record, AllTickets80Array
                                    ' is not re-dimensioned and keeps its current contents.
                                    If totalLength > 0 Then

                                        ' totalLength is a multiple of 40, so the division is
                                        ' exact: 80 bytes gives an upper bound of 1, which is two
                                        ' slots.
                                        ReDim AllTickets80Array(totalLength / 40 - 1)

                                        Dim m As Integer = 0

                                        aryFi = di.GetFiles()

                                        For Each fi In aryFi

                                            inputBuffer1 = IO.File.ReadAllText(PathToUsers80NumberTicketData & "/" & fi.Name)

                                            'Interpret fields in buffer
                                            Dim j As Integer

                                            ' The per-file limit uses integer division, which
                                            ' matches the whole-record count above. m keeps
                                            ' counting across files, as in the 90-number custom
                                            ' branch, and records use the 40-character layout.
                                            For j = 1 To fi.Length \ 40

                                                Dim tempTicket As New Ticket80Structure
                                                ReDim tempTicket.RedLineCellNumbers(0 To 3)
                                                ReDim tempTicket.YellowLineCellNumbers(0 To 3)
                                                ReDim tempTicket.BlueLineCellNumbers(0 To 3)
                                                ReDim tempTicket.WhiteLineCellNumbers(0 To 3)

                                                tempTicket.SerialNumber = Mid(inputBuffer1, j * 40 - 36, 5)

                                                Dim fieldStart As Integer = 0
                                                Dim i1 As Byte

                                                For i1 = 1 To 4

                                                    'Next we put the numbers in the 1st line into a new subarray in this ticket...

                                                    tempTicket.RedLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + fieldStart), 2)
                                                    tempTicket.YellowLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 2 + fieldStart), 2)
                                                    tempTicket.BlueLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 4 + fieldStart), 2)
                                                    tempTicket.WhiteLineCellNumbers(i1 - 1) = Mid(inputBuffer1, j * 40 - 33 + (i1 * 2 + 6 + fieldStart), 2)

                                                    fieldStart = fieldStart + 6

                                                Next i1

                                                ReDim tempTicket.WhichCellsMarkedOnRedLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnYellowLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnBlueLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnWhiteLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnTopLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnSecondLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnThirdLine(0 To 3)
                                                ReDim tempTicket.WhichCellsMarkedOnBottomLine(0 To 3)

                                                tempTicket.HowManyCellsMarkedOnRedLine = 0
                                                tempTicket.HowManyCellsMarkedOnYellowLine = 0
                                                tempTicket.HowManyCellsMarkedOnBlueLine = 0
                                                tempTicket.HowManyCellsMarkedOnWhiteLine = 0
                                                tempTicket.HowManyCellsMarkedOnTopLine = 0
                                                tempTicket.HowManyCellsMarkedOnSecondLine = 0
                                                tempTicket.HowManyCellsMarkedOnThirdLine = 0
                                                tempTicket.HowManyCellsMarkedOnBottomLine = 0

                                                ' The free-square rule is the same as for the
                                                ' built-in 80-number sets: the first red cell and
                                                ' first top-line cell are marked when the game type
                                                ' has a free square.
                                                If My.Settings.GameType = GameTypes.RedLineFullHouseFreeSquare Or My.Settings.GameType = GameTypes.FullHouseFreeSquareOnly Then

                                                    tempTicket.HowManyCellsMarkedOnRedLine += 1
                                                    tempTicket.HowManyCellsMarkedOnTopLine += 1
                                                    tempTicket.WhichCellsMarkedOnRedLine(0) = True
                                                    tempTicket.WhichCellsMarkedOnTopLine(0) = True

                                                End If

                                                'Finally we put this new ticket into an array element in the all tickets array...

                                                AllTickets80Array(m) = tempTicket

                                                m = m + 1

                                            Next j

                                        Next

                                    End If 'if length of tickets >0


                                End If


                            End If
                            ' Both ticket paths rejoin here. The stopwatch is stopped before the
                            ' report is built, so only the parsing is timed.
                            dataloadStopwatch.Stop()

                            Dim ts As TimeSpan = dataloadStopwatch.Elapsed
                            ' A TimeSpan tick is 100 nanoseconds, so dividing by 10,000 gives
                            ' milliseconds; for example, 25,000 ticks prints as 2.5000.
                            Dim elapsedTime = String.Format("{0:#0.0000}", ts.Ticks / 10000)
                            LoadLabel.Text = LoadLabel.Text & "Time taken: " & elapsedTime & " milliseconds" & vbCrLf

                            ' There are three cases, decided by which serial range is in use: only
                            ' the first range, only the second, or any other combination. The
                            ' entry test requires at least one start above zero, so the final Else
                            ' includes the case where both starts are set.
                            If PublicVariablesModule.LowestSerialNumberInPlay > 0 And PublicVariablesModule.LowestSerialNumber2InPlay = 0 Then

                                ' Tickets are counted from the inclusive serial range, and a sheet
                                ' is six tickets. One booklet is counted per two sheets, with an
                                ' odd sheet count rounded down, and a single sheet counts no
                                ' booklet. For serials 1 to 60 there are 60 tickets, 10 sheets and
                                ' 5 booklets, so with an offset of 1 the report says 55 tickets.
                                Dim numberOfTicketsInPlay As Integer = PublicVariablesModule.HighestSerialNumberInPlay - PublicVariablesModule.LowestSerialNumberInPlay + 1
                                ' / gives a fractional result, which the Integer assignment rounds
                                ' to the nearest whole number, with halves going to even. So 9
                                ' tickets give 1.5 and become 2 sheets, and 15 tickets give 2.5
                                ' and also become 2 sheets.
                                Dim numberOfSheets As Integer = numberOfTicketsInPlay / 6
                                Dim bookletsStripped As Integer = 0

                                If numberOfSheets <> 1 Then
                                    If numberOfSheets Mod 2 = 0 Then
                                        bookletsStripped = numberOfSheets / 2
                                    Else
                                        ' For 7 sheets, (7 - 1) / 2 gives 3 booklets.
                                        bookletsStripped = (numberOfSheets - 1) / 2
                                    End If
                                End If

                                ' In this method FAWN_Offset is assigned only by the three
                                ' 90-number ticket types. For quick bingo it therefore holds
                                ' whatever value it had before this call.
                                numberOfTicketsInPlay = numberOfTicketsInPlay - bookletsStripped * FAWN_Offset

                                LoadLabel.Text = LoadLabel.Text & numberOfTicketsInPlay & " tickets in play" & vbCrLf
                                ' The offset is shown beside the serial range only when it is
                                ' above zero.
                                If FAWN_Offset > 0 Then
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumberInPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumberInPlay.ToString & " (Offset " & FAWN_Offset & ")"
                                Else
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumberInPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumberInPlay.ToString
                                End If

                            ElseIf PublicVariablesModule.LowestSerialNumberInPlay = 0 And PublicVariablesModule.LowestSerialNumber2InPlay > 0 Then


                                ' This is the same calculation as above, applied to the second
                                ' serial range alone.
                                Dim numberOfTicketsInPlay As Integer = PublicVariablesModule.HighestSerialNumber2InPlay - PublicVariablesModule.LowestSerialNumber2InPlay + 1
                                Dim numberOfSheets As Integer = numberOfTicketsInPlay / 6
                                Dim bookletsStripped As Integer = 0

                                If numberOfSheets <> 1 Then
                                    If numberOfSheets Mod 2 = 0 Then
                                        bookletsStripped = numberOfSheets / 2
                                    Else
                                        bookletsStripped = (numberOfSheets - 1) / 2
                                    End If
                                End If

                                numberOfTicketsInPlay = numberOfTicketsInPlay - bookletsStripped * FAWN_Offset


                                LoadLabel.Text = LoadLabel.Text & numberOfTicketsInPlay & " tickets in play" & vbCrLf
                                If FAWN_Offset > 0 Then
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumber2InPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumber2InPlay.ToString & " (Offset " & FAWN_Offset & ")"
                                Else
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumber2InPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumber2InPlay.ToString
                                End If

                            Else
                                ' With both ranges the ticket counts are summed, but sheets and
                                ' booklets are worked out for each range separately, and both
                                ' booklet counts are multiplied by the offset. For 1 to 60 and 101
                                ' to 136 that gives 60 + 36 = 96 tickets, 10 and 6 sheets, and 5
                                ' and 3 booklets, so 96 - 8 = 88 with an offset of 1.
                                Dim numberOfTicketsInPlay As Integer = (PublicVariablesModule.HighestSerialNumberInPlay - PublicVariablesModule.LowestSerialNumberInPlay + 1) + (PublicVariablesModule.HighestSerialNumber2InPlay - PublicVariablesModule.LowestSerialNumber2InPlay + 1)
                                Dim numberOfSheets1 As Integer = (PublicVariablesModule.HighestSerialNumberInPlay - PublicVariablesModule.LowestSerialNumberInPlay + 1) / 6
                                Dim numberOfSheets2 As Integer = (PublicVariablesModule.HighestSerialNumber2InPlay - PublicVariablesModule.LowestSerialNumber2InPlay + 1) / 6
                                Dim bookletsStripped1 As Integer = 0
                                Dim bookletsStripped2 As Integer = 0

                                If numberOfSheets1 <> 1 Then
                                    If numberOfSheets1 Mod 2 = 0 Then
                                        bookletsStripped1 = numberOfSheets1 / 2
                                    Else
                                        bookletsStripped1 = (numberOfSheets1 - 1) / 2
                                    End If
                                End If

                                If numberOfSheets2 <> 1 Then
                                    If numberOfSheets2 Mod 2 = 0 Then
                                        bookletsStripped2 = numberOfSheets2 / 2
                                    Else
                                        bookletsStripped2 = (numberOfSheets2 - 1) / 2
                                    End If
                                End If


                                numberOfTicketsInPlay = numberOfTicketsInPlay - bookletsStripped1 * FAWN_Offset - bookletsStripped2 * FAWN_Offset

                                LoadLabel.Text = LoadLabel.Text & numberOfTicketsInPlay & " tickets in play" & vbCrLf

                                If FAWN_Offset > 0 Then
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumberInPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumberInPlay.ToString & ", " & PublicVariablesModule.LowestSerialNumber2InPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumber2InPlay.ToString & " (Offset " & FAWN_Offset & ")"
                                Else
                                    LoadLabel.Text = LoadLabel.Text & "S/N's: " & PublicVariablesModule.LowestSerialNumberInPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumberInPlay.ToString & ", " & PublicVariablesModule.LowestSerialNumber2InPlay.ToString & " to " & PublicVariablesModule.HighestSerialNumber2InPlay.ToString
                                End If

                            End If

                            ' The FAWN analysis time total starts again from zero for the new
                            ' game.
                            totalFawnAnalysisTime = 0


                        End If

                    Else

                        ' For other screens with SetSameOptions on, the primary screen's show
                        ' flags and flash board layout are copied; otherwise the SecondaryScreen
                        ' settings are used. No calling speed or ticket loading happens in this
                        ' branch.
                        If My.Settings.SetSameOptions = True Then

                            .ShowFlashBoard = My.Settings.PrimaryScreen_ShowFlashBoard
                            If My.Settings.PlayingRegularBingo = True Then
                                .flashboard_Layout = My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout
                            Else
                                .flashboard_Layout = My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout
                            End If
                            .ShowBingoLingo = My.Settings.PrimaryScreen_ShowBingoLingo
                            .ShowPreviousNumber = My.Settings.PrimaryScreen_ShowPreviousNumber
                            .ShowTotalNumbersCalled = My.Settings.PrimaryScreen_ShowTotalNumbersCalled
                            .ShowTicketColor = My.Settings.PrimaryScreen_ShowTicketColour
                            .ShowGameNumber = My.Settings.PrimaryScreen_ShowGameNumber

                        Else

                            .ShowFlashBoard = My.Settings.SecondaryScreen_ShowFlashBoard
                            If My.Settings.PlayingRegularBingo = True Then
                                .flashboard_Layout = My.Settings.SecondaryScreen_RegularBingo_FlashBoardLayout
                            Else
                                .flashboard_Layout = My.Settings.SecondaryScreen_QuickBingo_FlashBoardLayout
                            End If
                            .ShowBingoLingo = My.Settings.SecondaryScreen_ShowBingoLingo
                            .ShowPreviousNumber = My.Settings.SecondaryScreen_ShowPreviousNumber
                            .ShowTotalNumbersCalled = My.Settings.SecondaryScreen_ShowTotalNumbersCalled
                            .ShowTicketColor = My.Settings.SecondaryScreen_ShowTicketColour
                            .ShowGameNumber = My.Settings.SecondaryScreen_ShowGameNumber

                        End If


                        ' With SetSameColours on, a secondary screen copies the primary's colours,
                        ' background colour, image style, UseBackgroundPictureCaller1 and image
                        ' path. Otherwise these come from the SecondaryScreen settings and
                        ' UseBackgroundPictureCaller2.
                        If My.Settings.SetSameColours = True Then


                            .CurrentCalledNumber_ForeColor = My.Settings.PrimaryScreen_FontColour
                            .GameNumber_Text_Forecolor = My.Settings.PrimaryScreen_GameNumberText_FontColour
                            .TicketColor_Text_ForeColor = My.Settings.PrimaryScreen_TicketColourText_FontColour
                            .PreviousNumber_ForeColor = My.Settings.PrimaryScreen_PreviousNumber_FontColour
                            .PreviousNumber_Text_ForeColor = My.Settings.PrimaryScreen_PreviousNumberText_FontColour
                            .TotalNumbersCalled_ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalled_FontColour
                            .TotalNumbersCalled_Text_ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalledText_FontColour
                            .FlashBoard_BackColor = My.Settings.PrimaryScreen_FlashBoardBackground_Colour
                            .BingoLingo_ForeColour = My.Settings.PrimaryScreen_BingoLingoLabel_FontColour

                            If My.Settings.PlayingRegularBingo = True Then
                                .FlashBoard_NotCalled_Color = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo
                                .FlashBoard_Called_Color = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_RegularBingo
                            Else
                                .FlashBoard_NotCalled_Color = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo
                                .FlashBoard_Called_Color = My.Settings.PrimaryScreen_FlashBoardCalled_Colour_QuickBingo
                            End If

                            .Screen_BackColor = My.Settings.PrimaryScreen_Background_Colour
                            .BackColor = .Screen_BackColor


                            If My.Settings.PrimaryScreen_BackgroundImage_Style = 1 Then
                                .BackgroundImageLayout = ImageLayout.Tile
                            ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 2 Then
                                .BackgroundImageLayout = ImageLayout.Center
                            ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 3 Then
                                .BackgroundImageLayout = ImageLayout.Stretch
                            Else
                                .BackgroundImageLayout = ImageLayout.Zoom
                            End If


                            .UseBackgroundPicture = My.Settings.UseBackgroundPictureCaller1
                            If .UseBackgroundPicture = True Then
                                If My.Settings.PrimaryScreen_PathToBackground <> "" Then
                                    .BackgroundImage = GetBackgroundPicture(My.Settings.PrimaryScreen_PathToBackground)
                                Else
                                    .BackgroundImage = My.Resources.Background
                                End If
                            Else
                                .BackgroundImage = Nothing
                            End If

                        Else

                            .CurrentCalledNumber_ForeColor = My.Settings.SecondaryScreen_FontColour
                            .GameNumber_Text_Forecolor = My.Settings.SecondaryScreen_GameNumberText_FontColour
                            .TicketColor_Text_ForeColor = My.Settings.SecondaryScreen_TicketColourText_FontColour
                            .PreviousNumber_ForeColor = My.Settings.SecondaryScreen_PreviousNumber_FontColour
                            .PreviousNumber_Text_ForeColor = My.Settings.SecondaryScreen_PreviousNumberText_FontColour
                            .TotalNumbersCalled_ForeColor = My.Settings.SecondaryScreen_TotalNumbersCalled_FontColour
                            .TotalNumbersCalled_Text_ForeColor = My.Settings.SecondaryScreen_TotalNumbersCalledText_FontColour
                            .FlashBoard_BackColor = My.Settings.SecondaryScreen_FlashBoardBackground_Colour
                            .BingoLingo_ForeColour = My.Settings.SecondaryScreen_BingoLingoLabel_FontColour

                            If My.Settings.PlayingRegularBingo = True Then
                                .FlashBoard_NotCalled_Color = My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo
                                .FlashBoard_Called_Color = My.Settings.SecondaryScreen_FlashBoardCalled_Colour_RegularBingo

                            Else
                                .FlashBoard_NotCalled_Color = My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo
                                .FlashBoard_Called_Color = My.Settings.SecondaryScreen_FlashBoardCalled_Colour_QuickBingo
                            End If

                            .Screen_BackColor = My.Settings.SecondaryScreen_Background_Colour
                            .BackColor = .Screen_BackColor


                            ' The style mapping is the same as for the primary screen: 1 Tile, 2
                            ' Center, 3 Stretch, anything else Zoom.
                            If My.Settings.SecondaryScreen_BackgroundImage_Style = 1 Then
                                .BackgroundImageLayout = ImageLayout.Tile
                            ElseIf My.Settings.SecondaryScreen_BackgroundImage_Style = 2 Then
                                .BackgroundImageLayout = ImageLayout.Center
                            ElseIf My.Settings.SecondaryScreen_BackgroundImage_Style = 3 Then
                                .BackgroundImageLayout = ImageLayout.Stretch
                            Else
                                .BackgroundImageLayout = ImageLayout.Zoom
                            End If

                            .UseBackgroundPicture = My.Settings.UseBackgroundPictureCaller2
                            If .UseBackgroundPicture = True Then
                                ' An empty secondary path falls back to the built-in background
                                ' resource, and a set path is loaded through GetBackgroundPicture,
                                ' as on the primary screen.
                                If My.Settings.SecondaryScreen_PathToBackground <> "" Then
                                    .BackgroundImage = GetBackgroundPicture(My.Settings.SecondaryScreen_PathToBackground)
                                Else
                                    .BackgroundImage = My.Resources.Background
                                End If
                            Else
                                .BackgroundImage = Nothing

                            End If

                        End If


                    End If '(if not primary screen)

                    ' Both branches above only store colours in properties; this step applies them
                    ' to the labels. It must come after the branch so that the right screen's
                    ' colours show.
                    .CurrentCalledNumberLabel.ForeColor = .CurrentCalledNumber_ForeColor
                    .GameNumberTextLabel.ForeColor = .GameNumber_Text_Forecolor
                    .GameNumberTextLabel.ForeColor = .GameNumber_Text_Forecolor
                    .TicketColourTextLabel.ForeColor = .TicketColor_Text_ForeColor
                    .PreviousNumberLabel.ForeColor = .PreviousNumber_ForeColor
                    .PreviousNumberTextLabel.ForeColor = .PreviousNumber_Text_ForeColor
                    .TotalNumbersLabel.ForeColor = .TotalNumbersCalled_ForeColor
                    .TotalNumbersTextLabel.ForeColor = .TotalNumbersCalled_Text_ForeColor
                    .BingoLingoLabel.ForeColor = .BingoLingo_ForeColour

                    ' The first pattern to play becomes the game label's Tag, and the internal
                    ' full-house name is replaced by the text kept in settings. The prize check
                    ' below compares the Tag, not the Text, so this replacement must happen before
                    ' that check.
                    .CurrentGameLabel.Tag = PublicVariablesModule.FirstPatternToPlay
                    If .CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse Then

                        .CurrentGameLabel.Tag = My.Settings.strFullHouse

                    End If

                    ' The label shows the Tag text and is redrawn at once, rather than waiting for
                    ' the layout to resume.
                    .CurrentGameLabel.Text = .CurrentGameLabel.Tag.ToString
                    .CurrentGameLabel.Refresh()

                    ' The previous number is blanked with Tag 0, and the total of numbers called
                    ' shows 0 for the fresh game.
                    .PreviousNumberLabel.Text = ""
                    .PreviousNumberLabel.Tag = 0
                    .PreviousNumberLabel.Refresh()

                    .TotalNumbersLabel.Text = "0"

                    ' The current called number label is hidden until a number is called. In
                    ' blower mode the welcome label takes its place further down.
                    If .CurrentCalledNumberLabel.Visible = True Then
                        .CurrentCalledNumberLabel.Visible = False
                    End If

                    ' The screen's board collection is emptied at the start of each new game.
                    .BoardCollection.Clear()


                    '<<<<<<<<START OF CODE THAT SETSUP SCREEN ACCORDING TO USER OPTIONS FOR VARIOUS FORMATS>>>>>>>

                    .SetupBingoScreen_DefaultLayout(Caller)
                    ' The default layout is applied first on every screen. The custom layout runs
                    ' after it only when the default-layout setting for the current bingo kind is
                    ' off, so anything the custom layout sets replaces what the default set.
                    If My.Settings.PlayingRegularBingo = True Then
                        If My.Settings.UseRegularDefaultLayout = False Then
                            .SetupBingoScreen_CustomLayout(Caller)
                        End If

                    Else
                        If My.Settings.UseQuickDefaultLayout = False Then
                            .SetupBingoScreen_CustomLayout(Caller)
                        End If

                    End If


                    ' Visibility follows the Show flags chosen above, and each text label is shown
                    ' or hidden together with its number label.
                    If .ShowPreviousNumber = True Then
                        .PreviousNumberTextLabel.Visible = True
                        .PreviousNumberLabel.Visible = True
                    Else
                        .PreviousNumberTextLabel.Visible = False
                        .PreviousNumberLabel.Visible = False
                    End If


                    ' The progressive jackpot check is made only when totals are shown. It needs
                    ' prize money enabled, PrizeMoney_Strings(3) above zero, and a full-house or
                    ' full-house free-square game. In this method
                    ' ProgressiveJackpotGameBeingPlayed is only ever set to True, never cleared.
                    ' CDec throws on text that is not a number, and the outer Catch reports it.
                    If .ShowTotalNumbersCalled = True Then
                        If My.Settings.PrizeMoney_Enabled = True Then
                            If CDec(PublicVariablesModule.PrizeMoney_Strings(3)) > 0 Then
                                If .CurrentGameLabel.Tag.ToString = My.Settings.strFullHouse Or .CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare Then
                                    ProgressiveJackpotGameBeingPlayed = True

                                End If
                            End If
                        End If

                        .TotalNumbersTextLabel.Visible = True
                        .TotalNumbersLabel.Visible = True


                    Else
                        .TotalNumbersTextLabel.Visible = False
                        .TotalNumbersLabel.Visible = False
                    End If

                    If .ShowTicketColor = True Then
                        .TicketColourTextLabel.Visible = True
                        .TicketColourLabel.Visible = True

                    Else
                        .TicketColourTextLabel.Visible = False
                        .TicketColourLabel.Visible = False

                    End If

                    If .ShowGameNumber = True Then
                        .GameNumberTextLabel.Visible = True
                        .GameNumberLabel.Visible = True
                    Else
                        .GameNumberTextLabel.Visible = False
                        .GameNumberLabel.Visible = False
                    End If

                    ' At game start the bingo lingo label is hidden and the game name is shown.
                    .BingoLingoLabel.Visible = False
                    .CurrentGameLabel.Visible = True


                    ' Handlers are attached for this screen with the True argument, on every
                    ' screen and on every new game.
                    AddOrRemoveHandlers(True, Caller)


                    '<<<<Start of SPECIFIC SETUP ONLY FOR PRIMARY SCREEN>>>>>
                    If Caller.isPrimaryScreen = True Then
                        'See if Speed change is to be hidden for this session only...

                        If My.Settings.HideCallingSpeedSelector = True Then
                            ' The speed selector is shown or hidden according to
                            ' HideCallingSpeedSelector at each new game, and the exit button is
                            ' made visible on the primary screen.
                            .SpeedGroupBox.Visible = False

                        Else
                            .SpeedGroupBox.Visible = True

                        End If
                        .ExitButton.Visible = True

                        ' Each top-level control of this form whose runtime type name is exactly
                        ' Button gets Controls_VisibilityChanged on VisibleChanged. Controls
                        ' inside containers, and classes derived from Button, do not match this
                        ' test.
                        For Each ctrl0 As Control In Me.Controls
                            If ctrl0.GetType().Name = "Button" Then
                                AddHandler ctrl0.VisibleChanged, AddressOf Controls_VisibilityChanged
                            End If
                        Next

                        ' The serial number input panel and the speed group box report visibility
                        ' changes to the same handler.
                        AddHandler SerialNoInputPanel.VisibleChanged, AddressOf Controls_VisibilityChanged

                        AddHandler SpeedGroupBox.VisibleChanged, AddressOf Controls_VisibilityChanged


                    End If
                    '<<<<End of SPECIFIC SETUP ONLY FOR PRIMARY SCREEN>>>>>

                    If My.Settings.UseBlower = True Then

                        ' In blower mode the welcome label is sized, placed and shown in place of
                        ' the called number, and the primary screen switches to manual calling.
                        .WelcomeLabel.Visible = False

                        If .isPrimaryScreen = True Then

                            ' On the primary screen the automatic calling button is hidden, the
                            ' flash board is shown whatever ShowFlashBoard says, the claim button
                            ' moves to its flash board position and takes focus, and
                            ' ManualCallingFlag is set.
                            AutomaticCallingButton.Visible = False

                            .FlashBoardPanel.Visible = True

                            ClaimBingoButton.Location = ClaimBingoButton_WithFlashboardLocation
                            ClaimBingoButton.Focus()

                            ManualCallingFlag = True

                            ' With a flash board the welcome area uses the small called-number
                            ' size. Only a secondary screen without a flash board gets the large
                            ' size.
                            .CurrentCalledNumberLabel_SizeWelcome = .CurrentCalledNumberLabel_SizeSmall
                            .WelcomeLabel_Size = .CurrentCalledNumberLabel_SizeSmall

                        Else

                            .FlashBoardPanel.Visible = .ShowFlashBoard

                            If .ShowFlashBoard = True Then
                                .CurrentCalledNumberLabel_SizeWelcome = .CurrentCalledNumberLabel_SizeSmall
                                .WelcomeLabel_Size = .CurrentCalledNumberLabel_SizeSmall
                            Else
                                .CurrentCalledNumberLabel_SizeWelcome = .CurrentCalledNumberLabel_SizeLarge
                                .WelcomeLabel_Size = .CurrentCalledNumberLabel_SizeLarge
                            End If
                        End If

                        ' And binds tighter than Or, so this condition reads as "the default
                        ' layout is in use for the current bingo kind". In that case the welcome
                        ' font is computed to fit; otherwise the stored welcome size, location and
                        ' font are used.
                        If My.Settings.PlayingRegularBingo = True And My.Settings.UseRegularDefaultLayout = True Or My.Settings.PlayingRegularBingo = False And My.Settings.UseQuickDefaultLayout = True Then

                            ' CalculateFontSize is given the welcome width and height, the
                            ' new-game message, the welcome label's font family and the italic
                            ' style. Its result becomes WelcomeMessage_FontSize, which the
                            ' no-flash-board case below reuses.
                            .WelcomeMessage_FontSize = CalculateFontSize(.CurrentCalledNumberLabel_SizeWelcome.Width, .CurrentCalledNumberLabel_SizeWelcome.Height, My.Settings.strANewGameStarting, .WelcomeLabel.Font.FontFamily, FontStyle.Italic, False)
                            .CurrentCalledNumberLabel_WelcomeLocation = .CurrentCalledNumberLabel_WithFlashboardLocation

                            ' The size is in points, and a new italic Arial Font object is created
                            ' at each new game.
                            .CurrentCalledNumberLabel_WelcomeFont = New Font("Arial", .WelcomeMessage_FontSize, FontStyle.Italic, GraphicsUnit.Point)

                            .WelcomeLabel.Size = .CurrentCalledNumberLabel_SizeWelcome
                            .WelcomeLabel.Location = .CurrentCalledNumberLabel_WelcomeLocation
                            .WelcomeLabel.Font = .CurrentCalledNumberLabel_WelcomeFont
                        Else
                            ' With a custom layout the welcome label keeps its stored size, flash
                            ' board location and font.
                            .CurrentCalledNumberLabel_WelcomeLocation = .CurrentCalledNumberLabel_WithFlashboardLocation
                            .WelcomeLabel.Size = .WelcomeLabel_Size
                            .WelcomeLabel.Location = .WelcomeLabel_WithFlashboardLocation
                            .WelcomeLabel.Font = .WelcomeLabel_Font

                        End If

                        'Set game name location...
                        .CurrentGameLabel.Location = New Point(.CurrentGameLabel_WithFlashboardLocationTopCentre.X - .CurrentGameLabel_Size.Width / 2, .CurrentGameLabel_WithFlashboardLocationTopCentre.Y)


                        ' The game label above is centred on its stored top-centre point by
                        ' subtracting half its width: a centre X of 500 and a width of 200 give X
                        ' = 400. The remaining labels take their stored flash board positions
                        ' directly.
                        .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_WithFlashboardLocation
                        .PreviousNumberLabel.Location = .PreviousNumberLabel_WithFlashboardLocation

                        .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_WithFlashboardLocation
                        .TotalNumbersLabel.Location = .TotalNumbersLabel_WithFlashboardLocation

                        'Set Ticket Colour Label location...
                        .TicketColourLabel.Location = New Point(.TicketColourLabel_WithFlashboardLocationTopCentre.X - .TicketColourLabel_Size.Width / 2, .TicketColourLabel_WithFlashboardLocationTopCentre.Y)
                        ' The ticket colour label is centred in the same way as the game label,
                        ' while its text label uses a stored position.
                        .TicketColourTextLabel.Location = .TicketColourTextLabel_WithFlashboardLocation

                        .GameNumberTextLabel.Location = .GameNumberTextLabel_WithFlashboardLocation
                        .GameNumberLabel.Location = .GameNumberLabel_WithFlashboardLocation

                        ' A secondary screen without a flash board overwrites the flash board
                        ' positions just set with the no-flash-board ones. The primary screen does
                        ' not take this path, because isPrimaryScreen is False here.
                        If .isPrimaryScreen = False And .ShowFlashBoard = False Then
                            If My.Settings.PlayingRegularBingo = True And My.Settings.UseRegularDefaultLayout = True Or My.Settings.PlayingRegularBingo = False And My.Settings.UseQuickDefaultLayout = True Then

                                ' The font size calculated above for the flash board case is
                                ' reused here for the no-flash-board welcome font.
                                .CurrentCalledNumberLabel_WelcomeLocation = .CurrentCalledNumberLabel_NoFlashboardLocation
                                .CurrentCalledNumberLabel_WelcomeFont = New Font("Arial", .WelcomeMessage_FontSize, FontStyle.Italic, GraphicsUnit.Point)
                                .WelcomeLabel.Size = .CurrentCalledNumberLabel_SizeWelcome
                                .WelcomeLabel.Location = .CurrentCalledNumberLabel_WelcomeLocation
                                .WelcomeLabel.Font = .CurrentCalledNumberLabel_WelcomeFont
                            Else
                                .CurrentCalledNumberLabel_WelcomeLocation = .CurrentCalledNumberLabel_NoFlashboardLocation
                                .WelcomeLabel.Size = .WelcomeLabel_Size
                                .WelcomeLabel.Location = .WelcomeLabel_NoFlashboardLocation
                                .WelcomeLabel.Font = .WelcomeLabel_Font

                            End If

                            'Set game name location...
                            .CurrentGameLabel.Location = New Point(.CurrentGameLabel_NoFlashboardLocationTopCentre.X - .CurrentGameLabel_Size.Width / 2, .CurrentGameLabel_NoFlashboardLocationTopCentre.Y)


                            .PreviousNumberTextLabel.Location = .PreviousNumberTextLabel_NoFlashboardLocation
                            .PreviousNumberLabel.Location = .PreviousNumberLabel_NoFlashboardLocation

                            .TotalNumbersTextLabel.Location = .TotalNumbersTextLabel_NoFlashboardLocation
                            .TotalNumbersLabel.Location = .TotalNumbersLabel_NoFlashboardLocation

                            'Set Ticket Colour Label location...
                            .TicketColourLabel.Location = New Point(.TicketColourLabel_NoFlashboardLocationTopCentre.X - .TicketColourLabel_Size.Width / 2, .TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            .TicketColourTextLabel.Location = .TicketColourTextLabel_NoFlashboardLocation

                            .GameNumberTextLabel.Location = .GameNumberTextLabel_NoFlashboardLocation
                            .GameNumberLabel.Location = .GameNumberLabel_NoFlashboardLocation
                        End If

                        ' The welcome text is set and the label shown only after its size,
                        ' position and font are in place.
                        .WelcomeLabel.Text = My.Settings.strANewGameStarting

                        .WelcomeLabel.Visible = True

                    Else

                        'If using manual calling select automatic calling button here as well

                        AutomaticCallingButton.Visible = True
                        ' Without the blower, this form's automatic calling button is shown and
                        ' selected, and the welcome label is not touched.
                        AutomaticCallingButton.[Select]()

                    End If


                    ' ResumeLayout(False) ends the suspension without laying out, and
                    ' PerformLayout then lays the screen out once with all changes in place.
                    .ResumeLayout(False)
                    .PerformLayout()

                    '<<<<<<<<END OF CODE THAT SETSUP SCREEN ACCORDING TO USER OPTIONS>>>>>>>


                End With

            Next

            ' After all screens are set up, the game label info timer runs only when prize money
            ' is enabled.
            If My.Settings.PrizeMoney_Enabled = True Then

                GameLabelInfoChangeTimer.Enabled = True

            Else

                GameLabelInfoChangeTimer.Enabled = False

            End If

            If CacheGameReset = True Then

                ' With a cached reset, the cached setup is run and a claim is replayed through
                ' ClaimBingoButton_Click, with this form as sender and empty event data, after all
                ' screens are ready.
                CacheSetupScreen()
                ClaimBingoButton_Click(Me, System.EventArgs.Empty)
            End If

        Catch ex As Exception

            ' Any exception from any step is shown with the method name as caption; this includes
            ' parsing, file access, a short flash board and a prize value that is not a number.
            ' Nothing after the failing step runs.
            MessageBox.Show(ex.Message, "StartNewGame", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
