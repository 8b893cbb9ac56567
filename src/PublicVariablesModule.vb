' Holds the application-wide shared state: fonts, status flags, registration limits, folder paths,
' number-calling collections, cache fields and ticket layout arrays. Every member is public in a
' module, so any code in the program reads and writes them directly without passing them around.
' The initializers run once, the first time the module is touched, which fixes the screen arrays
' and colour list from the screens and settings present at that moment.
Imports System.Drawing
Imports System.Resources

Module PublicVariablesModule

    ''' <summary>
    ''' Font objects are created once and shared, so every control given one of these uses the same
    ''' instance.
    ''' </summary>
    Public defaultFont1 As New Font("Arial", 9, FontStyle.Regular)
    Public defaultFont2 As New Font("Arial", 9.75, FontStyle.Regular)
    Public defaultFont3 As New Font("Verdana", 9.75, FontStyle.Regular)

    Public defaultButtonFont1 As New Font("Arial", 9.75, FontStyle.Bold Or FontStyle.Italic)
    Public defaultButtonFont2 As New Font("Arial", 12, FontStyle.Bold Or FontStyle.Italic)
    Public defaultButtonFont3 As New Font("Arial", 6.75, FontStyle.Bold)
    Public defaultButtonFont4 As New Font("Arial", 9, FontStyle.Regular)

    ''' <summary>
    ''' Startup and loading flags all begin False and are set elsewhere, so their meaning depends on
    ''' the order in which callers set them.
    ''' </summary>
    Public QuitNow As Boolean = False
    Public SessionBeingLoaded As Boolean = False
    Public BatchPrintingBeingLoaded As Boolean = False
    Public CallerIsLoaded As Boolean = False
    Public FirstRun As Boolean = False

    ''' <summary>
    ''' Major, minor and build are joined as text and then converted to Integer, so version 1.2.3
    ''' gives "123" and then 123.
    ''' </summary>
    Public intVersionNumber As Integer = CStr(My.Application.Info.Version.Major) & CStr(My.Application.Info.Version.Minor) & CStr(My.Application.Info.Version.Build)

    'Constants and variables for the Registration
    Public PreTopUpRegistrationExpiryDate As String
    Public RegistrationVerified As Boolean
    Public ManualCallingFlag As Boolean
    Public RegistrationCode_ExpiryDate As Date
    Public Const ET90HighNum As Integer = 16800 'ET90HighNum will hold the max number for the rand func to go up to for ET90 minus last "3" figs. = the last two Ser. nums. used. (Max = 9cr, 99db for ET90, i.e. 99, high field, 3, low field rest of ser.)
    ''' <summary>
    ''' Each of these is a fixed upper bound, kept as a constant so it cannot change while the
    ''' program runs.
    ''' </summary>
    Public Const ET80HighNum As Integer = 1995
    Public Const Software90HighNum As Integer = 30000
    Public Const Software80HighNum As Integer = 30000
    Public Const User90HighNum As Integer = 99999
    Public Const User80HighNum As Integer = 19950


    ' For SoundFileScreenClass
    Public AllAvailableNumbers As New  Collection
    ''' <summary>
    ''' A VB Collection is indexed from 1, not 0.
    ''' </summary>
    Public NumbersBeenCalled As New  Collection
    Public NumbersCalledLog As New  Collection
    Public RegularVoicesToUse As New  Collection
    Public QuickVoicesToUse As New  Collection

    Public PathToDalreLio, PathToVoices, PathToRegularVoices, PathToQuickVoices, PathToVoicesChosen As String
    Public PathToUsersTicketData, PathToUsers90NumberTicketData, PathToUsers80NumberTicketData As String
    Public PathToTicketPrintingManagerFiles, PathToCache, PathToSessionManagerData, PathToLogs As String
    Public PathToRegularLayoutData, PathToQuickLayoutData As String
    Public CallerScreen_ControlCount As Integer
    Public CurrentNumber, TotalNumbersCalled, TimeLoop As Integer

    ''' <summary>
    ''' Barcode lengths are character counts, 13 for a flyer and 7 for a book.
    ''' </summary>
    Public Const FlyerBarcodeLength As Integer = 13
    Public Const BookBarcodeLength As Integer = 7
    Public Const SessionManagerColumns As Integer = 13
    Public Const BatchPrintingManagerColumns As Integer = 17
    Public SessionManagerNumberOfGames As Integer = 0
    Public SessionManagerGameNumber As Integer

    Public BingoLingoCollection As New Collection

    Public UserDPI As Integer
    Public LowestSerialNumberInPlay As Integer
    Public HighestSerialNumberInPlay As Integer
    Public LowestSerialNumber2InPlay As Integer
    Public HighestSerialNumber2InPlay As Integer
    ''' <summary>
    ''' As a Byte this pointer can only hold 0 to 255.
    ''' </summary>
    Public NumbersCalledLogPointer As Byte
    Public EditorLastFileNameUsed As String
    Public FirstPatternToPlay As String

    Public CacheGameNumberString, CacheSessionManagerString As String
    Public CacheData() As String
    Public CacheGameReset As Boolean = False
    ''' <summary>
    ''' Both are Bytes, with the same 0 to 255 range as NumbersCalledLogPointer.
    ''' </summary>
    Public CacheGamePart, CacheNumbersCalledLogPointer As Byte
    Public SecondaryDiplaysLoaded_List As List(Of String) = New List(Of String)
    Public SessionManagerControlsCollection As New Collection
    Public Regular_CustomLayoutData_Array() As String
    Public Quick_CustomLayoutData_Array() As String

    ' For PrintAppearanceSpecifyClass
    Public Ticket_CellSizeRatio As Double = 1.25
    ''' <summary>
    ''' Screen.AllScreens is read once here, so screens added or removed later are not reflected.
    ''' </summary>
    Public AllMyScreens() As Screen = Screen.AllScreens
    Public ScreenCounter As Integer = 1
    Public newCallerScreen As CallerScreenClass
    ''' <summary>
    ''' The upper bound is the screen count minus one, giving one slot per screen, so two screens
    ''' give indexes 0 and 1.
    ''' </summary>
    Public AllCallerScreens(Screen.AllScreens.Length - 1) As CallerScreenClass
    Public newClassCounter As Integer = 1

    Public BatchPrintingControlsCollection As New Collection
    Public GameStoppedNumbers As New Collection
    Public WinningNumbers As New Collection
    Public GameSheetSessionManagerData As New Collection

    ' For Editors
    'For RegularTicketLayoutEditorClass
    Public EditRegularBingo As Boolean = True
    Public EditModeActive As Boolean = False
    Public EditorControlPanelText As String = "Layout Editor Control Panel"
    ''' <summary>
    ''' Starts on the white setting, which is also the first entry of TicketColoursStringArray.
    ''' </summary>
    Public ColourBeingPlayed As String = My.Settings.strWhite
    Public FlashBoard_CellSizeRatio As Double = 1.25

    ''' <summary>
    ''' New String(0, 0) {} makes a 1 by 1 array holding one Nothing element, so the array is not
    ''' empty.
    ''' </summary>
    Public User90NumberTicketsArray(,) As String = New String(0, 0) {}
    Public User80NumberTicketsArray(,) As String = New String(0, 0) {}

    ''' <summary>
    ''' Sixteen colour names from the settings, in a fixed order, so a colour's position in this
    ''' array is its index.
    ''' </summary>
    Public TicketColoursStringArray() As String = {My.Settings.strWhite, My.Settings.strRed, My.Settings.strOrange, My.Settings.strYellow, My.Settings.strGreen, _
                                                   My.Settings.strBlue, My.Settings.strPink, My.Settings.strBrown, My.Settings.strLilac, My.Settings.strGold, _
                                                   My.Settings.strGrey, My.Settings.strTurquoise, My.Settings.strPurple, My.Settings.strOlive, My.Settings.strPeach, My.Settings.strTan}

    ''' <summary>
    ''' VB array bounds are inclusive, so (9, 18) gives 10 rows by 19 columns.
    ''' </summary>
    Public RegularLeftTicketsSorted(9, 18) As String
    Public RegularRightTicketsSorted(9, 18) As String

    ''' <summary>
    ''' (4, 20) gives 5 rows by 21 columns.
    ''' </summary>
    Public QuickLeftTicketsSorted(4, 20) As String
    Public QuickRightTicketsSorted(4, 20) As String

    Public Users90NumberTicketDataFileName As String = "90NumberUserData1.dat"
    Public Users80NumberTicketDataFileName As String = "80NumberUserData.dat"

    Public DefaultRegularBingoLayoutName As String = "Default1RegularLayoutRadioButton"
    Public DefaultQuickBingoLayoutName As String = "Default1QuickLayoutRadioButton"
    ''' <summary>
    ''' The semicolon is the character that separates the entries in a prize money string.
    ''' </summary>
    Public PrizeMoneyString_Separator As String = ";"
    Public SpeedChange As Double

    Public ColourTextStrings() As String
    Public ColourRGB() As Integer
    Public PrizeMoney_Strings() As String
    Public intNumberOfPatternsSelected As Integer = 0


End Module
