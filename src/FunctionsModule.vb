' Shared helpers for a bingo caller form app. They load a user's ticket records from binary files
' into module arrays, and serialise the session manager grid, text settings and colour settings
' into pipe-delimited strings for QR codes. They also parse "a,b,c" setting strings into fonts,
' sizes and points, choose black or white text for a back colour, fit font and button sizes to
' text, and work out prize money per game part. Most functions catch any exception, show its
' message in a box titled with the function name, and return a fallback such as 0, Nothing or a
' message string instead of throwing. Several functions replace shared module state that other
' code reads afterwards: the two ticket arrays, GameSheetSessionManagerData, ColourRGB,
' ColourTextStrings and PrizeMoney_Strings.
Imports System.Drawing.Imaging
Imports System.IO

Module FunctionsModule

    ''' <summary>
    ''' Fills User80NumberTicketsArray (Quick) or User90NumberTicketsArray (any other type) from a
    ''' fixed-width binary file read through VB file number 1. No Return is reached on success, so
    ''' the Integer result is the default 0 on every path, and callers see the outcome only in the
    ''' array.
    ''' </summary>
    Public Function GetUserTickets(BingoType As BingoTypes, Optional ByVal DataFileName As String = "") As Integer
        Try
            ' FileClose with no arguments closes every file opened through FileOpen, which frees
            ' file number 1 before it is reused below.
            FileSystem.FileClose()         'Close any open files to prevent problems.
            Dim UsedFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            Dim ThisFile As IO.FileInfo = Nothing
            Dim ValidFile As Boolean = False

            If BingoType = BingoTypes.Quick Then
                ' Quick games ignore DataFileName. The first non-empty .dat file in the order
                ' GetFiles returns is the one read.
                UsedFiles = My.Computer.FileSystem.GetFiles(PathToUsers80NumberTicketData, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.dat")
                If UsedFiles.Count > 0 Then
                    For u = 0 To UsedFiles.Count - 1
                        ThisFile = New IO.FileInfo(UsedFiles(u))
                        If ThisFile.Length > 0 Then
                            FileSystem.FileOpen(1, UsedFiles(u), OpenMode.Binary)
                            ValidFile = True
                            Exit For
                        End If
                    Next
                    ' When every .dat file is zero bytes, or there are none, the function leaves
                    ' without touching User80NumberTicketsArray.
                    If ValidFile = False Then Exit Function
                Else
                    Exit Function
                End If
            Else
                ' The path is built by plain concatenation, so PathToUsers90NumberTicketData has
                ' to carry its own trailing separator.
                If DataFileName = "" Then Exit Function
                If My.Computer.FileSystem.FileExists(PathToUsers90NumberTicketData & DataFileName) Then
                    ThisFile = New IO.FileInfo(PathToUsers90NumberTicketData & DataFileName)
                    ' A zero-length 90-number file is not opened. RecordCount then becomes 0, the
                    ' ReDim below gives an array with no rows, and the loop never reads.
                    If ThisFile.Length > 0 Then
                        FileSystem.FileOpen(1, PathToUsers90NumberTicketData & DataFileName, OpenMode.Binary)
                    End If
                Else
                    Exit Function
                End If
            End If

            If BingoType = BingoTypes.Quick Then
                ' Integer division drops any partial trailing record. A 1000-byte file gives 25
                ' records.
                Dim RecordCount As Integer = ThisFile.Length \ 40

                ' ReDim without Preserve discards the previous tickets. Column 0 holds the 1-based
                ' record number, column 1 the five-character ticket number and column 2 the
                ' pattern text.
                ReDim User80NumberTicketsArray(RecordCount - 1, 2)
                Dim i As Integer
                Dim intTicketNo As String
                Dim strTicketPatterns As String
                For i = 1 To RecordCount
                    ' VB Seek positions are 1-based and each record is 40 bytes. Record 1 reads
                    ' its ticket number at bytes 4 to 8 and its 32 pattern characters at bytes 9
                    ' to 40. Record 2 seeks to 44 and 49, so the first three bytes of every record
                    ' are skipped.
                    FileSystem.Seek(1, i * 40 - 36)
                    intTicketNo = FileSystem.InputString(1, 5)
                    FileSystem.Seek(1, i * 40 - 31)
                    strTicketPatterns = FileSystem.InputString(1, 32)
                    ' Column 0 stores i, one more than the row index, so row 0 is numbered 1.
                    User80NumberTicketsArray(i - 1, 0) = i
                    User80NumberTicketsArray(i - 1, 1) = intTicketNo
                    User80NumberTicketsArray(i - 1, 2) = strTicketPatterns
                Next
            Else
                ' Each 90-number record is 60 bytes, for example a 600-byte file gives 10 records.
                Dim RecordCount As Integer = ThisFile.Length \ 60

                ReDim User90NumberTicketsArray(RecordCount - 1, 2)
                Dim i As Integer
                Dim intTicketNo As String
                Dim strTicketPatterns As String
                For i = 1 To RecordCount
                    ' Record 1 reads its ticket number at bytes 2 to 6 and its 54 pattern
                    ' characters at bytes 7 to 60. Record 2 seeks to 62 and 67, so only the first
                    ' byte of each record is skipped.
                    FileSystem.Seek(1, i * 60 - 58)
                    intTicketNo = FileSystem.InputString(1, 5)
                    FileSystem.Seek(1, i * 60 - 53)
                    strTicketPatterns = FileSystem.InputString(1, 54)
                    User90NumberTicketsArray(i - 1, 0) = i
                    User90NumberTicketsArray(i - 1, 1) = intTicketNo
                    User90NumberTicketsArray(i - 1, 2) = strTicketPatterns
                Next
            End If
            FileSystem.FileClose()
        Catch ex As Exception
            ' Closing here as well keeps file number 1 from staying open after a failed read.
            FileSystem.FileClose()
            MessageBox.Show(ex.Message, "GetUserTickets", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The result comes only from the module value RegistrationCode_ExpiryDate compared with
    ''' today's date.
    ''' </summary>
    Public Function CheckForExpiredCode(RegCode As String) As Boolean
        Try
            Dim intDaysToExpiry As Integer
            ' Days is the whole-day part of the TimeSpan. An expiry of today gives 0, which counts
            ' as valid, and yesterday gives -1, which counts as expired, so a code stays usable
            ' through its expiry day.
            intDaysToExpiry = RegistrationCode_ExpiryDate.Subtract(Date.Today).Days
            If intDaysToExpiry < 0 Then
                'code has expired
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckForExpiredCode", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Any failure is reported as not expired.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks ten cells per row of the session manager table, keeps each cell's raw text in
    ''' GameSheetSessionManagerData, and builds a pipe-delimited string in which known game, type
    ''' and colour names are replaced by their array index.
    ''' </summary>
    Public Function CollectSessionManagerData() As String
        Try
            ' The header carries only the major version number. Every value appended later is
            ' followed by "|", so the string both starts and ends with a separator.
            Dim strData As String = "|www.caller-app.example|Session Data " & My.Application.Info.Version.Major & "|"
            Dim colData As New Collection
            Dim intXPos As Integer = 0
            Dim intYPos As Integer = 1
            ' The "/" operator divides as floating point and the result is rounded into an
            ' Integer, on the assumption of 13 controls per row. For example, 65 controls give 5
            ' rows.
            Dim intRows As Integer = MainForm.SessionManagerTableLayoutPanel.Controls.Count / 13
            ' This works out to ten cells per row, so 5 rows give 50 cells.
            Dim x As Integer = intRows * 13 - intRows * 3
            ' This list is cleared and refilled with the unaltered text, blanks and prize money
            ' labels included, so it stays one-to-one with the cells visited.
            GameSheetSessionManagerData.Clear()
            For i As Integer = 1 To x
                ' GetControlFromPosition takes column first, so intYPos is the column (1 to 10)
                ' and intXPos is the row. Column 0 is never read. After the tenth cell of a row
                ' the row advances and the column wraps back to 1. An empty cell returns Nothing
                ' and throws on ctrl.Text, which ends in the Catch.
                Dim ctrl As Control = MainForm.SessionManagerTableLayoutPanel.GetControlFromPosition(intYPos, intXPos)
                Dim CtrlText As String = ""
                ' Blank cells become "0" only in the encoded data, while
                ' GameSheetSessionManagerData keeps the empty text.
                If ctrl.Text = "" Then
                    CtrlText = "0"
                Else
                    CtrlText = ctrl.Text
                End If
                ' Prize money labels are skipped in the encoded output only.
                If ctrl.Name.StartsWith("PrizeMoneyLabel") = False Then
                    colData.Add(CtrlText)
                End If
                GameSheetSessionManagerData.Add(ctrl.Text)
                If i Mod 10 = 0 Then
                    intXPos += 1
                End If
                intYPos += 1
                If intYPos > 10 Then
                    intYPos = 1
                End If
            Next
            ' Each value is looked up in the bingo types, regular, backwards and quick game types,
            ' and ticket colours, in that order. The first array that contains it supplies the
            ' index. For example, text equal to BingoTypesArray(2) is written as "2|". Unmatched
            ' text is written as it stands. colData is a VB Collection, so it is indexed from 1.
            For i As Integer = 1 To colData.Count
                If BingoTypesArray.Contains(colData(i).ToString) Then
                    For c As Integer = 0 To BingoTypesArray.Length - 1
                        If colData(i).ToString = BingoTypesArray(c) Then
                            strData += c & "|"
                            Exit For
                        End If
                    Next
                ElseIf arrRegularGameType_Strings.Contains(colData(i).ToString) Then
                    For c As Integer = 0 To arrRegularGameType_Strings.Length - 1
                        If colData(i).ToString = arrRegularGameType_Strings(c) Then
                            strData += c & "|"
                            Exit For
                        End If
                    Next
                ElseIf arrBackwardsGameType_Strings.Contains(colData(i).ToString) Then
                    For c As Integer = 0 To arrBackwardsGameType_Strings.Length - 1
                        If colData(i).ToString = arrBackwardsGameType_Strings(c) Then
                            strData += c & "|"
                            Exit For
                        End If
                    Next
                ElseIf arrQuickGameType_Strings.Contains(colData(i).ToString) Then
                    For c As Integer = 0 To arrQuickGameType_Strings.Length - 1
                        If colData(i).ToString = arrQuickGameType_Strings(c) Then
                            strData += c & "|"
                            Exit For
                        End If
                    Next
                ElseIf TicketColoursStringArray.Contains(colData(i).ToString) Then
                    For c As Integer = 0 To TicketColoursStringArray.Length - 1
                        If colData(i).ToString = TicketColoursStringArray(c) Then
                            strData += c & "|"
                            Exit For
                        End If
                    Next
                Else
                    strData += colData(i).ToString & "|"
                End If
            Next

            Return strData
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CollectSessionManagerData", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' On failure the caller gets this fixed sentence instead of data.
            Return "Sorry, creating the QR code failed"
        End Try
    End Function

    ''' <summary>
    ''' Produces the header followed by each TextStringsForQRCode entry and a trailing "|", in array
    ''' order.
    ''' </summary>
    Public Function CollectTextStrings() As String
        Try
            Dim strData As String = "|www.caller-app.example|Text Data|"
            For i As Integer = 0 To TextStringsForQRCode.Length - 1
                strData += TextStringsForQRCode(i) & "|"
            Next

            Return strData
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CollectTextStrings", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return "Sorry, creating the qr code failed"
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds ColourRGB and ColourTextStrings from settings as a side effect, then writes all 16
    ''' ARGB values followed by all 16 names, so a value and its name sit 16 fields apart.
    ''' </summary>
    Public Function CollectColourStrings() As String
        Try
            Dim strData As String = "|www.caller-app.example|Colour Data|"
            ' White is fixed as Color.White rather than a setting. The order here matches the name
            ' array below. ToArgb is a signed 32-bit value, so an opaque colour is negative, for
            ' example white encodes as -1.
            ColourRGB = {Color.White.ToArgb, My.Settings.TicketColourRed.ToArgb, My.Settings.TicketColourOrange.ToArgb, My.Settings.TicketColourYellow.ToArgb,
                            My.Settings.TicketColourGreen.ToArgb, My.Settings.TicketColourBlue.ToArgb, My.Settings.TicketColourPink.ToArgb, My.Settings.TicketColourBrown.ToArgb,
                            My.Settings.TicketColourLilac.ToArgb, My.Settings.TicketColourGold.ToArgb, My.Settings.TicketColourGrey.ToArgb, My.Settings.TicketColourTurquoise.ToArgb,
                            My.Settings.TicketColourPurple.ToArgb, My.Settings.TicketColourOlive.ToArgb, My.Settings.TicketColourPeach.ToArgb, My.Settings.TicketColourTan.ToArgb}
            ColourTextStrings = {My.Settings.strWhite, My.Settings.strRed, My.Settings.strOrange, My.Settings.strYellow, My.Settings.strGreen, My.Settings.strBlue, My.Settings.strPink, My.Settings.strBrown,
                    My.Settings.strLilac, My.Settings.strGold, My.Settings.strGrey, My.Settings.strTurquoise, My.Settings.strPurple, My.Settings.strOlive, My.Settings.strPeach, My.Settings.strTan}
            For i As Integer = 0 To ColourRGB.Length - 1
                strData += CStr(ColourRGB(i)) & "|"
            Next
            For i As Integer = 0 To ColourTextStrings.Length - 1
                strData += ColourTextStrings(i) & "|"
            Next

            Return strData
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CollectColourStrings", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return "Sorry, creating the qr code failed"
        End Try
    End Function

    ''' <summary>
    ''' Returns the current time of day rounded to the nearest whole second, on today's date.
    ''' </summary>
    Public Function RoundTime() As Date
        Try
            Dim dtNow As Date = Date.Now
            Dim intHour As Integer = dtNow.Hour
            Dim intMinute As Integer = dtNow.Minute
            Dim intSecond As Integer = dtNow.Second

            'now round up if milliseconds are 500 or over

            If dtNow.Millisecond >= 500 Then
                'round up the time
                intSecond += 1
                'check to accomodate last minute before the minutes roll over
                If intSecond >= 60 Then
                    ' At 23:59:59.700 the carry runs through seconds, minutes and hours to
                    ' 00:00:00. The date parts still come from dtNow, so the result is midnight at
                    ' the start of the same day.
                    intSecond = 0
                    intMinute += 1
                    If intMinute >= 60 Then
                        intMinute = 0
                        intHour += 1
                        If intHour >= 24 Then
                            intHour = 0
                        End If
                    End If
                End If
            End If

            Return New Date(dtNow.Year, dtNow.Month, dtNow.Day, intHour, intMinute, intSecond)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RoundTime", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A time-only date literal has the date part 1 January of year 1.
            Return #12:00:00 AM#
        End Try
    End Function

    ''' <summary>
    ''' Expects "name,size,style", for example "Arial,12,1", which gives Arial at 12 points in Bold,
    ''' since FontStyle.Bold is 1. CSng follows the current culture's decimal separator.
    ''' </summary>
    Public Function GetFont(ByVal fontString As String) As Font
        Try
            Dim myFont() As String
            myFont = Split(fontString, ",")
            Return New Font(myFont(0), CSng(myFont(1)), CType(CInt(myFont(2)), FontStyle))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetFont", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Expects "width,height", for example "200,50". On error, Nothing becomes Size.Empty, which is
    ''' 0 by 0.
    ''' </summary>
    Public Function GetSize(ByVal sizeString As String) As Size
        Try
            Dim mySize() As String
            mySize = Split(sizeString, ",")
            Return New Size(CInt(mySize(0)), CInt(mySize(1)))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetSize", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Expects "x,y". On error, Nothing becomes Point.Empty, which is (0,0).
    ''' </summary>
    Public Function GetLocation(ByVal locationString As String) As Point
        Try
            Dim myLocation() As String
            myLocation = Split(locationString, ",")
            Return New Point(CInt(myLocation(0)), CInt(myLocation(1)))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLocation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' All four blue bands contain the same test, so the choice depends only on green and red.
    ''' Green up to 128 gives white. Green from 129 to 192 gives white unless red is 192 or more.
    ''' Green above 192 gives black. For example, (200,150,0) gives black and (100,150,255) gives
    ''' white. On error, Nothing returns Color.Empty.
    ''' </summary>
    Public Function GetBestForeColour(BackColour As Color) As Color
        Try
            Dim bestColour As Color = Color.Black
            Dim BC_R As Integer = BackColour.R
            Dim BC_G As Integer = BackColour.G
            Dim BC_B As Integer = BackColour.B

            'from here - decide if black or white text looks best on back colour
            If BC_B <= 64 Then
                If BC_G <= 64 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 64 And BC_G <= 128 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 128 And BC_G <= 192 Then
                    'could be g or black-check for red tones
                    If BC_R < 192 Then
                        ' A mid green with red below 192 is treated as dark enough for white text.
                        bestColour = Color.White
                    Else
                        bestColour = Color.Black
                    End If
                Else
                    bestColour = Color.Black
                End If
            ElseIf BC_B > 64 And BC_B <= 128 Then
                If BC_G <= 64 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 64 And BC_G <= 128 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 128 And BC_G <= 192 Then
                    'could be g or black-check for red tones
                    If BC_R < 192 Then
                        bestColour = Color.White
                    Else
                        bestColour = Color.Black
                    End If
                Else
                    bestColour = Color.Black
                End If
            ElseIf BC_B > 128 And BC_B <= 192 Then
                If BC_G <= 64 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 64 And BC_G <= 128 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 128 And BC_G <= 192 Then
                    'could be g or black-check for red tones
                    If BC_R < 192 Then
                        bestColour = Color.White
                    Else
                        bestColour = Color.Black
                    End If
                Else
                    bestColour = Color.Black
                End If
            Else
                If BC_G <= 64 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 64 And BC_G <= 128 Then
                    'so g is black
                    bestColour = Color.White
                ElseIf BC_G > 128 And BC_G <= 192 Then
                    'could be g or black-check for red tones
                    If BC_R < 192 Then
                        bestColour = Color.White
                    Else
                        bestColour = Color.Black
                    End If
                Else
                    bestColour = Color.Black
                End If
            End If
            'until here - decide if black or white text looks best on back colour

            Return bestColour
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetBestForeColour", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The picture in the file at this path. A missing file, or one that holds no image, gives
    ''' the built-in Background picture, as an empty path does, so the caller's setup goes on.
    ''' </summary>
    Public Function GetBackgroundPicture(ByVal PathToPicture As String) As Image
        Try
            ' GDI+ keeps the file open for as long as the returned Image is alive.
            Return Image.FromFile(PathToPicture)
        Catch ex As Exception
            Return My.Resources.Background
        End Try
    End Function

    ''' <summary>
    ''' Maps a colour name from settings to its ticket colour, with the first match winning.
    ''' strWhite is not tested, so white falls to the Else branch along with unknown names and gives
    ''' Color.Transparent.
    ''' </summary>
    Public Function GetBackColour(ColourString As String) As Color
        Try
            Dim finalColour As Color = Color.Transparent
            If ColourString = My.Settings.strRed Then
                finalColour = My.Settings.TicketColourRed
            ElseIf ColourString = My.Settings.strOrange Then
                finalColour = My.Settings.TicketColourOrange
            ElseIf ColourString = My.Settings.strYellow Then
                finalColour = My.Settings.TicketColourYellow
            ElseIf ColourString = My.Settings.strGreen Then
                finalColour = My.Settings.TicketColourGreen
            ElseIf ColourString = My.Settings.strBlue Then
                finalColour = My.Settings.TicketColourBlue
            ElseIf ColourString = My.Settings.strPink Then
                finalColour = My.Settings.TicketColourPink
            ElseIf ColourString = My.Settings.strBrown Then
                finalColour = My.Settings.TicketColourBrown
            ElseIf ColourString = My.Settings.strLilac Then
                finalColour = My.Settings.TicketColourLilac
            ElseIf ColourString = My.Settings.strGold Then
                finalColour = My.Settings.TicketColourGold
            ElseIf ColourString = My.Settings.strGrey Then
                finalColour = My.Settings.TicketColourGrey
            ElseIf ColourString = My.Settings.strTurquoise Then
                finalColour = My.Settings.TicketColourTurquoise
            ElseIf ColourString = My.Settings.strPurple Then
                finalColour = My.Settings.TicketColourPurple
            ElseIf ColourString = My.Settings.strOlive Then
                finalColour = My.Settings.TicketColourOlive
            ElseIf ColourString = My.Settings.strPeach Then
                finalColour = My.Settings.TicketColourPeach
            ElseIf ColourString = My.Settings.strTan Then
                finalColour = My.Settings.TicketColourTan
            Else
                finalColour = Color.Transparent
            End If
            Return finalColour
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetBackColour", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds a point size that fits the text into Width by Height pixels. It starts at Height as
    ''' the size, steps down one point until the TextRenderer height fits, then steps down one point
    ''' until the GDI+ typographic width fits. With DoubleCheck it then steps down half a point
    ''' until a TextRenderer measurement fits both ways. If nothing fits, the size reaches 0, the
    ''' Font constructor throws, and the Catch returns 0.
    ''' </summary>
    Public Function CalculateFontSize(ByVal Width As Integer, ByVal Height As Integer, StringToCheck As String,
                                      FontToUse As FontFamily, FontStyleToUse As FontStyle, Optional DoubleCheck As Boolean = False) As Single
        Dim bm As Bitmap = Nothing
        Dim g As Graphics = Nothing
        Try
            'FontFamily could be from Font object by specifying _Font.FontFamily
            'this calculates the biggest font for the req;d area
            Dim x As New SizeF With {.Width = 0, .Height = 0}
            ' The starting size is in points while Height is in pixels. For example, a 40-pixel
            ' box starts the search at 40pt.
            Dim intFontSize As Single = Height

            ' check we can make a Graphics on a temp Bitmap
            bm = New Bitmap(Width, Height, PixelFormat.Format24bppRgb)
            g = Graphics.FromImage(bm)

            x.Height = MeasureTextInFont(StringToCheck, FontToUse, intFontSize, FontStyleToUse, New Size(Width, Height)).Height
            If x.Height > Height Then
                Do
                    intFontSize -= 1
                    x.Height = MeasureTextInFont(StringToCheck, FontToUse, intFontSize, FontStyleToUse, New Size(Width, Height)).Height
                Loop Until x.Height <= Height
            End If

            ' Width is measured with GDI+ and height with GDI TextRenderer, and the two engines
            ' can disagree. DoubleCheck handles that by re-measuring both dimensions with
            ' TextRenderer.
            x.Width = MeasureStringInFont(g, StringToCheck, FontToUse, intFontSize, FontStyleToUse).Width
            If x.Width > Width Then
                Do
                    intFontSize -= 1
                    x.Width = MeasureStringInFont(g, StringToCheck, FontToUse, intFontSize, FontStyleToUse).Width
                Loop Until x.Width <= Width
            End If

            If DoubleCheck Then
                x = MeasureTextInFont(StringToCheck, FontToUse, intFontSize, FontStyleToUse, New Size(Width, Height))
                ' The loop below exits only when the width is strictly less than Width, a tighter
                ' condition than this entry test.
                If x.Width > Width Or x.Height > Height Then 'sometimes the above algorithm doesn’t get it exactly right
                    Do
                        intFontSize -= 0.5 'decrement font size by half a point (NOTE: Font objects can only be a mupltiple of 0.5)
                        x = MeasureTextInFont(StringToCheck, FontToUse, intFontSize, FontStyleToUse, New Size(Width, Height))
                    Loop Until x.Width < Width And x.Height <= Height
                End If
            End If

            Return intFontSize
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CalculateFontSize", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            If g IsNot Nothing Then g.Dispose()
            If bm IsNot Nothing Then bm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' A new Font in points is built and disposed on each measurement, so callers can pass plain
    ''' family, size and style values.
    ''' </summary>
    Private Function MeasureTextInFont(ByVal StringToCheck As String, ByVal FontToUse As FontFamily, ByVal FontSize As Single,
                                       ByVal FontStyleToUse As FontStyle, ByVal ProposedSize As Size) As Size
        Using f As New Font(FontToUse, FontSize, FontStyleToUse, GraphicsUnit.Point)
            Return TextRenderer.MeasureText(StringToCheck, f, ProposedSize)
        End Using
    End Function

    Private Function MeasureStringInFont(ByVal g As Graphics, ByVal StringToCheck As String, ByVal FontToUse As FontFamily,
                                         ByVal FontSize As Single, ByVal FontStyleToUse As FontStyle) As SizeF
        Using f As New Font(FontToUse, FontSize, FontStyleToUse, GraphicsUnit.Point)
            ' The near-unlimited layout area stops wrapping, and GenericTypographic leaves out
            ' GDI+'s default padding, which gives a tighter width than the default format.
            Return g.MeasureString(StringToCheck, f, New Drawing.SizeF(Integer.MaxValue, Integer.MaxValue), StringFormat.GenericTypographic)
        End Using
    End Function

    ''' <summary>
    ''' For example, text measured at 60 by 15 with padding 20 and 10 gives 80 by 25.
    ''' </summary>
    Public Function CalculateButtonSize(ByVal StringToCheck As String, ByVal FontToUse As Font, Horiz_PaddingToUse As Integer, Vert_PaddingToUse As Integer) As Size
        Try
            Dim SizeToReturn As Size = TextRenderer.MeasureText(StringToCheck, FontToUse)
            SizeToReturn = New Size(SizeToReturn.Width + Horiz_PaddingToUse, SizeToReturn.Height + Vert_PaddingToUse)

            Return SizeToReturn
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CalculateButtonSize", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the size of the widest regular game name, or of the widest quick game name for any
    ''' type other than Regular. A leading space is measured with each name. Ties keep the first
    ''' name, and an empty list gives 0 by 0.
    ''' </summary>
    Public Function GetLongestGameType_Size(BingoType As BingoTypes, FontToUse As Font) As Size
        Try
            Dim LongestSize As Size
            Dim sizeTemp As Size
            If BingoType = BingoTypes.Regular Then
                For Each game In RegularGameType_MySettings_StringArray
                    sizeTemp = TextRenderer.MeasureText(" " & game, FontToUse)
                    If sizeTemp.Width > LongestSize.Width Then LongestSize = sizeTemp
                Next
            Else
                For Each game In QuickGameType_MySettings_StringArray
                    sizeTemp = TextRenderer.MeasureText(" " & game, FontToUse)
                    If sizeTemp.Width > LongestSize.Width Then LongestSize = sizeTemp
                Next
            End If

            Return LongestSize
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestGameType_Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Measures without the leading space and returns the name rather than its size. The result is
    ''' an empty string when the list is empty.
    ''' </summary>
    Public Function GetLongestGameType_String(BingoType As BingoTypes, FontToUse As Font) As String
        Try
            Dim LongestSize As New SizeF
            Dim sizeTemp As SizeF
            Dim strLongestGame As String = ""
            If BingoType = BingoTypes.Regular Then
                For Each game In RegularGameType_MySettings_StringArray
                    sizeTemp = TextRenderer.MeasureText(game, FontToUse)
                    If sizeTemp.Width > LongestSize.Width Then
                        LongestSize = sizeTemp
                        strLongestGame = game
                    End If
                Next
            Else
                For Each game In QuickGameType_MySettings_StringArray
                    sizeTemp = TextRenderer.MeasureText(game, FontToUse)
                    If sizeTemp.Width > LongestSize.Width Then
                        LongestSize = sizeTemp
                        strLongestGame = game
                    End If
                Next
            End If

            Return strLongestGame
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestGameType_String", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads entries at indices 1 through 90. If any index is missing, the error is caught and
    ''' Size.Empty is returned.
    ''' </summary>
    Public Function GetLongestBingoLingo_Size(ByVal FontToUse As Font) As Size
        Try
            Dim LongestSize As Size
            Dim sizeTemp As Size
            For i As Integer = 1 To 90
                sizeTemp = TextRenderer.MeasureText(BingoLingoCollection(i), FontToUse)
                If sizeTemp.Width > LongestSize.Width Then LongestSize = sizeTemp
            Next

            Return LongestSize
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestBingoLingo_Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same scan as the size version, returning the widest entry's text. The first entry wins on
    ''' equal widths.
    ''' </summary>
    Public Function GetLongestBingoLingo_String(ByVal FontToUse As Font) As String
        Try
            Dim LongestSize As New SizeF
            Dim sizeTemp As SizeF
            Dim strLongestBLString As String = ""
            For i As Integer = 1 To 90
                sizeTemp = TextRenderer.MeasureText(BingoLingoCollection(i), FontToUse)
                If sizeTemp.Width > LongestSize.Width Then
                    LongestSize = sizeTemp
                    strLongestBLString = BingoLingoCollection(i)
                End If
            Next

            Return strLongestBLString
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestBingoLingo_String", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A leading space is measured with each colour name, matching the game type size helper.
    ''' </summary>
    Public Function GetLongestTicketColour_Size(ByVal FontToUse As Font) As Size
        Try
            Dim LongestSize As Size
            Dim sizeTemp As Size
            For Each txt In TicketColoursStringArray
                sizeTemp = TextRenderer.MeasureText(" " & txt, FontToUse)
                If sizeTemp.Width > LongestSize.Width Then LongestSize = sizeTemp
            Next

            Return LongestSize
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestTicketColour_Size", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Names are measured without the leading space. The result is an empty string when
    ''' TicketColoursStringArray is empty.
    ''' </summary>
    Public Function GetLongestTicketColour_String(ByVal FontToUse As Font) As String
        Try
            Dim LongestSize As New SizeF
            Dim sizeTemp As SizeF
            Dim strLongestColour As String = ""
            For Each txt In TicketColoursStringArray
                sizeTemp = TextRenderer.MeasureText(txt, FontToUse)
                If sizeTemp.Width > LongestSize.Width Then
                    LongestSize = sizeTemp
                    strLongestColour = txt
                End If
            Next

            Return strLongestColour
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetLongestTicketColour_String", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The bottom edge may equal Y_Height. For example, with Y_Height 400, a control at 350 with
    ''' height 50 fits, but height 51 does not.
    ''' </summary>
    Public Function IsControlWithinYHeight(ByVal Y_Height As Integer, ByVal Ctrl_Y As Integer, ByVal Ctrl_Height As Integer) As Boolean
        Try
            If Ctrl_Y + Ctrl_Height > Y_Height Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "IsControlWithinYHeight", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A TotalPatternsInGame of 1 or 2 picks those settings, and every other value, including 0 or
    ''' 4, uses the three-part amounts. Within three parts, any pattern other than 1 or 2 gets the
    ''' third amount. For example, (2,1) gives the two-part first amount and (3,5) gives the third.
    ''' </summary>
    Public Function GetCurrentPrizeMoney(ByVal TotalPatternsInGame As Integer, ByVal CurrentPatternInPlay As Integer) As Decimal
        Try
            Dim dec As Decimal = 0.00
            If TotalPatternsInGame = 1 Then
                dec = My.Settings.PrizeMoney_1PartGame_Amount
            ElseIf TotalPatternsInGame = 2 Then
                If CurrentPatternInPlay = 1 Then
                    dec = My.Settings.PrizeMoney_2PartGame_1stPart_Amount
                Else
                    dec = My.Settings.PrizeMoney_2PartGame_2ndPart_Amount
                End If
            Else
                If CurrentPatternInPlay = 1 Then
                    dec = My.Settings.PrizeMoney_3PartGame_1stPart_Amount
                ElseIf CurrentPatternInPlay = 2 Then
                    dec = My.Settings.PrizeMoney_3PartGame_2ndPart_Amount
                Else
                    dec = My.Settings.PrizeMoney_3PartGame_3rdPart_Amount
                End If
            End If
            Return dec
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetCurrentPrizeMoney", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Splits the stored prize string and returns one display string per field, in the same count
    ''' and order. Blank fields fall back to settings, zero-like markers become "0", and other
    ''' values are normalised to two decimals. The result also replaces PrizeMoney_Strings, but only
    ''' if every field parses.
    ''' </summary>
    Public Function GetPrizeMoneyStrings(ByVal pmString As String, ByVal NumberOfPatternsInThisGame As Integer, ByVal SnowballSelected As String) As String()
        Try
            Dim strsTemp() As String = Split(pmString, PrizeMoneyString_Separator)
            Dim strsToReturn(strsTemp.Length - 1) As String

            For i As Integer = 0 To strsTemp.Length - 1
                ' A blank field inside the game's pattern count takes that part's default amount.
                ' Index 3 beyond the count is the snowball slot, filled from settings only when
                ' SnowballSelected equals strYes. Any other blank field gives "0".
                If strsTemp(i) = "" Then
                    If i >= NumberOfPatternsInThisGame Then
                        If i = 3 Then
                            'snowball
                            If SnowballSelected = strYes Then
                                strsToReturn(i) = My.Settings.PrizeMoney_Snowball_Amount.ToString
                            Else
                                strsToReturn(i) = "0"
                            End If
                        Else
                            strsToReturn(i) = "0"
                        End If
                    Else
                        ' The Decimal from GetCurrentPrizeMoney is converted to text at its own
                        ' scale, not forced to two decimals.
                        strsToReturn(i) = GetCurrentPrizeMoney(NumberOfPatternsInThisGame, i + 1)
                    End If
                ElseIf strsTemp(i) = "0" Or strsTemp(i) = "." Or strsTemp(i) = ".0" Or strsTemp(i) = ".00" Or strsTemp(i) = "0." Or strsTemp(i) = "0.0" Or strsTemp(i).StartsWith("..") Then
                    strsToReturn(i) = "0"
                ElseIf strsTemp(i).StartsWith("S") Then 'added in v7 4th Sept 2020
                    ' Mid from position 2 drops the leading "S", so "S12" parses "12".
                    Dim stringvalue As String = Mid(strsTemp(i), 2)
                    If stringvalue = "0" Then
                        strsToReturn(i) = "0"
                    Else
                        ' The formatted text is converted back to Decimal, and Decimal keeps the
                        ' two-place scale. So "12" gives "12.00", and "3.456" rounds to "3.46".
                        ' Both steps use the current culture.
                        Dim decimalValue As Decimal = Decimal.Parse(stringvalue).ToString("###0.00")
                        strsToReturn(i) = decimalValue.ToString
                    End If
                Else
                    ' Text that does not parse throws here. The Catch then returns Nothing before
                    ' PrizeMoney_Strings is replaced.
                    Dim decimalValue As Decimal = Decimal.Parse(strsTemp(i)).ToString("###0.00")
                    strsToReturn(i) = decimalValue.ToString
                End If
            Next

            PrizeMoney_Strings = Nothing
            ' The shared field and the return value are the same array instance.
            PrizeMoney_Strings = strsToReturn

            Return strsToReturn
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetPrizeMoneyStrings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
