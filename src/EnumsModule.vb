''' <summary>
''' Declares the byte-backed enumerations shared across the program for bingo game types, ticket
''' fonts, colours, sizes, spacing and types, flash board layouts, background image styles, barcode
''' kinds, book sizes, licence periods and printed ticket formats. Some start at 1 and others at 0,
''' so an unassigned variable of a 1-based enum holds 0, which matches no named member.
''' </summary>
Module EnumsModule
    ''' <summary>
    ''' Regular is 1, so Quick is 2.
    ''' </summary>
    Public Enum BingoTypes As Byte
        Regular = 1
        Quick
    End Enum

    Public Enum TicketFontStyles As Byte
        Regular = 1
        Bold
        Jumbo
    End Enum

    ''' <summary>
    ''' Starts at 0, so White is 0 and Tan is 15, giving sixteen colours.
    ''' </summary>
    Public Enum TicketColours As Byte
        White
        Red
        Orange
        Yellow
        Green
        Blue
        Pink
        Brown
        Lilac
        Gold
        Grey
        Turquoise
        Purple
        Olive
        Peach
        Tan
    End Enum

    Public Enum TicketSizes As Byte
        Standard = 1
        Large
        ExtraLarge
    End Enum

    Public Enum TicketSpacings As Byte
        Standard
        None
    End Enum

    Public Enum TicketTypes As Byte
        Software = 1
        EdThompson
        Custom
        Other
        ThreeInARowNumbersGoOnceOnCard
    End Enum

    Public Enum FlashBoardDimensions As Byte
        TenByNine = 1
        FifteenBySix
        NineByTen
        SixByFifteen
        SixteenByFive
        EightByTen
    End Enum

    Public Enum BackgroundImageStyles As Byte
        Tile = 1
        Centre
        Stretch
        Zoom
    End Enum

    Public Enum BarcodeTypes As Byte
        OneDimensional
        TwoDimensional
    End Enum

    ''' <summary>
    ''' Values start at 0, so each value is the page count minus two; Sixteen_Page is 14.
    ''' </summary>
    Public Enum BookSizes As Byte
        Two_Page
        Three_Page
        Four_Page
        Five_Page
        Six_Page
        Seven_Page
        Eight_Page
        Nine_Page
        Ten_Page
        Eleven_Page
        Twelve_Page
        Thirteen_Page
        Fourteen_Page
        Fifteen_Page
        Sixteen_Page
    End Enum

    Public Enum LicenceTypes As Byte
        Trial
        SevenDay
        OneMonth
        ThreeMonths
        SixMonths
        OneYear
        TwoYear
    End Enum

    Public Enum BookTypes As Byte
        NinetyNumber
        EightyNumber
    End Enum

    ''' <summary>
    ''' Runs from 1 to 4, with the flyer formats before the book formats.
    ''' </summary>
    Public Enum PrintedTicketTypes As Byte
        Ninety_Flyer = 1
        Eighty_Flyer
        Ninety_Book
        Eighty_Book
    End Enum
End Module
