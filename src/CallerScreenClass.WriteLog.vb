' WriteLog appends rows to a per-session CSV log, but only while the CreateLogs setting is on, and
' the row it writes depends on the event name passed in. The first number called in game 1 creates
' the file, names it from the current time and writes the session header. The first number of
' every game adds a column header row and a game start row. Later calls, claims, undo and redo,
' and game or session end append rows whose leading commas line values up under those header
' columns. The calls share form state (LogFileNameString, SessionStartTime, GameStartTime,
' TotalNumbersCalled, CurrentNumber), and every branch except file creation writes only if the
' file already exists.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Math
Imports zxing

Partial Public Class CallerScreenClass
	Inherits System.Windows.Forms.Form


	Public Sub WriteLog(ByVal CallingEvent As String, Optional ByVal TicketType As String = "", Optional ByVal Winner As Boolean = False,
						Optional ByVal SnowballGame As Boolean = False, Optional ByVal SnowballWinner As Boolean = False)

		Try

			' With logging switched off, no event touches the disk, so a session that begins with
			' the setting off has no file for later events to append to.
			If My.Settings.CreateLogs = True Then

				' Event names are matched exactly; any name not listed falls through to Case Else
				' and writes nothing.
				Select Case CallingEvent

					Case "CallANumber", "CallANumberFromBlower"

						' Each game owns a block of thirteen entries (one row) in
						' SessionManagerControlsCollection, and offsets 2 to 8 pick this game's
						' settings. For game 3 the base is (3*13)-13 = 26, so entries 28 to 34 are
						' read.
						Dim CallingControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 2), Control)
						Dim SnowballMaxControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 3), Control)
						Dim LowestSerialControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 4), Control)
						Dim HighestSerialControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 5), Control)
						Dim NumberOfNumbersPickedControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 6), Control)
						Dim TicketChecksControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 7), Control)
						Dim BingoTypeControl As Control = DirectCast(SessionManagerControlsCollection(((SessionManagerGameNumber * 13) - 13) + 8), Control)
						Dim TodayDate As String

						' The file is created only on the first number of game 1. If a session
						' begins at a later game, LogFileNameString keeps its old value, and the
						' FileExists checks below decide whether anything is written.
						If (SessionManagerGameNumber = 1 And TotalNumbersCalled = 1) Then

							' The name runs from day to second, so each session normally gets a
							' new file; the later branches rebuild the same path from this field.
							LogFileNameString = Date.Now.ToString("dd-MM-yyyy-HH-mm-ss")
							TodayDate = Date.Now.ToShortDateString
							SessionStartTime = RoundTime()

							' Append is False here, so a file with the same name is overwritten;
							' every other write passes True and appends.
							My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv",
															"""" _
															& TodayDate _
															& """" & vbCrLf _
															& """Session Started: " _
															& SessionStartTime.ToString("HH:mm:ss") _
															& """" & vbCrLf,
															False, System.Text.Encoding.Default)

						End If

						' This holds for each game: its first called number writes the header row
						' and the game start row instead of a plain number row.
						If TotalNumbersCalled = 1 Then

							If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

								Dim EquipmentUsed As String = ""
								Dim TicketCategory As String = ""
								Dim AssignedPrizeMoney As String = ""
								Dim i%

								' NextGameButton and ExitButton later subtract this value to get
								' the game length.
								GameStartTime = RoundTime()

								' The header starts with an empty column so that column 1 can hold
								' row labels such as "Game Started" and "Game Ended".
								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",""Game No.""," _
																	& """Bingo Type""," _
																	& """Game Type""," _
																	& """Ticket Colour""," _
																	& """Snowball""," _
																	& """Snowball Max. Calls""," _
																	& """Lowest S/N""," _
																	& """Highest S/N""," _
																	& """Numbers Picked""," _
																	& """S/N Checked""," _
																	& """Winning Ticket""," _
																	& """Winning Number""," _
																	& """Total Called""," _
																	& """Snowball Won""," _
																	& """Numbers Selected by""," _
																	& """Ticket Type""," _
																	& """Allow Late Claims""," _
																	& """Prize Money (S = Snowball Jackpot)""," _
																	& vbCrLf,
																	True, System.Text.Encoding.Default)

								' The text goes under the "Numbers Selected by" column (column 16)
								' of the start row.
								If My.Settings.UseBlower = True Then

									EquipmentUsed = "Other equipment"

								Else

									EquipmentUsed = "Software"

								End If

								' Setting codes 1, 2 and 3 map to named categories; any other
								' value, including 0, is logged as "Other".
								If My.Settings.PlayingRegularBingo = True Then

									If My.Settings.TicketType_RegularBingo = 1 Then

										TicketCategory = "Software Printed"

									ElseIf My.Settings.TicketType_RegularBingo = 2 Then

										TicketCategory = "Purchased"

									ElseIf My.Settings.TicketType_RegularBingo = 3 Then

										TicketCategory = "User Input"

									Else

										TicketCategory = "Other"

									End If

								Else

									If My.Settings.TicketType_QuickBingo = 1 Then

										TicketCategory = "Software Printed"

									ElseIf My.Settings.TicketType_QuickBingo = 2 Then

										TicketCategory = "Purchased"

									ElseIf My.Settings.TicketType_QuickBingo = 3 Then

										TicketCategory = "User Input"

									Else

										TicketCategory = "Other"

									End If
								End If

								If My.Settings.PrizeMoney_Enabled = True Then

									' Every entry but the last is a prize amount followed by ':',
									' and the last entry is the snowball jackpot with an "S"
									' prefix. With symbol "£" and strings {"5","0","20"}, the loop
									' adds "£5:£0.00:" and the jackpot step adds "S£20". Only "0"
									' is expanded to "0.00"; any other text is written as stored.
									For i = 0 To PrizeMoney_Strings.Length - 2

										If PrizeMoney_Strings(i) = "0" Then

											AssignedPrizeMoney &= My.Settings.CurrencySymbol & "0.00" & ":"

										Else

											AssignedPrizeMoney &= My.Settings.CurrencySymbol & PrizeMoney_Strings(i) & ":"

										End If

									Next

									'Add snowball jackpot to the amount....

									If PrizeMoney_Strings(PrizeMoney_Strings.Length - 1) = "0" Then

										AssignedPrizeMoney &= "S" & My.Settings.CurrencySymbol & "0.00"

									Else

										AssignedPrizeMoney &= "S" & My.Settings.CurrencySymbol & PrizeMoney_Strings(PrizeMoney_Strings.Length - 1)

									End If

								Else

									AssignedPrizeMoney = "N/A"

								End If

								' Column 1 holds the start time and column 2 the game number.
								' Columns 3 to 9 get the Text of the controls at offsets 2 to 8 in
								' that order, and column 10 gets the first called number. Columns
								' 11 to 15 are left empty, and columns 16 to 19 hold equipment,
								' ticket category, late claims and prize money.
								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """Game Started: " & GameStartTime.ToString("HH:mm:ss") & """,""" & SessionManagerGameNumber & """,""" & CallingControl.Text & """,""" & SnowballMaxControl.Text & """,""" & LowestSerialControl.Text & """,""" & HighestSerialControl.Text & """,""" & NumberOfNumbersPickedControl.Text & """,""" & TicketChecksControl.Text & """,""" & BingoTypeControl.Text & """,""" & CurrentNumber & """,,,,,,""" & EquipmentUsed & """,""" & TicketCategory & """,""" & My.Settings.AllowLateClaims.ToString & """,""" & AssignedPrizeMoney & """," & vbCrLf, True, System.Text.Encoding.Default)

							End If

						Else

							If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

								' Nine leading commas put each later called number in column 10,
								' the same column as the first number on the game start row.
								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,""" & CurrentNumber & """," & vbCrLf, True, System.Text.Encoding.Default)

							End If

						End If

					' Only games whose ticket type is "Other" write a row here; any other
					' TicketType value leaves the log unchanged.
					Case "GoodCallButton"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							If TicketType = "Other" Then

								If SnowballGame = False Then

									' Ten leading commas put "N/A" in column 11 and "Not verified"
									' in column 12, then the current number in column 13 and the
									' call count in column 14.
									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """," & vbCrLf, True, System.Text.Encoding.Default)

								Else

									' SnowballWinner is read only for snowball games. It fills
									' column 15 ("Snowball Won") with Yes or No, and for
									' non-snowball games that column stays empty.
									If SnowballWinner = False Then

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""No""" & vbCrLf, True, System.Text.Encoding.Default)

									Else

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""Yes""" & vbCrLf, True, System.Text.Encoding.Default)

									End If

								End If

							End If

						End If

					' The serial number comes straight from SerialNoInputTextbox.Text, so it must
					' still hold the checked ticket's serial when this is called.
					Case "CheckTicket"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							' A losing ticket logs only its serial and "No". Columns 13 and 14
							' stay empty because no winning number or count applies.
							If Winner = False Then

								If SnowballGame = False Then

									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""" & SerialNoInputTextbox.Text & """,""No""," & vbCrLf, True, System.Text.Encoding.Default)

								Else

									' The extra ",," skips columns 13 and 14, so this "No" lands
									' in column 15 ("Snowball Won").
									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""" & SerialNoInputTextbox.Text & """,""No""," & ",,""No""" & vbCrLf, True, System.Text.Encoding.Default)

								End If

							Else

								If SnowballGame = False Then

									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""" & SerialNoInputTextbox.Text & """,""Yes""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """," & vbCrLf, True, System.Text.Encoding.Default)

								Else

									If SnowballWinner = False Then

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""" & SerialNoInputTextbox.Text & """,""Yes""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""No""" & vbCrLf, True, System.Text.Encoding.Default)

									Else

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""" & SerialNoInputTextbox.Text & """,""Yes""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""Yes""" & vbCrLf, True, System.Text.Encoding.Default)

									End If

								End If

							End If

						End If

					' For "Other" tickets this writes the same unverified-winner row as
					' GoodCallButton and writes no "Game Ended" line; the other ticket types close
					' the game with end time and length.
					Case "NextGameButton"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							If TicketType = "Other" Then

								If SnowballGame = False Then

									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """," & vbCrLf, True, System.Text.Encoding.Default)

								Else

									If SnowballWinner = False Then

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""No""" & vbCrLf, True, System.Text.Encoding.Default)

									Else

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""Yes""" & vbCrLf, True, System.Text.Encoding.Default)

									End If

								End If

							Else

								Dim TodaysDate_End As Date = RoundTime()
								Dim TotalGameTime As TimeSpan

								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """Game Ended: " & TodaysDate_End.ToString("HH:mm:ss") & """," & vbCrLf, True, System.Text.Encoding.Default)

								' The TimeSpan is written in its default format. A start of
								' 19:30:00 and an end of 19:52:00 give "Game Length: 00:22:00".
								TotalGameTime = TodaysDate_End.Subtract(GameStartTime)

								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """" & String.Format("Game Length: {0}", TotalGameTime) & """," & vbCrLf & vbCrLf, True, System.Text.Encoding.Default)

							End If

						End If

					' This matches NextGameButton, except that for ticket types other than "Other"
					' it also writes the session end time and length.
					Case "ExitButton"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							If TicketType = "Other" Then

								If SnowballGame = False Then

									My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """," & vbCrLf, True, System.Text.Encoding.Default)

								Else

									If SnowballWinner = False Then

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""No""" & vbCrLf, True, System.Text.Encoding.Default)

									Else

										My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,,""N/A"",""Not verified""," & """" & CurrentNumber & """,""" & TotalNumbersCalled & """,""Yes""" & vbCrLf, True, System.Text.Encoding.Default)

									End If

								End If

							Else

								Dim TodaysDate_End As Date = RoundTime()
								Dim TotalGameTime As TimeSpan

								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """Game Ended: " & TodaysDate_End.ToString("HH:mm:ss") & """," & vbCrLf, True, System.Text.Encoding.Default)

								TotalGameTime = TodaysDate_End.Subtract(GameStartTime)

								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """" & String.Format("Game Length: {0}", TotalGameTime) & """," & vbCrLf & vbCrLf, True, System.Text.Encoding.Default)

								' TotalGameTime is reused here to hold the session length,
								' measured from SessionStartTime. After a CacheSetupScreen
								' restart, that means from the restart time.
								TotalGameTime = TodaysDate_End - SessionStartTime

								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """Session Ended: " & TodaysDate_End.ToString("HH:mm:ss") & """" & vbCrLf, True, System.Text.Encoding.Default)
								My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """" & String.Format("Session Length: {0}", TotalGameTime) & """," & vbCrLf, True, System.Text.Encoding.Default)

							End If

						End If

					' The restart is appended to the existing file rather than starting a new one.
					' Both start times are reset, so later game and session lengths are counted
					' from the restart.
					Case "CacheSetupScreen"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							Dim TodayDate_restart As String

							SessionStartTime = RoundTime()
							TodayDate_restart = Date.Now.ToShortDateString

							My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", _
															vbCrLf & """" _
															& TodayDate_restart _
															& """" & vbCrLf & """** Session Re-started ** " _
															& SessionStartTime.ToString("HH:mm:ss") _
															& """" & vbCrLf,
															True, System.Text.Encoding.Default)

							GameStartTime = RoundTime()
							My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", """** Game Re-started ** " & GameStartTime.ToString("HH:mm:ss") & """" & vbCrLf, True, System.Text.Encoding.Default)
						End If

					Case "UndoButton"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							' The undo marker goes in column 10 beside the called numbers and uses
							' CurrentNumber as it is when this runs, so the caller decides whether
							' that is the number before or after the undo.
							My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,""Undo " & CurrentNumber & """," & vbCrLf, True, System.Text.Encoding.Default)

						End If

					Case "RedoButton"

						If My.Computer.FileSystem.FileExists(PathToLogs & "\" & LogFileNameString & ".csv") Then

							My.Computer.FileSystem.WriteAllText(PathToLogs & "\" & LogFileNameString & ".csv", ",,,,,,,,,""Redo " & CurrentNumber & """," & vbCrLf, True, System.Text.Encoding.Default)

						End If

					Case Else

				End Select

			End If

		Catch ex As Exception

			' Any failure, such as a file error, a failed cast or a bad index, is shown in a
			' message box and then swallowed. The caller carries on, and the row for that event is
			' missing from the log.
			MessageBox.Show(ex.Message, "WriteLog", MessageBoxButtons.OK, MessageBoxIcon.Information)

		End Try

	End Sub

End Class
