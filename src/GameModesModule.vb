' Maps the selected game type name to its sequence of called patterns and decides, for each stage,
' which pattern tag is current, which comes next, and whether a Good Call button is shown or
' enabled. SetGameTypeAndFirstPatternToPlay matches a display name against the module's name
' fields, stores a GameTypes value in My.MySettings.Default.GameType and sets the shared
' FirstPatternToPlay. The other methods read that setting together with PlayingRegularBingo, the
' shared TotalNumbersCalled count and the shared CacheGamePart stage number, and return pattern
' tags taken from the user settings strings. SetNewCurrentGameLabel_Tag gives a game's first tag,
' SetNextCurrentGameLabel_Tag advances it after a win, and SetCacheCurrentGameLabelTag rebuilds it
' from CacheGamePart, so GameType must be set before any of them is called.
Imports System
Imports System.Windows.Forms
''' <summary>
''' Members of a Module are shared and initialised once, in declaration order, so each array below
''' can only use string fields declared above it. If a string field were moved below an array that
''' lists it, that array slot would hold Nothing.
''' </summary>
Module GameModesModule
    ''' <summary>
    ''' Pattern codes passed as a Byte into the WinningPattern parameter of
    ''' SetNextCurrentGameLabel_Tag. Only TopLine is numbered explicitly and the rest count up from
    ''' it, so MiddleLine = 2, BottomLine = 3 and FourCorners = 8. Inserting or reordering a member
    ''' changes the number of every member after it.
    ''' </summary>
    Public Enum WinningPatterns As Byte
        None = 0
        TopLine = 1
        MiddleLine
        BottomLine
        TopTwoLines
        TopAndBottomLines
        BottomTwoLines
        FullHouse
        FourCorners
        Pyramid
        UpsideDownPyramid
        ''' <summary>
        ''' Numbered 11 here, while GameTypes.AnyTenNumbers is 20. The two enums share several
        ''' member names, such as RedWhiteLines and YellowLineOnly, but not their numbers, so a
        ''' value from one must not be compared with the other.
        ''' </summary>
        AnyTenNumbers
        RaceTrack
        Pyramid135
        UpsideDownPyramid531
        Sandwich313
        LastPersonStanding
        FirstLine
        SecondLine
        ThirdLine
        FourthLine
        RedLine
        YellowLine
        BlueLine
        WhiteLine
        DiagonalTopLeftBottomRight
        DiagonalTopRightBottomLeft
        OuterCorners
        InnerCorners
        RedWhiteLines
        YellowBlueLines
        TopBottomLines
        MiddleTwoLines
        RedLineOnly
        RedLineFreeSquare
        FullHouseFreeSquare
        YellowLineOnly
        BlueLineOnly
        ''' <summary>
        ''' The last member is numbered 38, well inside the Byte range of 0 to 255.
        ''' </summary>
        WhiteLineOnly
    End Enum

    ''' <summary>
    ''' Game type codes stored in My.MySettings.Default.GameType. Every member has an explicit
    ''' number, and together they use each value from 1 to 33 exactly once. The numbers follow no
    ''' category order: Backwards is 8, between the first regular and quick groups. Because the
    ''' setting is compared against these numbers, renumbering a member changes which game any value
    ''' already held in the setting selects.
    ''' </summary>
    Public Enum GameTypes As Byte
        'Regular Bingo Games:
        OneLineTwoLinesFullHouse = 1
        OneLineFullHouse = 2
        TwoLinesFullHouse = 3
        OneLineTwoLines = 4
        OneLineOnly = 5
        TwoLinesOnly = 6
        FullHouseOnly = 7
        ''' <summary>
        ''' Regular games from here on take numbers from 17 upward, interleaved with quick games 21
        ''' to 23 and 32 to 33. A numeric range test such as GameType &lt;= 7 covers only the first
        ''' seven regular games.
        ''' </summary>
        FourCornersFullHouse = 17
        PyramidFullHouse = 18
        UpsideDownPyramidFullHouse = 19
        ''' <summary>
        ''' This member has no FullHouse suffix, yet SetGameTypeAndFirstPatternToPlay assigns it for
        ''' the "Any 10 Numbers &amp; Full House" name. CountPatternsInSelectedGame counts that game
        ''' as two patterns.
        ''' </summary>
        AnyTenNumbers = 20
        ''' <summary>
        ''' Besides OneLineTwoLinesFullHouse, this is the only type counted as three patterns. For
        ''' ticket types other than ThreeInARowNumbersGoOnceOnCard, SetNextCurrentGameLabel_Tag
        ''' moves from the combined line-or-corners tag to whichever of line or corners was not won,
        ''' then to Full House.
        ''' </summary>
        AnyLineAndOrFourCornersFullHouse = 24
        BottomLineFullHouse = 25
        MiddleLineFullHouse = 26
        RaceTrackFullHouse = 27
        TopLineFullHouse = 28
        Pyramid135FullHouse = 29
        UpsideDownPyramid531FullHouse = 30
        Sandwich313FullHouse = 31
        'Backwards Bingo Games:
        Backwards = 8
        'Quick Bingo Games:
        LineCornersCentre = 9
        RedWhiteLines = 10
        YellowBlueLines = 11
        TopBottomLines = 12
        MiddleTwoLines = 13
        RedLineOnly = 14
        RedLineFullHouseFreeSquare = 15
        FullHouseFreeSquareOnly = 16
        YellowLineOnly = 21
        BlueLineOnly = 22
        WhiteLineOnly = 23
        ''' <summary>
        ''' No method in this module has a branch for 32 or 33. For these types
        ''' SetNewCurrentGameLabel_Tag, SetNextCurrentGameLabel_Tag and SetCacheCurrentGameLabelTag
        ''' return an empty string, and the game type checks in ShowGoodCallButton fall through to
        ''' False.
        ''' </summary>
        Multi_Jackpot_Quick_Zap = 32
        Multi_No_Specific_Jackpot_Symbol_Quick_Zap = 33
    End Enum

    'Regular Game Type Name Strings:
    Public str1RegularGame_Line2LinesFullHouse As String = "1 Line, 2 Lines & Full House"
    ''' <summary>
    ''' Display names for game types. SetGameTypeAndFirstPatternToPlay and
    ''' CountPatternsInSelectedGame match a name by exact string equality, so editing the text here
    ''' changes what both accept. The arrays below copy these fields once at initialisation, so
    ''' reassigning a field at run time changes matching in the methods but not the entries already
    ''' in the arrays.
    ''' </summary>
    Public strRegularGame_1LineFullHouse As String = "1 Line & Full House"
    Public strRegularGame_2LinesFullHouse As String = "2 Lines & Full House"
    Public strRegularGame_1Line2Lines As String = "1 Line & 2 Lines"
    Public strRegularGame_1LineOnly As String = "1 Line Only"
    Public strRegularGame_2LinesOnly As String = "2 Lines Only"
    Public strRegularGame_FullHouseOnly As String = "Full House Only"

    ''' <summary>
    ''' Names for the regular games that pair one named pattern with a Full House.
    ''' CountPatternsInSelectedGame counts each of them as 2.
    ''' </summary>
    Public strRegularGame_FourCornersFullHouse As String = "4 Corners & Full House"
    Public strRegularGame_PyramidFullHouse As String = "Pyramid & Full House"
    Public strRegularGame_UpsideDownPyramidFullHouse As String = "Upside Down Pyramid & Full House"
    Public strRegularGame_AnyTenNumbersFullHouse As String = "Any 10 Numbers & Full House"
    Public strRegularGame_TopLineFullHouse As String = "Top Line & Full House"
    Public strRegularGame_MiddleLineFullHouse As String = "Middle Line & Full House"
    Public strRegularGame_BottomLineFullHouse As String = "Bottom Line & Full House"
    Public strRegularGame_RaceTrackFullHouse As String = "Race Track & Full House"
    ''' <summary>
    ''' Apart from the 1 Line, 2 Lines &amp; Full House name, this is the only name for which
    ''' CountPatternsInSelectedGame returns 3.
    ''' </summary>
    Public strRegularGame_AnyLineAndOr4CornersFullHouse As String = "Any Line and/or 4 Corners & Full House"
    Public strRegularGame_Pyramid135FullHouse As String = "Pyramid (1,3,5) & Full House"
    Public strRegularGame_UpsideDownPyramid531FullHouse As String = "Upside Down Pyramid (5,3,1) & Full House"
    Public strRegularGame_Sandwich313FullHouse As String = "Sandwich (3,1,3) & Full House"


    ''' <summary>
    ''' The sole Backwards name. It maps to GameTypes.Backwards and the Last Person Standing
    ''' pattern, and counts as one pattern.
    ''' </summary>
    Public strBackwardsGame_LastPersonStanding As String = "Last Person Standing"


    'Quick Game Type Name Strings:
    Public strQuickGame_LineCornersCentreFullHouse As String = "Any Line Across, Down or Diagonal, 4 Corners or 4 Centre Squares & Full House"
    ''' <summary>
    ''' Of the quick names, only the Line/Corners/Centre name and the Red Line &amp; Full House free
    ''' square name have a second stage. Every other quick name counts as a single pattern.
    ''' </summary>
    Public strQuickGame_RedWhite As String = "Red & White Lines"
    Public strQuickGame_YellowBlue As String = "Yellow & Blue Lines"
    Public strQuickGame_TopBottom As String = "Top & Bottom Lines"
    Public strQuickGame_MiddleTwo As String = "Middle Two Lines"
    Public strQuickGame_RedLineOnly As String = "Red Line Only"
    ''' <summary>
    ''' Selects GameTypes.RedLineFullHouseFreeSquare, whose stages run from the
    ''' strRedLineFullHouseFreeSquare tag to the strFullHouseFreeSquare tag in
    ''' SetNextCurrentGameLabel_Tag.
    ''' </summary>
    Public strQuickGame_RedLineFreeSquareFullHouse As String = "Red Line & Full House (Free Square Top Left)"
    Public strQuickGame_FullHouseOnlyFreeSquare As String = "Full House Only (Free Square Top Left)"
    Public strQuickGame_YellowLineOnly As String = "Yellow Line Only"
    Public strQuickGame_BlueLineOnly As String = "Blue Line Only"
    Public strQuickGame_WhiteLineOnly As String = "White Line Only"

    Public strRegular As String = "Regular" 'Appears only in the frmStart & declared again in the GameModesModule.BingoTypesArray strings
    Public strQuick As String = "Quick" 'Gets used to check if Fifteen of a kind called in pnlFifteenOnCard method in frmMain.
    Public strBackwards As String = "Backward" 'Appears in the frmStart & declared again in the GameModesModule.BingoTypesArray strings
    ''' <summary>
    ''' Module copy of the Full House text, separate from My.MySettings.Default.strFullHouse.
    ''' ShowGoodCallButton_BelreVio compares the current tag with both, so the two texts must agree
    ''' for its Full House Snowball rule to return True.
    ''' </summary>
    Public strFullHouse As String = "Full House"
    '------------------------------------------------------------------------------------------------


    'Used by:
    'frmStart cboBingoType
    'cboGameType
    'cboNumberOfGames
    'frmMain lstCalledNumbers
    'pnlFifteenOnCard in Events.vb
    Public BingoTypesArray As String() = {strRegular, strQuick, strBackwards}

    'Used by: 
    'frmStart cboGameType items.
    Public arrRegularGameType_Strings As String() = {str1RegularGame_Line2LinesFullHouse, strRegularGame_1LineFullHouse, strRegularGame_2LinesFullHouse, strRegularGame_1Line2Lines,
        strRegularGame_1LineOnly, strRegularGame_2LinesOnly, strRegularGame_FullHouseOnly, strRegularGame_FourCornersFullHouse, strRegularGame_PyramidFullHouse,
        strRegularGame_UpsideDownPyramidFullHouse, strRegularGame_AnyTenNumbersFullHouse, strRegularGame_TopLineFullHouse, strRegularGame_MiddleLineFullHouse,
        strRegularGame_BottomLineFullHouse, strRegularGame_RaceTrackFullHouse, strRegularGame_AnyLineAndOr4CornersFullHouse, strRegularGame_Pyramid135FullHouse, strRegularGame_UpsideDownPyramid531FullHouse, strRegularGame_Sandwich313FullHouse}
    ''' <summary>
    ''' Single-item list for the Backwards type. Like the arrays above, it copies the string
    ''' references held by the name fields when the module initialises, so it depends on those
    ''' fields being declared before it.
    ''' </summary>
    Public arrBackwardsGameType_Strings As String() = {strBackwardsGame_LastPersonStanding}

    'Used by: frmStart cboGameType items.
    Public arrQuickGameType_Strings As String() = {strQuickGame_LineCornersCentreFullHouse, strQuickGame_RedWhite, strQuickGame_YellowBlue, strQuickGame_TopBottom,
        strQuickGame_MiddleTwo, strQuickGame_RedLineOnly, strQuickGame_RedLineFreeSquareFullHouse, strQuickGame_FullHouseOnlyFreeSquare, strQuickGame_YellowLineOnly, strQuickGame_BlueLineOnly, strQuickGame_WhiteLineOnly}

    'Used by: frmtxtboxScreenDisplay_LblHeading GameType string.
    Public RegularGameType_MySettings_StringArray As String() = {My.MySettings.Default.strAnyLineAcross, My.MySettings.Default.strAny2LinesAcross, My.MySettings.Default.strFullHouse,
        My.MySettings.Default.strFourCorners, My.MySettings.Default.strPyramid, My.MySettings.Default.strUpsideDownPyramid, My.MySettings.Default.strAnyTenNumbers,
        My.MySettings.Default.strTopLine, My.MySettings.Default.strMiddleLine, My.MySettings.Default.strBottomLine, My.MySettings.Default.strRaceTrack, My.MySettings.Default.strAnyLineAndOrFourCorners, My.MySettings.Default.strLastPersonStanding,
        My.MySettings.Default.strPyramid135, My.MySettings.Default.strUpsideDownPyramid531, My.MySettings.Default.strSandwich313}

    ''' <summary>
    ''' These arrays read their pattern strings from My.MySettings.Default once, when the module
    ''' first initialises. A setting changed later does not alter an element already stored here.
    ''' This array's order differs from the regular array above, and it lists strFullHouse between
    ''' the free-square entries, so an element's position is fixed by this list and not by the
    ''' GameTypes numbers.
    ''' </summary>
    Public QuickGameType_MySettings_StringArray As String() = {My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares, My.MySettings.Default.strRedWhiteLines, My.MySettings.Default.strYellowBlueLines,
        My.MySettings.Default.strTopBottomLines, My.MySettings.Default.strMiddleLines, My.MySettings.Default.strRedLineOnly, My.MySettings.Default.strRedLineFullHouseFreeSquare, My.MySettings.Default.strFullHouseFreeSquare,
        My.MySettings.Default.strFullHouse, My.MySettings.Default.strYellowLineOnly, My.MySettings.Default.strBlueLineOnly, My.MySettings.Default.strWhiteLineOnly}

    'Used by: GenerateAndPrintQRCode method.
    Public TextStringsForQRCode As String() = {My.MySettings.Default.strGameNumber,
        My.MySettings.Default.strAnyLineAcross, My.MySettings.Default.strAny2LinesAcross, My.MySettings.Default.strFullHouse, My.MySettings.Default.strFourCorners,
        My.MySettings.Default.strPyramid, My.MySettings.Default.strUpsideDownPyramid, My.MySettings.Default.strAnyTenNumbers,
        My.MySettings.Default.strPyramid135, My.MySettings.Default.strUpsideDownPyramid531, My.MySettings.Default.strTopLine, My.MySettings.Default.strMiddleLine, My.MySettings.Default.strBottomLine, My.MySettings.Default.strRaceTrack, My.MySettings.Default.strAnyLineAndOrFourCorners}

    'Used by: GenerateAndPrintQRCode method.
    Public arrSettings_Strings_RegularBingo As String() = {"strAny2LinesAcross", "strAnyLineAcross", "strAnyLineAndOrFourCorners", "strAnyTenNumbers", "strBottomLine", "strFourCorners", "strFullHouse", "strMiddleLine", "strPyramid",
        "strPyramid135", "strRaceTrack", "strSandwich313", "strTopLine", "strUpsideDownPyramid", "strUpsideDownPyramid531"}

    'Used by: GenerateAndPrintQRCode method.
    Public arrSettings_Strings_QuickBingo As String() = {"strAnyLineFourCornersOrFourInnerSquares", "strBlueLineOnly", "strFullHouseFreeSquare", "strMiddleLines", "strRedLineFullHouseFreeSquare",
        "strRedLineOnly", "strRedWhiteLines", "strTopBottomLines", "strWhiteLineOnly", "strYellowBlueLines", "strYellowLineOnly"}

    'Used by: GenerateAndPrintQRCode method.
    Public arrSettings_Strings_BackwardsBingo As String() = {"strLastPersonStanding"}

    ''' <summary>
    ''' Translates a game type display name into a GameTypes value and the tag of its first pattern.
    ''' Both results go to shared state, My.MySettings.Default.GameType and FirstPatternToPlay,
    ''' instead of being returned. The chain compares the name with each field in turn and stops at
    ''' the first match. A name that matches none leaves both values as they were, so the previous
    ''' game type survives an unknown name. Example: "2 Lines Only" sets GameType to 6 and
    ''' FirstPatternToPlay to the Any 2 Lines Across settings text.
    ''' </summary>
    Public Sub SetGameTypeAndFirstPatternToPlay(GameType As String)
        Try
            If GameType = str1RegularGame_Line2LinesFullHouse Then
                My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse
                ' FirstPatternToPlay receives the settings text itself, the same kind of value the
                ' tag methods below return, so it can be compared directly with their results.
                FirstPatternToPlay = My.MySettings.Default.strAnyLineAcross
            ElseIf GameType = strRegularGame_1LineFullHouse Then
                My.MySettings.Default.GameType = GameTypes.OneLineFullHouse
                FirstPatternToPlay = My.MySettings.Default.strAnyLineAcross
            ElseIf GameType = strRegularGame_2LinesFullHouse Then
                My.MySettings.Default.GameType = GameTypes.TwoLinesFullHouse
                FirstPatternToPlay = My.MySettings.Default.strAny2LinesAcross
            ElseIf GameType = strRegularGame_1Line2Lines Then
                My.MySettings.Default.GameType = GameTypes.OneLineTwoLines
                FirstPatternToPlay = My.MySettings.Default.strAnyLineAcross
            ElseIf GameType = strRegularGame_1LineOnly Then
                My.MySettings.Default.GameType = GameTypes.OneLineOnly
                FirstPatternToPlay = My.MySettings.Default.strAnyLineAcross
            ElseIf GameType = strRegularGame_2LinesOnly Then
                My.MySettings.Default.GameType = GameTypes.TwoLinesOnly
                FirstPatternToPlay = My.MySettings.Default.strAny2LinesAcross
            ElseIf GameType = strRegularGame_FullHouseOnly Then
                My.MySettings.Default.GameType = GameTypes.FullHouseOnly
                FirstPatternToPlay = My.MySettings.Default.strFullHouse
            ElseIf GameType = strBackwardsGame_LastPersonStanding Then
                ' Backwards is chosen here by name alone and PlayingRegularBingo is not touched,
                ' although several methods below branch on that flag before they look at GameType.
                My.MySettings.Default.GameType = GameTypes.Backwards
                FirstPatternToPlay = My.MySettings.Default.strLastPersonStanding
            ElseIf GameType = strQuickGame_LineCornersCentreFullHouse Then
                My.MySettings.Default.GameType = GameTypes.LineCornersCentre
                FirstPatternToPlay = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares
            ElseIf GameType = strQuickGame_RedWhite Then
                My.MySettings.Default.GameType = GameTypes.RedWhiteLines
                FirstPatternToPlay = My.MySettings.Default.strRedWhiteLines
            ElseIf GameType = strQuickGame_YellowBlue Then
                My.MySettings.Default.GameType = GameTypes.YellowBlueLines
                FirstPatternToPlay = My.MySettings.Default.strYellowBlueLines
            ElseIf GameType = strQuickGame_TopBottom Then
                My.MySettings.Default.GameType = GameTypes.TopBottomLines
                FirstPatternToPlay = My.MySettings.Default.strTopBottomLines
            ElseIf GameType = strQuickGame_MiddleTwo Then
                My.MySettings.Default.GameType = GameTypes.MiddleTwoLines
                FirstPatternToPlay = My.MySettings.Default.strMiddleLines
            ElseIf GameType = strQuickGame_RedLineOnly Then
                My.MySettings.Default.GameType = GameTypes.RedLineOnly
                FirstPatternToPlay = My.MySettings.Default.strRedLineOnly
            ElseIf GameType = strQuickGame_RedLineFreeSquareFullHouse Then
                My.MySettings.Default.GameType = GameTypes.RedLineFullHouseFreeSquare
                FirstPatternToPlay = My.MySettings.Default.strRedLineOnly
            ElseIf GameType = strQuickGame_FullHouseOnlyFreeSquare Then
                My.MySettings.Default.GameType = GameTypes.FullHouseFreeSquareOnly
                FirstPatternToPlay = My.MySettings.Default.strFullHouseFreeSquare

            ElseIf GameType = strRegularGame_FourCornersFullHouse Then
                My.MySettings.Default.GameType = GameTypes.FourCornersFullHouse
                FirstPatternToPlay = My.MySettings.Default.strFourCorners
            ElseIf GameType = strRegularGame_PyramidFullHouse Then
                My.MySettings.Default.GameType = GameTypes.PyramidFullHouse
                FirstPatternToPlay = My.MySettings.Default.strPyramid
            ElseIf GameType = strRegularGame_UpsideDownPyramidFullHouse Then
                My.MySettings.Default.GameType = GameTypes.UpsideDownPyramidFullHouse
                FirstPatternToPlay = My.MySettings.Default.strUpsideDownPyramid
            ElseIf GameType = strRegularGame_AnyTenNumbersFullHouse Then
                ' The Any 10 Numbers name maps to GameTypes.AnyTenNumbers (20), not to
                ' WinningPatterns.AnyTenNumbers (11).
                My.MySettings.Default.GameType = GameTypes.AnyTenNumbers
                FirstPatternToPlay = My.MySettings.Default.strAnyTenNumbers

            ElseIf GameType = strQuickGame_YellowLineOnly Then
                My.MySettings.Default.GameType = GameTypes.YellowLineOnly
                FirstPatternToPlay = My.MySettings.Default.strYellowLineOnly
            ElseIf GameType = strQuickGame_BlueLineOnly Then
                My.MySettings.Default.GameType = GameTypes.BlueLineOnly
                FirstPatternToPlay = My.MySettings.Default.strBlueLineOnly
            ElseIf GameType = strQuickGame_WhiteLineOnly Then
                My.MySettings.Default.GameType = GameTypes.WhiteLineOnly
                FirstPatternToPlay = My.MySettings.Default.strWhiteLineOnly

            ElseIf GameType = strRegularGame_AnyLineAndOr4CornersFullHouse Then
                My.MySettings.Default.GameType = GameTypes.AnyLineAndOrFourCornersFullHouse
                FirstPatternToPlay = My.MySettings.Default.strAnyLineAndOrFourCorners

            ElseIf GameType = strRegularGame_BottomLineFullHouse Then
                My.MySettings.Default.GameType = GameTypes.BottomLineFullHouse
                FirstPatternToPlay = My.MySettings.Default.strBottomLine
            ElseIf GameType = strRegularGame_MiddleLineFullHouse Then
                My.MySettings.Default.GameType = GameTypes.MiddleLineFullHouse
                FirstPatternToPlay = My.MySettings.Default.strMiddleLine
            ElseIf GameType = strRegularGame_RaceTrackFullHouse Then
                My.MySettings.Default.GameType = GameTypes.RaceTrackFullHouse
                FirstPatternToPlay = My.MySettings.Default.strRaceTrack
            ElseIf GameType = strRegularGame_TopLineFullHouse Then
                My.MySettings.Default.GameType = GameTypes.TopLineFullHouse
                FirstPatternToPlay = My.MySettings.Default.strTopLine
            ElseIf GameType = strRegularGame_Pyramid135FullHouse Then
                My.MySettings.Default.GameType = GameTypes.Pyramid135FullHouse
                FirstPatternToPlay = My.MySettings.Default.strPyramid135
            ElseIf GameType = strRegularGame_UpsideDownPyramid531FullHouse Then
                My.MySettings.Default.GameType = GameTypes.UpsideDownPyramid531FullHouse
                FirstPatternToPlay = My.MySettings.Default.strUpsideDownPyramid531
            ElseIf GameType = strRegularGame_Sandwich313FullHouse Then
                My.MySettings.Default.GameType = GameTypes.Sandwich313FullHouse
                FirstPatternToPlay = My.MySettings.Default.strSandwich313
            End If
        Catch ex As Exception
            ' Any exception is shown in a message box titled with the method name and then
            ' swallowed, so the caller gets no signal. If GameType was assigned before the
            ' failure, it keeps that new value while FirstPatternToPlay keeps its old one.
            MessageBox.Show(ex.Message, "SetGameTypeAndFirstPatternToPlay", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many patterns are played in one game of the named type: 3, 2, 1, or 0 for a name
    ''' that matches no field. VB allows Case values to be ordinary fields, compared at run time
    ''' from top to bottom, so if two name fields held the same text the earlier Case would decide.
    ''' Example: "Top Line &amp; Full House" falls in the second Case and yields 2, one for the top
    ''' line and one for the full house.
    ''' </summary>
    Public Function CountPatternsInSelectedGame(GameType As String) As Integer
        Try
            Select Case GameType 'Get number of patterns called per game:
                Case str1RegularGame_Line2LinesFullHouse, strRegularGame_AnyLineAndOr4CornersFullHouse
                    ' Any Line and/or 4 Corners also counts 3. SetNextCurrentGameLabel_Tag plays
                    ' it as the combined line-or-corners stage, then the remaining line or corners
                    ' stage, then Full House.
                    Return 3 'Line 1,Line 2 & Full House
                ' Two-stage names are mostly one pattern followed by a Full House stage. 1 Line &
                ' 2 Lines is also here, because its second stage is two lines rather than Full
                ' House.
                Case strRegularGame_1LineFullHouse, strRegularGame_2LinesFullHouse, strRegularGame_1Line2Lines, strRegularGame_FourCornersFullHouse, strRegularGame_PyramidFullHouse,
                     strRegularGame_UpsideDownPyramidFullHouse, strRegularGame_AnyTenNumbersFullHouse, strQuickGame_LineCornersCentreFullHouse, strQuickGame_RedLineFreeSquareFullHouse, strRegularGame_RaceTrackFullHouse, strRegularGame_BottomLineFullHouse, strRegularGame_MiddleLineFullHouse, strRegularGame_TopLineFullHouse, strRegularGame_Pyramid135FullHouse, strRegularGame_UpsideDownPyramid531FullHouse, strRegularGame_Sandwich313FullHouse
                    Return 2 'One Line & Full House. 2Lines & Full House 
                ' One-stage names include the plain Full House Only, the free-square Full House
                ' Only, Last Person Standing and the single colour and line games.
                Case strRegularGame_1LineOnly, strRegularGame_2LinesOnly, strRegularGame_FullHouseOnly, strQuickGame_RedWhite _
                , strQuickGame_YellowBlue, strQuickGame_TopBottom, strQuickGame_MiddleTwo, strQuickGame_RedLineOnly, strQuickGame_FullHouseOnlyFreeSquare, strBackwardsGame_LastPersonStanding, strQuickGame_BlueLineOnly, strQuickGame_WhiteLineOnly, strQuickGame_YellowLineOnly
                    Return 1 'Just 1 Line, or the Full House, in the game.
                Case Else
                    ' An unrecognised name gives 0. Names for the two Multi quick zap types are
                    ' also unrecognised, because no name field exists for them here.
                    Return 0
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CountPatternsInSelectedGame", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Errors are shown to the user and counted as 0 patterns, the same result as an
            ' unknown name.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decides whether the Good Call button should be shown for the pattern named by
    ''' CurrentGameLabelTag. A first combined test returns False while too few numbers have been
    ''' called for that pattern. After that, True means the current pattern has a further stage in
    ''' the selected game type, and False means it is the last one. Example: the Any Line Across tag
    ''' with TotalNumbersCalled = 4 gives False; with 7 called in a OneLineFullHouse regular game it
    ''' gives True.
    ''' </summary>
    Public Function ShowGoodCallButton(CurrentGameLabelTag As String) As Boolean
        Try
            ' VB's And binds tighter than Or, so each tag is paired with its own count, as (tag A
            ' And count < 5) Or (tag B And count < 10) and so on. Last Person Standing has no
            ' count term, so that tag always yields False here. And and Or do not short-circuit,
            ' so every comparison runs on each call. Full House and the quick colour-pair tags
            ' have no term, so their result comes from the game type branches.
            If CurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross And TotalNumbersCalled < 5 Or CurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross And TotalNumbersCalled < 10 _
            Or CurrentGameLabelTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares And TotalNumbersCalled < 4 Or CurrentGameLabelTag = My.MySettings.Default.strLastPersonStanding _
            Or CurrentGameLabelTag = My.MySettings.Default.strRedLineFullHouseFreeSquare And TotalNumbersCalled < 3 Or CurrentGameLabelTag = My.MySettings.Default.strFourCorners And TotalNumbersCalled < 4 _
            Or CurrentGameLabelTag = My.MySettings.Default.strPyramid And TotalNumbersCalled < 6 Or CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid And TotalNumbersCalled < 6 _
            Or CurrentGameLabelTag = My.MySettings.Default.strAnyTenNumbers And TotalNumbersCalled < 10 Or CurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners And TotalNumbersCalled < 4 _
            Or CurrentGameLabelTag = My.MySettings.Default.strPyramid135 And TotalNumbersCalled < 9 Or CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid531 And TotalNumbersCalled < 9 _
            Or CurrentGameLabelTag = My.MySettings.Default.strSandwich313 And TotalNumbersCalled < 7 _
            Or CurrentGameLabelTag = My.MySettings.Default.strTopLine And TotalNumbersCalled < 5 Or CurrentGameLabelTag = My.MySettings.Default.strMiddleLine And TotalNumbersCalled < 5 Or CurrentGameLabelTag = My.MySettings.Default.strBottomLine And TotalNumbersCalled < 5 _
            Or CurrentGameLabelTag = My.MySettings.Default.strRaceTrack And TotalNumbersCalled < 12 _
            Or CurrentGameLabelTag = My.MySettings.Default.strYellowLineOnly And TotalNumbersCalled < 4 Or CurrentGameLabelTag = My.MySettings.Default.strBlueLineOnly And TotalNumbersCalled < 4 Or CurrentGameLabelTag = My.MySettings.Default.strWhiteLineOnly And TotalNumbersCalled < 4 Then

                ' Returning here skips the game type checks entirely, so the count limit overrides
                ' the stage rules below.
                Return False

            ElseIf My.MySettings.Default.PlayingRegularBingo Then

                ' Regular games: only a tag that is followed by another stage returns True. A Full
                ' House tag, or a tag that belongs to a different game type, returns False.
                If My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse Then
                    'Check if LineAcross & Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross Or CurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.OneLineTwoLines Or My.MySettings.Default.GameType = GameTypes.OneLineFullHouse Then
                    'Check if just LineAcross only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.TwoLinesFullHouse Then
                    'Check if Any2LinesAcross & Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.OneLineOnly Or My.MySettings.Default.GameType = GameTypes.TwoLinesOnly Or My.MySettings.Default.GameType = GameTypes.FullHouseOnly Then
                    'Only one pattern can be called, so no Good Call button needed.
                    Return False
                ElseIf My.MySettings.Default.GameType = GameTypes.FourCornersFullHouse Then
                    'Check if FourCorners& Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strFourCorners Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.PyramidFullHouse Then
                    'Check if Pyramid& Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strPyramid Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramidFullHouse Then
                    'Check if UpsideDownPyramid& Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.AnyTenNumbers Then
                    'Check if AnyTenNumbers& Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAnyTenNumbers Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.TopLineFullHouse Then
                    'Check if TopLine Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strTopLine Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.MiddleLineFullHouse Then
                    'Check if MiddleLine Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strMiddleLine Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.BottomLineFullHouse Then
                    'Check if BottomLine Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strBottomLine Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.RaceTrackFullHouse Then
                    'Check if RaceTrack Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strRaceTrack Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.AnyLineAndOrFourCornersFullHouse Then
                    'Check if AnyLineAndOrFourCorners/AnyLine/FourCorners & Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners Or CurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross Or CurrentGameLabelTag = My.MySettings.Default.strFourCorners Then
                        ' All three first-stage tags of this game return True. These are the
                        ' combined tag and, after SetNextCurrentGameLabel_Tag has split it, the
                        ' single line or four corners tag, each of which still precedes Full
                        ' House.
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.Pyramid135FullHouse Then
                    'Check if Pyramid135 Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strPyramid135 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramid531FullHouse Then
                    'Check if UpsideDwonPyramid531 Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid531 Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.Sandwich313FullHouse Then
                    'Check if Sandwich313 Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strSandwich313 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                ' Quick games, with PlayingRegularBingo False: only the two quick types that have
                ' a Full House stage can show the button, and only for their first-stage tag. A
                ' type matched by no branch in either half, such as Backwards or 32 and 33, leaves
                ' the function without a Return, and a VB Boolean function then yields its
                ' default, False.
                If My.MySettings.Default.GameType = GameTypes.LineCornersCentre Then
                    'Check if AnyLine/FourCorners/FourInnerSquares is being called.
                    If CurrentGameLabelTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.RedLineFullHouseFreeSquare Then
                    'Check if AnyLine Full House only can be called.
                    If CurrentGameLabelTag = My.MySettings.Default.strRedLineFullHouseFreeSquare Then
                        Return True
                    Else
                        Return False
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.RedWhiteLines Or My.MySettings.Default.GameType = GameTypes.YellowBlueLines Or My.MySettings.Default.GameType = GameTypes.TopBottomLines _
                    Or My.MySettings.Default.GameType = GameTypes.MiddleTwoLines Or My.MySettings.Default.GameType = GameTypes.RedLineOnly Or My.MySettings.Default.GameType = GameTypes.FullHouseFreeSquareOnly _
                    Or My.MySettings.Default.GameType = GameTypes.YellowLineOnly Or My.MySettings.Default.GameType = GameTypes.BlueLineOnly Or My.MySettings.Default.GameType = GameTypes.WhiteLineOnly Then
                    'Only one pattern can be called, so no Good Call button needed.
                    Return False
                End If: End If

        Catch ex As Exception
            ' On an exception the button is shown (True), so a failure does not hide it.
            MessageBox.Show(ex.Message, "ShowGoodCallButton", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' An alternative Good Call decision that selects on the tag first, then checks the game type.
    ''' It applies no minimum count except the Snowball limit on Full House. Case values are
    ''' settings read at run time and tested top to bottom, so if two settings held the same text
    ''' only the first Case would apply. A tag with no Case, or a Case that sets no result, gives
    ''' the Boolean default, False. Example: Pyramid in any regular game gives True even with 0
    ''' numbers called, whereas ShowGoodCallButton returns False until 6 numbers have been called.
    ''' </summary>
    Public Function ShowGoodCallButton_BelreVio(CurrentGameLabelTag As String) As Boolean
        Try
            If My.MySettings.Default.PlayingRegularBingo Then
                Select Case CurrentGameLabelTag

                    ' A line shows the button only in the four game types where something is
                    ' played after it. In OneLineOnly the line ends the game, so the result is
                    ' False.
                    Case My.MySettings.Default.strAnyLineAcross
                        'Check if Line is being called in a game that has a further pattern.
                        If My.MySettings.Default.GameType = GameTypes.OneLineFullHouse Or My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse _
                            Or My.MySettings.Default.GameType = GameTypes.OneLineTwoLines Or My.MySettings.Default.GameType = GameTypes.AnyLineAndOrFourCornersFullHouse Then
                            Return True
                        Else
                            Return False
                        End If

                    ' Two lines precede a further stage only in these two game types. In
                    ' OneLineTwoLines and TwoLinesOnly the two-lines stage ends the game.
                    Case My.MySettings.Default.strAny2LinesAcross
                        'Check if Any2LinesAcross is being called in a game that has a further pattern.
                        If My.MySettings.Default.GameType = GameTypes.TwoLinesFullHouse Or My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse Then
                            Return True
                        Else
                            Return False
                        End If

                    ' Besides matching the settings text in the Case, the tag must also equal the
                    ' module's strFullHouse text. Snowball must be on, and TotalNumbersCalled must
                    ' be at or below RegularSnowballNumber. Example: with RegularSnowballNumber =
                    ' 50, a Full House on call 50 gives True and on call 51 gives False.
                    Case My.MySettings.Default.strFullHouse
                        'Check if Full House is being called, if so, no Good Call button needed, UNLESS Snowball game is active & the call is allowed below the Snowball Number.
                        If CurrentGameLabelTag = strFullHouse And My.MySettings.Default.PlayingRegularBingo And My.MySettings.Default.SnowballGame And TotalNumbersCalled <= My.MySettings.Default.RegularSnowballNumber Then
                            Return True
                        Else
                            Return False
                        End If

                    ' This Case has no Return, so Last Person Standing ends with the Boolean
                    ' default, False.
                    Case My.MySettings.Default.strLastPersonStanding
                        'No Good Call button for this pattern.

                    Case My.MySettings.Default.strFourCorners, My.MySettings.Default.strPyramid, My.MySettings.Default.strUpsideDownPyramid, My.MySettings.Default.strAnyTenNumbers, My.MySettings.Default.strTopLine,
                         My.MySettings.Default.strMiddleLine, My.MySettings.Default.strBottomLine, My.MySettings.Default.strRaceTrack, My.MySettings.Default.strAnyLineAndOrFourCorners, My.MySettings.Default.strPyramid135, My.MySettings.Default.strUpsideDownPyramid531, My.MySettings.Default.strSandwich313
                        'Force displaying a Good Call button for these patterns.
                        Return True

                End Select
            Else
                ' Quick bingo branch. A quick tag without a Case here, for example Red & White
                ' Lines or Red Line Only, ends with the default False.
                Select Case CurrentGameLabelTag
                    Case My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares
                        'Force displaying a Good Call button for this pattern.
                        Return True

                    ' Uses the same Snowball rule as the regular Full House case, but limited by
                    ' QuickSnowballNumber. Example: with QuickSnowballNumber = 30, 30 numbers
                    ' called gives True and 31 gives False.
                    Case My.MySettings.Default.strFullHouse
                        'Check if Full House is being called, if so, no Good Call button needed, UNLESS Snowball game is active & the call is allowed below the Snowball Number.
                        If CurrentGameLabelTag = strFullHouse And Not My.MySettings.Default.PlayingRegularBingo And My.MySettings.Default.SnowballGame And TotalNumbersCalled <= My.MySettings.Default.QuickSnowballNumber Then
                            Return True
                        Else
                            Return False
                        End If

                    Case My.MySettings.Default.strRedLineFullHouseFreeSquare
                        'Force displaying a Good Call button for this pattern.
                        Return True

                    ' The free-square Full House applies the Snowball rule without the module
                    ' strFullHouse comparison, so only SnowballGame and QuickSnowballNumber decide
                    ' it.
                    Case My.MySettings.Default.strFullHouseFreeSquare
                        'Has a bug when using the Snowball where it calls the full house before it calls the Red line.
                        If My.MySettings.Default.SnowballGame And TotalNumbersCalled <= My.MySettings.Default.QuickSnowballNumber Then  'Full House Free Square is the only pattern that can be called in this game.
                            Return True
                        Else
                            Return False
                        End If

                    Case My.MySettings.Default.strYellowLineOnly, My.MySettings.Default.strBlueLineOnly, My.MySettings.Default.strWhiteLineOnly
                        'Only one pattern can be called, so no Good Call button needed.
                        Return False

                End Select
            End If

        Catch ex As Exception
            ' As in ShowGoodCallButton, an exception shows the message and returns True.
            MessageBox.Show(ex.Message, "ShowGoodCallButton_BelreVio", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns the tag of the stage that follows CurrentTag in the selected game. The result is an
    ''' empty string when CurrentTag is the last stage or is not part of that game. For Any Line
    ''' and/or 4 Corners it also writes the shared CacheGamePart; SetCacheCurrentGameLabelTag maps
    ''' the values 3, 22 and 23 back to tags. WinningPattern is read only in that game. Example: in
    ''' OneLineTwoLinesFullHouse, Any Line Across returns Any 2 Lines Across, that tag returns Full
    ''' House, and Full House returns an empty string.
    ''' </summary>
    Public Function SetNextCurrentGameLabel_Tag(CurrentTag As String, WinningPattern As Byte) As String
        Try
            ' Stays empty unless a branch below assigns it, which is how a finished game or an
            ' unmatched tag is reported.
            Dim NewCurrentGameLabelTag As String = ""

            ' Single-stage types such as OneLineOnly, TwoLinesOnly, FullHouseOnly and Backwards
            ' have no Case, so they always return empty: their only stage is also their last.
            If My.MySettings.Default.PlayingRegularBingo Then
                Select Case My.MySettings.Default.GameType

                    'Regular  2Full House games: 
                    Case GameTypes.OneLineTwoLinesFullHouse 'ANY LINE + ANY 2 LINES + FULL HOUSE 
                        If CurrentTag = My.MySettings.Default.strAnyLineAcross Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                        ElseIf CurrentTag = My.MySettings.Default.strAny2LinesAcross Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    ' Any 2 Lines ends this game, so only the line tag has a successor.
                    Case GameTypes.OneLineTwoLines 'I.e, Any Line + Any 2 Lines
                        If CurrentTag = My.MySettings.Default.strAnyLineAcross Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                        End If

                    Case GameTypes.OneLineFullHouse 'Any Line + Full House 
                        If CurrentTag = My.MySettings.Default.strAnyLineAcross Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.TwoLinesFullHouse 'Any 2 Lines + Full House 
                        If CurrentTag = My.MySettings.Default.strAny2LinesAcross Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If
                        'Regular  2Full House games.

                    'Regular 2 Patterns type games:
                    Case GameTypes.FourCornersFullHouse
                        ' The two-pattern regular games all follow this rule: their named first
                        ' pattern leads to Full House, and Full House itself has no successor.
                        If CurrentTag = My.MySettings.Default.strFourCorners Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.PyramidFullHouse
                        If CurrentTag = My.MySettings.Default.strPyramid Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.UpsideDownPyramidFullHouse
                        If CurrentTag = My.MySettings.Default.strUpsideDownPyramid Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.AnyTenNumbers
                        If CurrentTag = My.MySettings.Default.strAnyTenNumbers Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.TopLineFullHouse
                        If CurrentTag = My.MySettings.Default.strTopLine Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.MiddleLineFullHouse
                        If CurrentTag = My.MySettings.Default.strMiddleLine Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.BottomLineFullHouse
                        If CurrentTag = My.MySettings.Default.strBottomLine Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.RaceTrackFullHouse
                        If CurrentTag = My.MySettings.Default.strRaceTrack Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.AnyLineAndOrFourCornersFullHouse
                        'Set the detection method for this winningpattern.
                        If My.MySettings.Default.TicketType_RegularBingo = TicketTypes.ThreeInARowNumbersGoOnceOnCard Then
                            If CacheGamePart = 2 Then
                                CacheGamePart = 22 'Set CacheGamePart to 22 to log the callout button.Tag & winner as FullHouse in AssignWinnerMethod.
                                NewCurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners
                            Else
                                NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                            End If
                        ElseIf CurrentTag = My.MySettings.Default.strAnyLineAndOrFourCorners Then
                            ' Won on a horizontal line (TopLine 1, MiddleLine 2 or BottomLine 3):
                            ' four corners is still to play. The next tag is Four Corners, and
                            ' CacheGamePart becomes 23, which SetCacheCurrentGameLabelTag maps to
                            ' the same Four Corners tag.
                            If WinningPattern = WinningPatterns.TopLine Or WinningPattern = WinningPatterns.MiddleLine Or WinningPattern = WinningPatterns.BottomLine Then
                                CacheGamePart = 23 'Set CacheGamePart to 23, While calling the Good Call button as a 4Corners, then if won display as FullHouse.
                                NewCurrentGameLabelTag = My.MySettings.Default.strFourCorners
                            ElseIf WinningPattern = WinningPatterns.FourCorners Then
                                CacheGamePart = 22 'Set CacheGamePart to 22 While calling the Good Call button as a Line, then if won display as FullHouse.
                                NewCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                            End If
                        ElseIf CurrentTag = My.MySettings.Default.strAnyLineAcross Or CurrentTag = My.MySettings.Default.strFourCorners Then
                            ' After the remaining line or corners stage is won, CacheGamePart 3
                            ' marks the Full House stage. The final Else in
                            ' SetCacheCurrentGameLabelTag maps 3 to Full House.
                            CacheGamePart = 3
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If


                    Case GameTypes.Pyramid135FullHouse
                        If CurrentTag = My.MySettings.Default.strPyramid135 Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.UpsideDownPyramid531FullHouse
                        If CurrentTag = My.MySettings.Default.strUpsideDownPyramid531 Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    Case GameTypes.Sandwich313FullHouse
                        If CurrentTag = My.MySettings.Default.strSandwich313 Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If
                        'Regular 2 Patterns games.
                End Select

            Else 'Playing QuickBingo game.

                ' Quick branch: only two quick types have a second stage. Every other quick type,
                ' and Backwards when PlayingRegularBingo is False, returns empty.
                Select Case My.MySettings.Default.GameType

                    Case GameTypes.LineCornersCentre
                        If CurrentTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                        End If

                    ' The second stage of this game is the free-square Full House tag, not the
                    ' plain Full House tag used by LineCornersCentre.
                    Case GameTypes.RedLineFullHouseFreeSquare
                        If CurrentTag = My.MySettings.Default.strRedLineFullHouseFreeSquare Then
                            NewCurrentGameLabelTag = My.MySettings.Default.strFullHouseFreeSquare
                        End If

                End Select
                'E/O QuickBingo decisions.
            End If

            ' An empty result means no stage follows, while an error below returns Nothing. VB's =
            ' operator treats Nothing and an empty string as equal, so a caller that tests with =
            ' cannot tell the two apart.
            Return NewCurrentGameLabelTag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ShowGoodCallButton", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function'Events

    ''' <summary>
    ''' Returns the first-stage tag for the game type in My.MySettings.Default.GameType, for use
    ''' when a fresh game starts. Unlike the other tag methods, it ignores PlayingRegularBingo and
    ''' CacheGamePart and depends on GameType alone. A type with no branch, such as 32 or 33,
    ''' returns an empty string. Example: GameType 24 gives the combined Any Line and/or Four
    ''' Corners tag, which SetNextCurrentGameLabel_Tag later splits into line or corners.
    ''' </summary>
    Public Function SetNewCurrentGameLabel_Tag() As String
        Try
            Dim NewCurrentGameLabelTag As String = ""

            ' Every game whose first stage is a single line starts here, whether it continues to
            ' two lines, to Full House, to both, or to nothing.
            If My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse Or My.MySettings.Default.GameType = GameTypes.OneLineFullHouse _
            Or My.MySettings.Default.GameType = GameTypes.OneLineTwoLines Or My.MySettings.Default.GameType = GameTypes.OneLineOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                'Used by:annBtnClear_Click current LableTag for new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.TwoLinesFullHouse Or My.MySettings.Default.GameType = GameTypes.TwoLinesOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                'Used by:annBtnClear_Click current LableTag for new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.FullHouseOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                'Used by:annBtnClear_Click current LableTag for new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.FourCornersFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strFourCorners
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.PyramidFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strPyramid
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramidFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.AnyTenNumbers Then
                NewCurrentGameLabelTag = My.MySettings.Default.strAnyTenNumbers
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.TopLineFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strTopLine
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.MiddleLineFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strMiddleLine
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.BottomLineFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strBottomLine
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.RaceTrackFullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strRaceTrack
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.AnyLineAndOrFourCornersFullHouse Then
                ' The combined tag is the first stage. The single line or four corners tags appear
                ' only after SetNextCurrentGameLabel_Tag has run.
                NewCurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.Pyramid135FullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strPyramid135
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramid531FullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid531
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.Sandwich313FullHouse Then
                NewCurrentGameLabelTag = My.MySettings.Default.strSandwich313
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.Backwards Then
                ' Backwards gets its first tag here for either value of PlayingRegularBingo,
                ' whereas SetCacheCurrentGameLabelTag maps it only in its regular branch.
                NewCurrentGameLabelTag = My.MySettings.Default.strLastPersonStanding
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.LineCornersCentre Then
                NewCurrentGameLabelTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.RedWhiteLines Then
                NewCurrentGameLabelTag = My.MySettings.Default.strRedWhiteLines
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.YellowBlueLines Then
                NewCurrentGameLabelTag = My.MySettings.Default.strYellowBlueLines
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.TopBottomLines Then
                NewCurrentGameLabelTag = My.MySettings.Default.strTopBottomLines
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.MiddleTwoLines Then
                NewCurrentGameLabelTag = My.MySettings.Default.strMiddleLines
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.RedLineOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strRedLineOnly
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.RedLineFullHouseFreeSquare Then
                ' For this quick game the first stage is the combined red line tag, and the
                ' free-square Full House follows it.
                NewCurrentGameLabelTag = My.MySettings.Default.strRedLineFullHouseFreeSquare
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.FullHouseFreeSquareOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strFullHouseFreeSquare
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.YellowLineOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strYellowLineOnly
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.BlueLineOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strBlueLineOnly
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.

            ElseIf My.MySettings.Default.GameType = GameTypes.WhiteLineOnly Then
                NewCurrentGameLabelTag = My.MySettings.Default.strWhiteLineOnly
                'Used by:annBtnClear_Click current LableTag for new game Badge.
                'Used by:Events/annbtnstart1_Click current LableTag for the new game Badge.


            End If

            ' Empty when no branch matched; Nothing after an error, which VB's = also treats as
            ' equal to an empty string.
            Return NewCurrentGameLabelTag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetNewCurrentGameLabel_Tag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function 'Annbtnclear

    ''' <summary>
    ''' Rebuilds the current stage tag from the shared CacheGamePart number and the game type,
    ''' reversing the stage numbers written by the calling code and by SetNextCurrentGameLabel_Tag.
    ''' Stage 1 is the first pattern, and 2 is usually the second; 22, 23 and 3 are used only by Any
    ''' Line and/or 4 Corners. Some types use Else, so any unlisted number reads as Full House.
    ''' Others use ElseIf 2 and return empty for any other number. Example: FourCornersFullHouse
    ''' with 3 returns empty, while TopLineFullHouse with 3 returns Full House.
    ''' </summary>
    Public Function SetCacheCurrentGameLabelTag() As String
        Try
            Dim CacheCurrentGameLabelTag As String = ""

            If My.MySettings.Default.PlayingRegularBingo Then
                ' The three-stage game: 1 is Any Line, 2 is Any 2 Lines, and any other value, 3
                ' included, is Full House.
                If My.MySettings.Default.GameType = GameTypes.OneLineTwoLinesFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                    Else
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.OneLineFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.TwoLinesFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.OneLineTwoLines Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.OneLineOnly Then
                    ' Single-stage types ignore CacheGamePart and always give their one tag.
                    CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                ElseIf My.MySettings.Default.GameType = GameTypes.TwoLinesOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross
                ElseIf My.MySettings.Default.GameType = GameTypes.FullHouseOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                ElseIf My.MySettings.Default.GameType = GameTypes.Backwards Then
                    ' Backwards is mapped only inside the PlayingRegularBingo branch. With that
                    ' flag False it has no branch and returns empty.
                    CacheCurrentGameLabelTag = My.MySettings.Default.strLastPersonStanding
                ElseIf My.MySettings.Default.GameType = GameTypes.FourCornersFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFourCorners
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.PyramidFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strPyramid
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramidFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.AnyTenNumbers Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyTenNumbers
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.TopLineFullHouse Then
                    ' These four line and race track types use Else, so any stage number other
                    ' than 1, including 0 or 3, reads as Full House.
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strTopLine
                    Else 'CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.MiddleLineFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strMiddleLine
                    Else 'CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.BottomLineFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strBottomLine
                    Else 'CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.RaceTrackFullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strRaceTrack
                    Else 'CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.AnyLineAndOrFourCornersFullHouse Then
                    ' Maps the values SetNextCurrentGameLabel_Tag writes: 22 to Any Line Across
                    ' and 23 to Four Corners. The final Else turns 3, and any other value such as
                    ' 2, into Full House.
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners
                    ElseIf CacheGamePart = 22 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross
                    ElseIf CacheGamePart = 23 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFourCorners
                    Else 'CacheGamePart  = 3
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.Pyramid135FullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strPyramid135
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.UpsideDownPyramid531FullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid531
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.Sandwich313FullHouse Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strSandwich313
                    ElseIf CacheGamePart = 2 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                End If
            Else
                ' Quick branch: the two two-stage quick types test CacheGamePart with Else, so
                ' every value other than 1 gives the second-stage tag. The one-stage quick types
                ' ignore CacheGamePart.
                If My.MySettings.Default.GameType = GameTypes.LineCornersCentre Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares
                    Else 'CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouse
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.RedWhiteLines Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strRedWhiteLines
                ElseIf My.MySettings.Default.GameType = GameTypes.YellowBlueLines Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strYellowBlueLines
                ElseIf My.MySettings.Default.GameType = GameTypes.TopBottomLines Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strTopBottomLines
                ElseIf My.MySettings.Default.GameType = GameTypes.MiddleTwoLines Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strMiddleLines
                ElseIf My.MySettings.Default.GameType = GameTypes.RedLineOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strRedLineOnly
                ElseIf My.MySettings.Default.GameType = GameTypes.RedLineFullHouseFreeSquare Then
                    If CacheGamePart = 1 Then
                        CacheCurrentGameLabelTag = My.MySettings.Default.strRedLineFullHouseFreeSquare
                    Else ' CacheGamePart  = 2
                        CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouseFreeSquare
                    End If
                ElseIf My.MySettings.Default.GameType = GameTypes.FullHouseFreeSquareOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strFullHouseFreeSquare
                ElseIf My.MySettings.Default.GameType = GameTypes.YellowLineOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strYellowLineOnly
                ElseIf My.MySettings.Default.GameType = GameTypes.BlueLineOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strBlueLineOnly
                ElseIf My.MySettings.Default.GameType = GameTypes.WhiteLineOnly Then
                    CacheCurrentGameLabelTag = My.MySettings.Default.strWhiteLineOnly
                End If
            End If

            ' Empty when the type has no branch or its ElseIf chain found no matching stage;
            ' Nothing after an error.
            Return CacheCurrentGameLabelTag

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetCacheCurrentGameLabelTag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Public Function EnableGoodCallButton(CurrentGameLabelTag As String) As Boolean
        Try
            If CurrentGameLabelTag = My.MySettings.Default.strAnyLineAcross Or CurrentGameLabelTag = My.MySettings.Default.strTopLine Or CurrentGameLabelTag = My.MySettings.Default.strMiddleLine _
            Or CurrentGameLabelTag = My.MySettings.Default.strBottomLine Then
                ' Reaching the threshold is enough: the test is < 5, so exactly 5 calls already
                ' gives True.
                If TotalNumbersCalled < 5 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strAny2LinesAcross Or CurrentGameLabelTag = My.MySettings.Default.strAnyTenNumbers Then
                If TotalNumbersCalled < 10 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strFullHouse Then
                ' Full House has the highest threshold here, and ShowGoodCallButton has no count
                ' term for it, so this is the only place its 15-call limit applies.
                If TotalNumbersCalled < 15 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strFourCorners Then
                If TotalNumbersCalled < 4 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strPyramid Or CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid Then
                If TotalNumbersCalled < 6 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strRaceTrack Then
                If TotalNumbersCalled < 12 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strPyramid135 Or CurrentGameLabelTag = My.MySettings.Default.strUpsideDownPyramid531 Then
                ' The 9 equals 1 + 3 + 5 from the pattern names, and Sandwich's 7 below equals 3 +
                ' 1 + 3.
                If TotalNumbersCalled < 9 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strSandwich313 Then
                If TotalNumbersCalled < 7 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strAnyLineAndOrFourCorners Or CurrentGameLabelTag = My.MySettings.Default.strAnyLineFourCornersOrFourInnerSquares Or CurrentGameLabelTag = My.MySettings.Default.strYellowLineOnly Or CurrentGameLabelTag = My.MySettings.Default.strBlueLineOnly Or CurrentGameLabelTag = My.MySettings.Default.strWhiteLineOnly Then
                ' The combined line-or-corners tags and the yellow, blue and white line tags share
                ' the 4-call threshold. The same counts appear in the first test of
                ' ShowGoodCallButton, so the two lists must be kept in step when a threshold
                ' changes.
                If TotalNumbersCalled < 4 Then
                    Return False
                Else
                    Return True
                End If

            ElseIf CurrentGameLabelTag = My.MySettings.Default.strRedLineFullHouseFreeSquare Then
                If TotalNumbersCalled < 3 Then
                    Return False
                Else
                    Return True
                End If
            End If

        Catch ex As Exception
            ' An exception is reported and the button is enabled (True), the same error result as
            ' the two Show methods.
            MessageBox.Show(ex.Message, "SetNewCurrentGameLabel_Tag", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
    End Function 'Timer1&2

End Module
