' Tallies one verified ticket into counters by how many numbers it still needs, but only when its
' serial number lies in one of two in-play serial ranges. When FAWN_Offset is positive, the serial
' must also fall inside one of the sheets walked from the start of either range; otherwise the
' method returns without counting. Tickets needing one number and winning tickets are also
' recorded by serial in collections.
Partial Public Class CallerScreenClass
    Inherits Form

    Public Sub AutoVerify_UpdateVariables(ByVal NumbersStillRequiredToWin As Integer, ByVal SerialNumber As Integer)
        Try
            ' The range test uses non-short-circuiting And/Or, so all four bounds are always
            ' compared.
            If (SerialNumber >= LowestSerialNumberInPlay And SerialNumber <= HighestSerialNumberInPlay) Or (SerialNumber >= LowestSerialNumber2InPlay And SerialNumber <= HighestSerialNumber2InPlay) Then
                If FAWN_Offset > 0 Then
                    Dim FAWN_Adjusted_SerialNumber_Found As Boolean = False

                    ' Each sheet spans six serials, so a range of 100 to 135 gives 36 / 6 = 6
                    ' sheets.
                    Dim NumberOfSheets1 As Integer = CInt((HighestSerialNumberInPlay - LowestSerialNumberInPlay + 1) / 6)
                    Dim NumberOfSheets2 As Integer = CInt((HighestSerialNumber2InPlay - LowestSerialNumber2InPlay + 1) / 6)

                    Dim EndNonAdjustedSheets As Integer = 0
                    Dim EndNonAdjustedSheets2 As Integer = 0

                    If NumberOfSheets1 > 1 Then
                        If (NumberOfSheets1 Mod 2 = 0) Then
                            EndNonAdjustedSheets = CInt(NumberOfSheets1 / 2)
                        Else
                            EndNonAdjustedSheets = CInt((NumberOfSheets1 - 1) / 2)
                        End If
                    End If

                    ' After this subtraction ceil(n / 2) sheets remain to be walked: 6 becomes 3,
                    ' and 7 becomes 4.
                    NumberOfSheets1 -= EndNonAdjustedSheets

                    Dim Start As Integer = LowestSerialNumberInPlay
                    Dim Eend As Integer = Start + 5

                    For i As Integer = 1 To NumberOfSheets1
                        If SerialNumber >= Start And SerialNumber <= Eend Then
                            FAWN_Adjusted_SerialNumber_Found = True
                            Exit For
                        End If
                        ' The next sheet starts FAWN_Offset + 1 past the previous end. With low
                        ' 100 and offset 6, the walked sheets are 100–105, 112–117 and 124–129, so
                        ' 113 matches and 108 does not.
                        Start = Convert.ToInt32(Convert.ToDecimal(Eend) + FAWN_Offset + 1)
                        Eend = Start + 5
                    Next

                    ' The second range is walked only when the first found no match, using the
                    ' same halving and stepping.
                    If FAWN_Adjusted_SerialNumber_Found = False Then
                        If NumberOfSheets2 > 1 Then
                            If (NumberOfSheets2 Mod 2 = 0) Then
                                EndNonAdjustedSheets2 = CInt(NumberOfSheets2 / 2)
                            Else
                                EndNonAdjustedSheets2 = CInt((NumberOfSheets2 - 1) / 2)
                            End If
                        End If

                        NumberOfSheets2 -= EndNonAdjustedSheets2

                        Dim Start2 As Integer = LowestSerialNumber2InPlay
                        Dim Eend2 As Integer = Start2 + 5

                        For i As Integer = 1 To NumberOfSheets2
                            If SerialNumber >= Start2 And SerialNumber <= Eend2 Then
                                FAWN_Adjusted_SerialNumber_Found = True
                                Exit For
                            End If
                            Start2 = Convert.ToInt32(Convert.ToDecimal(Eend2) + FAWN_Offset + 1)
                            Eend2 = Start2 + 5
                        Next
                    End If

                    ' A serial that is in range but outside every walked sheet is not counted.
                    If FAWN_Adjusted_SerialNumber_Found = False Then Exit Sub
                End If

                ' Any value of five or more shares one counter, and a negative value matches no
                ' case, so nothing is counted for it.
                Select Case NumbersStillRequiredToWin
                    Case Is >= 5
                        FiveOrMoreNeeded += 1

                    Case 4
                        FourNeeded += 1

                    Case 3
                        ThreeNeeded += 1

                    Case 2
                        TwoNeeded += 1

                    Case 1
                        OneNeeded += 1
                        ' The counter is raised before Add, so if Add throws, the count stays
                        ' raised while the serial is missing from the collection.
                        OneNumberNeededTickets.Add(SerialNumber, CStr(SerialNumber))

                    Case 0
                        ZeroNeeded += 1
                        WinningTickets.Add(SerialNumber, CStr(SerialNumber))

                End Select
            End If

        Catch ex As Exception
            ' Any failure is shown to the user and then swallowed, so the caller never sees it.
            MessageBox.Show(ex.Message, "AutoVerify_UpdateVariables", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class 'MY CALLERSCREEN CLASS
