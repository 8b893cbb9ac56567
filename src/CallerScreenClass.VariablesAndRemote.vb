' This part of the caller screen form keeps a control being edited in the layout editor inside its
' container and shows its position, size and font. It also cycles the current game label between
' the game name, prize and snowball amounts on a timer, and paints the previous number label,
' adding a coloured ball when regular bingo is not being played. It maps text commands read from
' the Bluetooth serial port onto the form's button handlers and sends control visibility back to
' the remote. Shared state includes CurrentMouseLocation, GameLabelInfo_State, AllCallerScreens
' and BlueToothSerialPort, and every write to the port first requires IsOpen and CDHolding.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Linq.Expressions
Imports System.Security.Policy
Imports System.Threading
Imports System.Timers
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports DirectShowLib
Imports DalreLio.PublicVariablesModule


Partial Public Class CallerScreenClass
    Inherits Form

#Region " Form Variables "

#Region " Automatic Calling Button Global Variables "

#End Region

#Region " Game Change Timer Global Variables "

#End Region

#Region " Game Label general Variables "
    ' Used to indicate what is being displayed in the CurrentGameLabel
#End Region

#End Region

#Region " Layout Creator Variables and Subroutines "

    ''' <summary>
    ''' Shrinks an AutoSize control's font one point at a time until the control is strictly smaller
    ''' than its parent's client area, clamps its position inside that area, nudges
    ''' CurrentMouseLocation by one pixel for each edge it clamps, then refreshes the information
    ''' text through Editor_GetInfo so the text shows the final values.
    ''' </summary>
    Private Sub Editor_UpdatePosition(ByVal NewCtrl As Control, ByVal newFontDialog As FontDialog)

        Try
            ' The parent's client size is read once before the loops, because only the control's
            ' size changes as the font shrinks.
            Dim cR_Height = newCtrl.Parent.ClientRectangle.Height
            Dim cR_Width = newCtrl.Parent.ClientRectangle.Width

            ' Only AutoSize controls go through the shrink loops, because those loops rely on the
            ' control's size following its font.
            If newCtrl.AutoSize Then
                If newCtrl.Height >= cR_Height Then
                    ' Example: parent client height 100 and control height 104 at size 20 gives
                    ' sizes 19, 18 and so on, stopping at the first size whose height is below
                    ' 100.
                    Do
                        newCtrl.Font = New Font(newCtrl.Font.FontFamily, newCtrl.Font.Size - 1, newCtrl.Font.Style)
                    Loop Until newCtrl.Height < cR_Height
                    ' Keeps the font dialog in step with the reduced font, so it offers the size
                    ' that was actually applied.
                    newFontDialog.Font = newCtrl.Font
                    MessageBox.Show("The font (Or font size) you used caused the height of the " & newCtrl.Name & " control to exceed the height of it's container." & vbNewLine &
                                    "The font size for the " & newCtrl.Name & " control has been reduced to make it fit.", "Font size too large", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' After the height fix the control is moved near the top of its container.
                    newCtrl.Top = 1
                End If

                ' The width check runs on the font already reduced by the height step, so both
                ' dimensions end up fitting.
                If newCtrl.Width >= cR_Width Then
                    Do
                        newCtrl.Font = New Font(newCtrl.Font.FontFamily, newCtrl.Font.Size - 1, newCtrl.Font.Style)
                    Loop Until newCtrl.Width < cR_Width
                    newFontDialog.Font = newCtrl.Font
                    MessageBox.Show("The font (or font size) you used caused the width of the " & newCtrl.Name & " control to exceed the width of it's container." &
                                    vbNewLine & "The font size for the " & newCtrl.Name & " control has been reduced to make it fit.", "Font size too large",
                                     MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' After the width fix the control is moved near the left edge of its
                    ' container.
                    newCtrl.Left = 1
                End If
            End If

            ' If the new Left position of the control is less than the parent container's left position
            If (newCtrl.Left + newCtrl.Parent.ClientRectangle.Left) < (newCtrl.Parent.ClientRectangle.Left) Then
                ' Set the left of the control to the parent container's left position,
                newCtrl.Left = newCtrl.Parent.ClientRectangle.Left
                ' and send the mouse to the same left position by subtracting 1 to CurrentMouseLocation.X
                CurrentMouseLocation.X -= 1
            End If


            ' If the new Left position of the control is more than the right side of the the parent container
            If ((newCtrl.Left + newCtrl.Width) > (newCtrl.Parent.ClientRectangle.Right - newCtrl.Parent.ClientRectangle.Left)) Then
                ' Set the left position of the control to the Right of the Parent container minus the width of the control
                newCtrl.Left = (newCtrl.Parent.ClientRectangle.Right - newCtrl.Width)
                ' and send the mouse to the same left position by adding 1 to CurrentMouseLocation.X
                CurrentMouseLocation.X += 1
            End If

            ' If the new Top position of the control is less than the parent container's top position
            If (newCtrl.Top + newCtrl.Parent.ClientRectangle.Top) < (newCtrl.Parent.ClientRectangle.Top) Then
                ' Set the top of the control tp the parent container's top position 
                newCtrl.Top = newCtrl.Parent.ClientRectangle.Top
                ' and send the mouse to the same top position by subtracting 1 to CurrentMouseLocation.Y
                CurrentMouseLocation.Y -= 1
            End If

            ' If the new top position of the control is beyond the bottom of the parent container
            If (newCtrl.Top + newCtrl.Height) > (newCtrl.Parent.ClientRectangle.Bottom - newCtrl.Parent.ClientRectangle.Top) Then
                ' Set the top position of the control to the Bottom of the Parent container minus the heigt of the control
                newCtrl.Top = (newCtrl.Parent.ClientRectangle.Bottom - newCtrl.Height)
                ' and send the mouse to the same top position by adding 1 to CurrentMouseLocation.Y
                CurrentMouseLocation.Y += 1
            End If
            ' FlashBoard controls pass their first child as well, so the information text also
            ' shows that child's font on a Letter Font line.
            If newCtrl.Name.StartsWith("FlashBoard") Then
                Editor_GetInfo(newCtrl, newCtrl.Controls(0))
            Else
                Editor_GetInfo(newCtrl)
            End If

        Catch ex As Exception
            ' Any exception, including one from creating a Font, is shown in a message box and not
            ' passed on to the caller.
            MessageBox.Show(ex.Message, "Editor_UpdatePosition", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the control's left, top, width and height in form fields, then builds a multi-line
    ''' text holding the name, position, size and font, e.g. "[X Pos = 10,  Y Pos = 5]" and "[Width
    ''' = 200,  Height = 40]".
    ''' </summary>
    Private Sub Editor_GetInfo(sender As Control, Optional ByVal secondControl As Control = Nothing)
        Dim FontString As String
        Dim newString As String
        Try

            ' These values go into fields instead of locals, so they stay available after the call
            ' returns.
            LayoutEditor_XPos = sender.Left
            LayoutEditor_YPos = sender.Top
            CtrlWidth = sender.Width
            CtrlHeight = sender.Height
            With sender.Font
                FontString = .Name & ",  Font Size = " & CStr(.Size) & ",  Font Style = " & .Style.ToString
            End With

            ' An optional second control adds its font on its own line inside the same Font
            ' bracket.
            If secondControl IsNot Nothing Then
                With secondControl.Font
                    FontString = FontString & vbNewLine & "Letter Font = " & .Name & ",  Font Size = " & CStr(.Size) & ",  Font Style = " & .Style.ToString
                End With
            End If

            newString = sender.Name
            ' The text always goes to the information box of the first screen in AllCallerScreens,
            ' whichever screen owns the edited control.
            AllCallerScreens(0).LayoutEditorInformationTextBox.Text = newString & vbNewLine & "[X Pos = " & CStr(LayoutEditor_XPos) & ",  Y Pos = " &
                                                       CStr(LayoutEditor_YPos) & "]" & vbNewLine & "[Width = " & CStr(CtrlWidth) & ",  Height = " & CStr(CtrlHeight) &
                                                       "]" & vbNewLine & "[Font = " & FontString & "]"
            ' Refresh repaints the box at once, so it keeps up while the control is being moved.
            AllCallerScreens(0).LayoutEditorInformationTextBox.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Editor_GetInfo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Advances a three-step cycle kept in GameLabelInfo_State. State 1 shows the prize, state 2
    ''' shows the snowball, and any other value shows the game name from the label's Tag and resets
    ''' to 1. A full house game whose snowball amount is above zero cycles name, prize, snowball;
    ''' every other game skips from prize back to name.
    ''' </summary>
    Private Sub GameLabelInfoChangeTimer_Tick(sender As Object, e As EventArgs) Handles GameLabelInfoChangeTimer.Tick

        Dim displayText As String
        Dim regularFH As Boolean

        Try

            displayText = CurrentGameLabel.Tag.ToString
            regularFH = CurrentGameLabel.Tag.ToString = My.Settings.strFullHouse Or CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare

            Dim prizeSelected As Byte

            If GameLabelInfo_State = 1 Then ' Show Prize Money

                ' CacheGamePart selects the prize entry, and values of 10 or more keep only their
                ' first digit, e.g. 23 becomes 2.
                prizeSelected = CacheGamePart
                If prizeSelected > 9 Then prizeSelected = CByte(Strings.Left(CStr(prizeSelected), 1))
                ' Prize entries are indexed from zero, so part 3 reads PrizeMoney_Strings(2).
                displayText = My.Settings.strPrize & " " & My.Settings.CurrencySymbol & PrizeMoney_Strings(prizeSelected - 1)

                ' Index 3 holds the snowball amount. A snowball of zero makes the state jump by 2,
                ' which reaches the Else branch on the next tick and skips the snowball text.
                If (CurrentGameLabel.Tag.ToString = My.Settings.strFullHouse AndAlso CDec(PrizeMoney_Strings(3)) > 0) _
                            Or (CurrentGameLabel.Tag.ToString = My.Settings.strFullHouseFreeSquare AndAlso CDec(PrizeMoney_Strings(3)) > 0) Then
                    GameLabelInfo_State += 1
                Else
                    GameLabelInfo_State += 2
                End If


            ElseIf GameLabelInfo_State = 2 Then ' Show Snowball Prize Money

                ' The snowball number in brackets is taken from the setting for the bingo type
                ' being played.
                If My.Settings.PlayingRegularBingo Then
                    displayText = My.Settings.strSnowball & " " & My.Settings.CurrencySymbol & PrizeMoney_Strings(3) &
                                  " (" & My.Settings.RegularSnowballNumber.ToString & ")"
                Else
                    displayText = My.Settings.strSnowball & " " & My.Settings.CurrencySymbol & PrizeMoney_Strings(3) &
                        " (" & My.Settings.QuickSnowballNumber.ToString & ")"
                End If

                GameLabelInfo_State += 1

            Else
                displayText = CurrentGameLabel.Tag.ToString()
                GameLabelInfo_State = 1

            End If

            ' Every caller screen gets the same text, so all displays show the same step of the
            ' cycle.
            For Each item As CallerScreenClass In AllCallerScreens
                item.CurrentGameLabel.Text = displayText
                item.CurrentGameLabel.Refresh()
            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message, "GameLabelInfoChangeTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End Try

    End Sub

    ''' <summary>
    ''' Draws the number stored in the label's Tag, centred, using a brush set up here. When regular
    ''' bingo is not being played and the number is at least 1, a filled and outlined ball is drawn
    ''' behind it, sized from the text "88" so every number gets the same ball.
    ''' </summary>
    Private Sub PreviousNumberLabel_Paint(sender As Object, e As PaintEventArgs) Handles PreviousNumberLabel.Paint

        Dim callerScreen As CallerScreenClass
        Dim previousNumberSize As SizeF
        Dim maximumNumberSize As SizeF

        Try
            ' The screen is found from the label's parent, so one handler serves any screen
            ' instance; the label must sit directly on a CallerScreenClass.
            callerScreen = CType(CType(sender, Label).Parent, CallerScreenClass)

            Dim previousNumberBrush As SolidBrush

            ' An empty PreviousNumber_ForeColor means no override is set, so the label's own
            ' ForeColor is used.
            If callerScreen.PreviousNumber_ForeColor = Color.Empty Then
                previousNumberBrush = New SolidBrush(callerScreen.PreviousNumberLabel.ForeColor)
            Else
                previousNumberBrush = New SolidBrush(callerScreen.PreviousNumber_ForeColor)

            End If

            ' Height comes from TextRenderer, but width comes from MeasureString with
            ' GenericTypographic, which matches the format DrawString uses below, so horizontal
            ' centring uses the width that is actually drawn.
            previousNumberSize.Height = TextRenderer.MeasureText(callerScreen.PreviousNumberLabel.Tag.ToString(), callerScreen.PreviousNumberLabel.Font, New Size(Int32.MaxValue, Int32.MaxValue)).Height
            previousNumberSize.Width = e.Graphics.MeasureString(callerScreen.PreviousNumberLabel.Tag.ToString(), callerScreen.PreviousNumberLabel.Font, New SizeF(Int32.MaxValue, Int32.MaxValue), StringFormat.GenericTypographic).Width

            ' "88" serves as the reference size for a two-digit number, so the ball is the same
            ' size for 7 as for 77.
            maximumNumberSize.Height = TextRenderer.MeasureText("88", callerScreen.PreviousNumberLabel.Font, New Size(Int32.MaxValue, Int32.MaxValue)).Height
            maximumNumberSize.Width = e.Graphics.MeasureString("88", callerScreen.PreviousNumberLabel.Font, New SizeF(Int32.MaxValue, Int32.MaxValue), StringFormat.GenericTypographic).Width

            Dim actualNumberLocation As New Point
            ' Example: label width 100 and text width 40 gives X = 30.
            actualNumberLocation.X = CInt((callerScreen.PreviousNumberLabel.Width - previousNumberSize.Width) / 2)
            actualNumberLocation.Y = CInt((callerScreen.PreviousNumberLabel.Height - previousNumberSize.Height) / 2)

            If My.Settings.PlayingRegularBingo = False Then

                ' CInt of the Tag requires numeric text; anything else throws and is shown by the
                ' catch.
                If CInt(callerScreen.PreviousNumberLabel.Tag) >= 1 Then
                    Dim actualBallLocation As New Point
                    Dim actualPen As Pen
                    actualPen = New Pen(Color.Black, 1)

                    Dim extraWidth As Double
                    Dim extraHeight As Double

                    ' The ball is 30 percent larger than the "88" text in each direction.
                    extraWidth = 1.3
                    extraHeight = 1.3


                    ' Example: label 120 by 100 and "88" at 50 by 40 gives a 65 by 52 ball at X =
                    ' CInt(60 - 32.5) = 28 (rounding to even) and Y = CInt(50 - 26) = 24.
                    actualBallLocation.X = CInt((callerScreen.PreviousNumberLabel.Width / 2) - (maximumNumberSize.Width * extraWidth) / 2)
                    actualBallLocation.Y = CInt((callerScreen.PreviousNumberLabel.Height / 2) - (maximumNumberSize.Height * extraHeight) / 2)

                    ' The centred Y reaches this limit only when the label is no taller than the
                    ' ball; the ball is then placed so its bottom sits one pixel above the label's
                    ' bottom edge.
                    If actualBallLocation.Y >= CInt(callerScreen.PreviousNumberLabel.Height - (maximumNumberSize.Height * extraHeight)) Then
                        actualBallLocation.Y = CInt(callerScreen.PreviousNumberLabel.Height - (maximumNumberSize.Height * extraHeight) - 1)
                    End If

                    Dim selectedNumber As Integer = CInt(callerScreen.PreviousNumberLabel.Tag)
                    Dim numberBrush As Brush

                    ' Numbers are coloured in bands of twenty; numbers above 80 get a transparent
                    ' fill, so only the outline shows.
                    If selectedNumber >= 1 AndAlso selectedNumber <= 20 Then
                        numberBrush = Brushes.Coral
                    ElseIf selectedNumber >= 21 AndAlso selectedNumber <= 40 Then
                        numberBrush = Brushes.Yellow
                    ElseIf selectedNumber >= 41 AndAlso selectedNumber <= 60 Then
                        numberBrush = Brushes.LightSkyBlue
                    ElseIf selectedNumber >= 61 AndAlso selectedNumber <= 80 Then
                        numberBrush = Brushes.WhiteSmoke
                    Else
                        numberBrush = Brushes.Transparent
                    End If


                    ' The ball is filled, then outlined, and the number is drawn after both, so
                    ' the digits appear on top of the ball.
                    e.Graphics.FillEllipse(numberBrush, actualBallLocation.X, actualBallLocation.Y, CInt(maximumNumberSize.Width * extraWidth),
                                                    CInt(maximumNumberSize.Height * extraHeight))
                    e.Graphics.DrawEllipse(actualPen, actualBallLocation.X, actualBallLocation.Y, CInt(maximumNumberSize.Width * extraWidth),
                                                        CInt(maximumNumberSize.Height * extraHeight))
                    ' Only the pen and brush created here are disposed; the stock Brushes entries
                    ' are shared and left alone.
                    actualPen.Dispose()

                End If

            End If

            e.Graphics.DrawString(callerScreen.PreviousNumberLabel.Tag.ToString(), callerScreen.PreviousNumberLabel.Font, previousNumberBrush, actualNumberLocation, StringFormat.GenericTypographic)
            previousNumberBrush.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "PreviousNumberLabel_Paint", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    ''' <summary>
    ''' Reads everything buffered on the serial port and treats it as a single command. If two
    ''' commands arrive in one read, the combined text matches no case and is logged as unknown
    ''' data. Every handled command is logged, and most button commands run only when the matching
    ''' button is visible, matching what a user could click.
    ''' </summary>
    Public Sub RemoteControlButtonClick()

        Try
            Dim lastRead As String = BlueToothSerialPort.ReadExisting
            Dim serialNumber As String = ""

            ' For a "Check S/N" message the last five characters are the serial number, e.g.
            ' "Check S/N 12345" gives "12345", and the command text is reduced so the Select can
            ' match it.
            If lastRead.Contains("Check S/N") Then
                serialNumber = Strings.Right(lastRead, 5)
                lastRead = "Check S/N"
            End If

            Select Case lastRead
                Case "Automatic Calling"
                    MainForm.BluetoothLogTextBox.AppendText("Automatic Calling" & vbCrLf)
                    If AutomaticCallingButton.Visible Then AutomaticCallingButton_Click(Me, EventArgs.Empty)

                Case "Claim Bingo"
                    MainForm.BluetoothLogTextBox.AppendText("Claim Bingo" & vbCrLf)
                    If ClaimBingoButton.Visible Then ClaimBingoButton_Click(Me, EventArgs.Empty)

                Case "Exit"
                    MainForm.BluetoothLogTextBox.AppendText("Exit" & vbCrLf)
                    If ExitButton.Visible Then ExitButton_Click(Me, EventArgs.Empty)

                Case "Good Call"
                    MainForm.BluetoothLogTextBox.AppendText("Good Call" & vbCrLf)
                    If GoodCallButton.Visible Then GoodCallButton_Click(Me, EventArgs.Empty)

                Case "False Call"
                    MainForm.BluetoothLogTextBox.AppendText("False Call" & vbCrLf)
                    If FalseCallButton.Visible Then FalseCallButton_Click(Me, EventArgs.Empty)

                Case "Next Game"
                    MainForm.BluetoothLogTextBox.AppendText("Next Game" & vbCrLf)
                    If NextGameButton.Visible Then NextGameButton_Click(Me, EventArgs.Empty)

                Case "-"
                    MainForm.BluetoothLogTextBox.AppendText("-" & vbCrLf)
                    ' Speed changes are ignored while Good Call or False Call is visible. After a
                    ' change, the new speed for the current bingo type is sent back, ending with
                    ' "~".
                    If Not GoodCallButton.Visible And Not FalseCallButton.Visible Then
                        SpeedMinusButton_Click(Me, EventArgs.Empty)
                        If BlueToothSerialPort.IsOpen() Then
                            If BlueToothSerialPort.CDHolding = True Then
                                If My.Settings.PlayingRegularBingo = True Then
                                    BlueToothSerialPort.Write("Speed = " & My.Settings.RegularCallingSpeed & " seconds~")
                                Else
                                    BlueToothSerialPort.Write("Speed = " & My.Settings.QuickCallingSpeed & " seconds~")
                                End If
                            End If
                        End If
                    End If

                Case "+"
                    MainForm.BluetoothLogTextBox.AppendText("+" & vbCrLf)

                    If Not GoodCallButton.Visible And Not FalseCallButton.Visible Then
                        SpeedPlusButton_Click(Me, EventArgs.Empty)
                        If BlueToothSerialPort.IsOpen() Then
                            If BlueToothSerialPort.CDHolding = True Then
                                If My.Settings.PlayingRegularBingo = True Then
                                    BlueToothSerialPort.Write("Speed = " & My.Settings.RegularCallingSpeed & " seconds~")
                                Else
                                    BlueToothSerialPort.Write("Speed = " & My.Settings.QuickCallingSpeed & " seconds~")
                                End If
                            End If
                        End If
                    End If

                Case "Check S/N"
                    MainForm.BluetoothLogTextBox.AppendText("serialNumber = " & serialNumber & vbCrLf)

                    ' The serial number is applied and checked only while the serial number box is
                    ' visible.
                    If SerialNoInputTextbox.Visible Then
                        SerialNoInputTextbox.Text = serialNumber
                        MainForm.BluetoothLogTextBox.AppendText("Check S/N" & vbCrLf)

                        Call CheckSNButton_Click(Me, EventArgs.Empty)
                    End If

                Case "Undo"
                    MainForm.BluetoothLogTextBox.AppendText("Undo" & vbCrLf)

                    ' Undo and Redo also require the button to be enabled, not only visible.
                    If UndoButton.Visible And UndoButton.Enabled Then UndoButton_Click(Me, EventArgs.Empty)

                Case "Redo"
                    MainForm.BluetoothLogTextBox.AppendText("Redo" & vbCrLf)

                    If RedoButton.Visible And RedoButton.Enabled Then RedoButton_Click(Me, EventArgs.Empty)

                Case "Next Number"
                    MainForm.BluetoothLogTextBox.AppendText("Next Number" & vbCrLf)

                    ' The Next Number condition matches the one RefreshBluetoothControlsVisibility
                    ' uses when reporting NextNumberButton as visible.
                    If AutomaticCallingButton.Visible Or ClaimBingoButton.Visible Then GenerateNumberFromMouseClick()

                Case "Speech"
                    MainForm.BluetoothLogTextBox.AppendText("Speech" & vbCrLf)
                    ' With wait set to True the keystroke is processed before UseSpeech is read,
                    ' so the value sent reflects any change the keystroke made.
                    My.Computer.Keyboard.SendKeys("s", True)
                    If BlueToothSerialPort.IsOpen() Then
                        If BlueToothSerialPort.CDHolding = True Then
                            BlueToothSerialPort.Write("Speech = " & My.Settings.UseSpeech & "~")
                        End If
                    End If

                Case "Refresh"
                    MainForm.BluetoothLogTextBox.AppendText("Refresh" & vbCrLf)

                    RefreshBluetoothControlsVisibility()

                Case "Yes"
                    MainForm.BluetoothLogTextBox.AppendText("Yes" & vbCrLf)

                    ' Yes, No and OK arrive as keystrokes to the window that has focus; in
                    ' SendKeys "~" stands for Enter.
                    My.Computer.Keyboard.SendKeys("Y", True)

                Case "No"
                    MainForm.BluetoothLogTextBox.AppendText("No" & vbCrLf)

                    My.Computer.Keyboard.SendKeys("N", True)

                Case "OK"
                    MainForm.BluetoothLogTextBox.AppendText("OK" & vbCrLf)
                    My.Computer.Keyboard.SendKeys("~", True)

                Case Else
                    MainForm.BluetoothLogTextBox.AppendText("Unknown data received (" & lastRead & ")" & vbCrLf)

            End Select

        Catch ex As Exception
            ' On error the whole Bluetooth log is replaced with a single message, not appended to.
            MainForm.BluetoothLogTextBox.Text = "Data received Error."
            MessageBox.Show(ex.Message, "RemoteControlButtonClick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reports one control's visibility to the remote as "Name visible = True~" or "False~". Type
    ''' names are compared exactly, so only Button, GroupBox and Panel themselves are matched, not
    ''' types derived from them.
    ''' </summary>
    Private Sub Controls_VisibilityChanged(sender As Object, e As EventArgs)

        Try
            If BlueToothSerialPort.IsOpen() Then
                If BlueToothSerialPort.CDHolding = True Then

                    Dim senderControl As Control = Nothing

                    If sender.GetType.Name = "Button" Then
                        senderControl = CType(sender, Button)
                    ElseIf sender.GetType.Name = "GroupBox" Then
                        senderControl = CType(sender, GroupBox)
                    ElseIf sender.GetType.Name = "Panel" Then
                        senderControl = CType(sender, Panel)
                    End If

                    ' Concatenating the Boolean Visible value produces the text "True" or "False".
                    BlueToothSerialPort.Write(senderControl.Name & " visible = " & senderControl.Visible & "~")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Controls_VisibilityChanged", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the visibility of every Button, GroupBox and Panel directly on the form, then a
    ''' NextNumberButton line. That line is False whenever the blower is used, and otherwise True
    ''' only while Claim Bingo or Automatic Calling is visible.
    ''' </summary>
    Private Sub RefreshBluetoothControlsVisibility()

        Try
            If BlueToothSerialPort.IsOpen() Then
                If BlueToothSerialPort.CDHolding = True Then

                    ' Controls holds only the form's direct children, so controls nested inside
                    ' panels or group boxes are not reported.
                    For Each item As Control In Controls

                        If item.GetType.Name = "Button" Then
                            BlueToothSerialPort.Write(item.Name & " visible = " & item.Visible & "~")
                        ElseIf item.GetType.Name = "GroupBox" Then
                            BlueToothSerialPort.Write(item.Name & " visible = " & item.Visible & "~")
                        ElseIf item.GetType.Name = "Panel" Then
                            BlueToothSerialPort.Write(item.Name & " visible = " & item.Visible & "~")
                        End If

                    Next item

                    If My.Settings.UseBlower = True Then
                        BlueToothSerialPort.Write("NextNumberButton visible = False~")

                    Else
                        If ClaimBingoButton.Visible = True Or AutomaticCallingButton.Visible = True Then
                            BlueToothSerialPort.Write("NextNumberButton visible = True~")
                        Else
                            BlueToothSerialPort.Write("NextNumberButton visible = False~")
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RefreshBluetoothControlsVisibility", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
