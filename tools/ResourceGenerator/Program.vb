Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq

''' <summary>
''' Writes the Resources.resx that the build compiles: the committed one, its linked files given
''' full paths, with the four ticket series added. The series are too large to commit. Each is
''' drawn from its own fixed seed, so a serial gives the same ticket on every machine and build.
''' Usage: ResourceGenerator committed.resx output.resx
''' </summary>
Module Program

    Private State As ULong

    Sub Main(args As String())
        Dim resx = XDocument.Load(args(0))
        Dim folder = Path.GetDirectoryName(Path.GetFullPath(args(0)))
        For Each entry In resx.Root.Elements("data")
            If CStr(entry.Attribute("type")) Like "System.Resources.ResXFileRef*" Then
                entry.Element("value").Value = Path.Combine(folder, entry.Element("value").Value)
            End If
        Next
        ' Record k holds serial k: the skipped lead characters, the five-digit serial, the cells.
        AddSeries(resx, "RegularData_30000Tickets", "R", 30000, 90, 90301)
        AddSeries(resx, "QuickData_30000Tickets", "Q", 30000, 80, 80302)
        AddSeries(resx, "_90NumberETData", "P", 16800, 90, 90303)
        AddSeries(resx, "_80NumberETData", "P80", 1995, 80, 80304)
        ' Entitize keeps the carriage returns of the texts, which Save alone would drop on Linux.
        Using writer = XmlWriter.Create(args(1), New XmlWriterSettings With {.NewLineHandling = NewLineHandling.Entitize})
            resx.Save(writer)
        End Using
    End Sub

    Private Sub AddSeries(resx As XDocument, name As String, lead As String, count As Integer, balls As Integer, seed As ULong)
        State = seed
        Dim text As New StringBuilder
        For serial = 1 To count
            text.Append(lead).Append(serial.ToString("00000")).Append(If(balls = 90, Ticket90(), Ticket80()))
        Next
        resx.Root.Add(New XElement("data", New XAttribute("name", name), New XElement("value", text.ToString())))
    End Sub

    ''' <summary>
    ''' Three rows of nine cells, top row first, with five numbers in each row. Column 1 holds
    ''' 1-9, columns 2-8 their decade, column 9 holds 80-90, rising down the column; "00" is empty.
    ''' </summary>
    Private Function Ticket90() As String
        Dim cells(2, 8) As Integer
        For row = 0 To 2
            For Each column In Draw(0, 8, 5)
                cells(row, column) = -1
            Next
        Next
        For column = 0 To 8
            Dim c = column
            Dim rows = Enumerable.Range(0, 3).Where(Function(r) cells(r, c) = -1).ToList()
            Dim numbers = Draw(If(column = 0, 1, column * 10), If(column = 8, 90, column * 10 + 9), rows.Count)
            numbers.Sort()
            For i = 0 To rows.Count - 1
                cells(rows(i), column) = numbers(i)
            Next
        Next
        Dim text As New StringBuilder
        For Each number In cells
            text.Append(number.ToString("00"))
        Next
        Return text.ToString()
    End Function

    ''' <summary>
    ''' Four rows, each with its red (1-20), yellow (21-40), blue (41-60) and white (61-80) cell.
    ''' </summary>
    Private Function Ticket80() As String
        Dim colours = Enumerable.Range(0, 4).Select(Function(c) Draw(c * 20 + 1, c * 20 + 20, 4)).ToList()
        Dim text As New StringBuilder
        For row = 0 To 3
            For Each colour In colours
                text.Append(colour(row).ToString("00"))
            Next
        Next
        Return text.ToString()
    End Function

    ''' <summary>
    ''' Draws count different numbers from first to last, in the order drawn.
    ''' </summary>
    Private Function Draw(first As Integer, last As Integer, count As Integer) As List(Of Integer)
        Dim pool = Enumerable.Range(first, last - first + 1).ToList()
        Dim drawn As New List(Of Integer)
        For i = 1 To count
            Dim k = Roll(pool.Count)
            drawn.Add(pool(k))
            pool.RemoveAt(k)
        Next
        Return drawn
    End Function

    ''' <summary>
    ''' xorshift64, so the numbers do not depend on the runtime's own random generator.
    ''' </summary>
    Private Function Roll(n As Integer) As Integer
        State = State Xor (State << 13)
        State = State Xor (State >> 7)
        State = State Xor (State << 17)
        Return CInt(State Mod CULng(n))
    End Function

End Module
