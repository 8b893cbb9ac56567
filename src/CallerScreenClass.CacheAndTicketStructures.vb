' Saves the current game's state to a one-line cache file, and declares value types for tickets of
' two layouts. UpdateTheCache reads shared form fields (identifiers, game part, log pointer, the
' called, stopped and winning numbers, total and log file name) and joins them with pipes. The
' structures only hold per-line cell numbers, marked flags and marked counts.
Imports System.Drawing.Printing

Partial Public Class CallerScreenClass
    Inherits Form


    ''' <summary>
    ''' Field order is: session and game number with no separator between them, then game part, log
    ''' pointer, called, stopped and winning numbers, total called, and log file name. A reader must
    ''' split on the pipe in this order.
    ''' </summary>
    Private Sub UpdateTheCache()

        Try
            Dim BuildLine As String
            Dim NextGamePart As Int32

            BuildLine = CacheSessionManagerString & CacheGameNumberString & "|"
            BuildLine = BuildLine & CacheGamePart.ToString & "|"
            BuildLine = BuildLine & NumbersCalledLogPointer.ToString & "|"
            ' The loops run from 1 to Count, so these collections are indexed from 1. Each number
            ' is padded to two digits so a field can be cut into fixed pairs; for example, 7 then
            ' 42 gives 0742.
            For NextGamePart = 1 To NumbersBeenCalled.Count
                If CInt(NumbersBeenCalled(NextGamePart)) < 10 Then
                    BuildLine = BuildLine & "0" & NumbersBeenCalled(NextGamePart).ToString
                Else
                    BuildLine = BuildLine & NumbersBeenCalled(NextGamePart).ToString
                End If
            Next
            BuildLine = BuildLine & "|"
            If GameStoppedNumbers.Count >= 1 Then
                For NextGamePart = 1 To GameStoppedNumbers.Count
                    If CInt(GameStoppedNumbers(NextGamePart)) < 10 Then
                        BuildLine = BuildLine & "0" & GameStoppedNumbers(NextGamePart).ToString
                    Else
                        BuildLine = BuildLine & GameStoppedNumbers(NextGamePart).ToString
                    End If
                Next
            End If
            BuildLine = BuildLine & "|"
            If WinningNumbers.Count >= 1 Then
                For NextGamePart = 1 To WinningNumbers.Count
                    If CInt(WinningNumbers(NextGamePart)) < 10 Then
                        BuildLine = BuildLine & "0" & WinningNumbers(NextGamePart).ToString
                    Else
                        BuildLine = BuildLine & WinningNumbers(NextGamePart).ToString
                    End If
                Next
            End If
            BuildLine = BuildLine & "|" & TotalNumbersCalled.ToString
            BuildLine = BuildLine & "|" & LogFileNameString

            ' False means overwrite, so each write replaces the whole file with the latest
            ' snapshot.
            My.Computer.FileSystem.WriteAllText(PathToCache & "\lastcache.lbc", BuildLine, False)

        Catch ex As Exception
            ' The error is shown and swallowed, so the cache may stay stale.
            MessageBox.Show(ex.Message, "UpdateTheCache", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' In a new instance, the array fields are Nothing and must be allocated before indexing. Flags
    ''' exist per colour line and per position line, and the counts are separate from the flags, so
    ''' marking a cell means updating the counts too.
    ''' </summary>
    Public Structure Ticket80Structure

        Public SerialNumber As Int32

        Public RedLineCellNumbers() As Byte
        Public YellowLineCellNumbers() As Byte
        Public BlueLineCellNumbers() As Byte
        Public WhiteLineCellNumbers() As Byte

        Public WhichCellsMarkedOnRedLine() As Boolean
        Public WhichCellsMarkedOnYellowLine() As Boolean
        Public WhichCellsMarkedOnBlueLine() As Boolean
        Public WhichCellsMarkedOnWhiteLine() As Boolean

        Public WhichCellsMarkedOnTopLine() As Boolean
        Public WhichCellsMarkedOnSecondLine() As Boolean
        Public WhichCellsMarkedOnThirdLine() As Boolean
        Public WhichCellsMarkedOnBottomLine() As Boolean

        Public HowManyCellsMarkedOnRedLine As Int32
        Public HowManyCellsMarkedOnYellowLine As Int32
        Public HowManyCellsMarkedOnBlueLine As Int32
        Public HowManyCellsMarkedOnWhiteLine As Int32

        Public HowManyCellsMarkedOnTopLine As Int32
        Public HowManyCellsMarkedOnSecondLine As Int32
        Public HowManyCellsMarkedOnThirdLine As Int32
        Public HowManyCellsMarkedOnBottomLine As Int32

    End Structure

    ''' <summary>
    ''' This follows the same pattern with three lines, and its arrays also need allocating.
    ''' </summary>
    Public Structure Ticket90Structure

        Public SerialNumber As Int32

        Public TopLineCellNumbers() As Byte
        Public MiddleLineCellNumbers() As Byte
        Public BottomLineCellNumbers() As Byte

        Public WhichCellsMarkedOnTopLine() As Boolean
        Public WhichCellsMarkedOnMiddleLine() As Boolean
        Public WhichCellsMarkedOnBottomLine() As Boolean

        Public HowManyCellsMarkedOnTopLine As Int32
        Public HowManyCellsMarkedOnMiddleLine As Int32
        Public HowManyCellsMarkedOnBottomLine As Int32

    End Structure

End Class
