' Handles the caller screen's keyboard shortcuts, its calling-speed buttons, the automatic calling
' timer and the sizing and centring of the ticket graphic. The + and - keys reuse the speed button
' handlers. Those handlers store the speed per game type in My.Settings, and AutoCallTimer
' re-reads it on every tick. CallNow starts automatic calling, and each timer tick repeats the
' same step: mark the current number as previous on every screen in AllCallerScreens, then call
' CallANumber. SetupRegularTicket and SetupQuickTicket write the shared cell-size, ticket-size and
' ticket-location fields, then call SetTicketLabelFonts.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region "Label and Control controls"



#End Region

#Region "Ticket Variables."


#End Region

    ' Boolean to identify which monitor is which... NB The primary screen may or may not have the main control form running on it.

#Region "Variables for control location for Standard Layout"

#End Region

#Region "Private Procedures"


    ''' <summary>
    ''' Speed keys. "=" is accepted with "+" and "_" with "-", so either shifted or unshifted
    ''' presses work. The first press only reveals SpeedGroupBox and, if the setting asks for it,
    ''' starts the vanish timer. Only presses made while the box is visible change the speed.
    ''' </summary>
    Private Sub Caller_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try
            If e.KeyChar = "+"c Or e.KeyChar = "="c Then

                ' Nothing happens while either GoodCallButton or FalseCallButton is showing.
                If GoodCallButton.Visible = False And FalseCallButton.Visible = False Then
                    If SpeedGroupBox.Visible = False Then
                        SpeedGroupBox.Visible = True
                        If My.Settings.HideCallingSpeedSelector = True Then
                            If SpeedBoxVanishTimer.Enabled = False Then
                                SpeedBoxVanishTimer.Enabled = True
                            End If
                        End If
                    Else
                        ' The click handler is called directly, so keyboard and mouse share the
                        ' same limits, saving and focus handling.
                        SpeedPlusButton_Click(SpeedPlusButton, EventArgs.Empty)
                    End If
                End If
            ElseIf e.KeyChar = "-"c Or e.KeyChar = "_"c Then

                If GoodCallButton.Visible = False And FalseCallButton.Visible = False Then
                    If SpeedGroupBox.Visible = False Then
                        SpeedGroupBox.Visible = True
                        If My.Settings.HideCallingSpeedSelector = True Then
                            If SpeedBoxVanishTimer.Enabled = False Then
                                SpeedBoxVanishTimer.Enabled = True
                            End If
                        End If
                    Else
                        SpeedMinusButton_Click(SpeedMinusButton, EventArgs.Empty)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are reported in a message box captioned with the method name and are not
            ' rethrown.
            MessageBox.Show(ex.Message, "Caller_KeyPress", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Function-key shortcuts are handled on key release. Each test is independent, so a single key
    ''' event can match more than one branch only by its modifiers.
    ''' </summary>
    Private Sub Caller_KeyUp(sender As Object, e As KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then GenerateNumberFromMouseClick()

            If e.KeyCode = Keys.F7 Then
                ' MainForm is only brought forward when it is not already TopMost.
                If Not MainForm.TopMost Then MainForm.BringToFront()
            End If

            ' F9 acts only with more than one screen. Every non-primary caller screen has its own
            ' visibility flipped, so screens that were in different states stay different.
            If e.KeyCode = Keys.F9 And AllMyScreens.Length > 1 Then
                For Each singleScreen In AllCallerScreens
                    If singleScreen.isPrimaryScreen = False Then
                        If singleScreen.Visible Then
                            singleScreen.Visible = False
                        Else
                            singleScreen.Visible = True
                        End If
                    End If
                Next
            End If

            ' Ctrl+Shift+E enters the layout editor. Calling must stop first, so AutoCallTimer is
            ' disabled and Editor_CallerTimerWasRunning records whether it needs restarting
            ' afterwards.
            If e.Control And e.Shift And e.KeyCode = Keys.E Then
                EditModeActive = True

                If AutoCallTimer.Enabled = True Then
                    ' Screen must not call anything until we return from the editor...

                    AutoCallTimer.Enabled = False

                    ' Flag for switching the timer back on if it was running.
                    Editor_CallerTimerWasRunning = True
                Else
                    Editor_CallerTimerWasRunning = False
                End If
                ' The nag-screen timer is also stopped before LayoutEditor_Load runs.
                If DisplayNagScreen_Timer.Enabled = True Then DisplayNagScreen_Timer.Enabled = False
                LayoutEditor_Load()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Caller_KeyUp", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the largest ticket, 9.5 cells wide by 4 cells tall, that fits the free area for the
    ''' current flashboard layout. Layouts 1 and 2 use the gap between CurrentGameLabel and the
    ''' flashboard. Layouts 3 and 4 centre on the area to the right of LeftEdge and shrink the box
    ''' until its corners clear four corner labels. Any other layout value leaves CentrePoint and
    ''' AvailableFreeSpaceSize at zero.
    ''' </summary>
    Private Sub SetupRegularTicket(ByVal LeftEdge As Integer)
        ' Need to position ticket within defined area.
        Dim AvailableFreeSpaceSize As Size
        Dim CentrePoint As Point
        Dim TicketCellSize As Integer
        Try
            If flashboard_Layout = 1 Or flashboard_Layout = 2 Then

                ' Centre vertically between CurrentGameLabel and FlashBoardPanel
                CentrePoint.X = ClientSize.Width / 2
                ' Vertical midpoint of the gap. Example: with label bottom 100 and panel top 500,
                ' Y = 400 / 2 + 100 = 300.
                CentrePoint.Y = (FlashBoardPanel.Top - CurrentGameLabel.Bottom) / 2 + CurrentGameLabel.Bottom

                ' Horizontal distance from the centre to the inner edge of each of the four
                ' labels. The smallest becomes the half-width, so a centred ticket overlaps none
                ' of them. Example: centre 960, PreviousNumberLabel.Right 300 gives 660, and
                ' TotalNumbersLabel.Left 1500 gives 540, so Margin becomes 540.
                Dim PNLeftMargin = CentrePoint.X - PreviousNumberLabel.Right
                Dim TCTLeftMargin = CentrePoint.X - TicketColourTextLabel.Right
                Dim TotalNoRightMargin = TotalNumbersLabel.Left - CentrePoint.X
                Dim GameNoRightMargin = GameNumberTextLabel.Left - CentrePoint.X
                Dim Margin = PNLeftMargin
                If TCTLeftMargin < Margin Then Margin = TCTLeftMargin
                If TotalNoRightMargin < Margin Then Margin = TotalNoRightMargin
                If GameNoRightMargin < Margin Then Margin = GameNoRightMargin
                ' Width is twice the margin less 2 pixels (1078 in the example). Height is taken
                ' from the stored layout positions rather than the live controls, less 4 pixels.
                AvailableFreeSpaceSize = New Size(Margin * 2 - 2, FlashBoardPanel_Location.Y - (CurrentGameLabel_WithFlashboardLocationTopCentre.Y + CurrentGameLabel_Size.Height) - 4)
            ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                ' Centre in whole screen
                CentrePoint.X = (ClientSize.Width - LeftEdge) / 2 + LeftEdge
                ' The vertical centre is half of YHeight, while the horizontal centre is the
                ' middle of the area right of LeftEdge.
                CentrePoint.Y = YHeight / 2

                ' Start with maximum convenient size.
                AvailableFreeSpaceSize = New Size(ClientSize.Width - LeftEdge - 2, (ClientSize.Width - LeftEdge) / 2.375 - 2)

                ' Corners of the four labels nearest the ticket, taken from their with-flashboard
                ' layout positions. The starting box keeps a 2.375 width-to-height ratio. Example:
                ' width 1600 and LeftEdge 200 give 1398 by 587.
                Dim PrevNoBottomRight As New Point(PreviousNumberLabel_WithFlashboardLocation.X + PreviousNumberLabel.Width, PreviousNumberLabel_WithFlashboardLocation.Y + PreviousNumberLabel.Height)
                Dim TCTopRight As New Point(TicketColourTextLabel_WithFlashboardLocation.X + TicketColourTextLabel.Width, TicketColourTextLabel_WithFlashboardLocation.Y)
                Dim TotalNoBottomLeft As New Point(TotalNumbersLabel_WithFlashboardLocation.X, TotalNumbersLabel_WithFlashboardLocation.Y + TotalNumbersLabel.Height)
                Dim GameNoTopLeft As New Point(GameNumberTextLabel_WithFlashboardLocation.X, GameNumberTextLabel_WithFlashboardLocation.Y)

                ' If the box's top-left corner lies above and left of PreviousNumberLabel's
                ' bottom-right, the width shrinks 2 pixels at a time, with height re-derived at
                ' 2.375. The centre stays fixed, so each step pulls every corner inward. The loop
                ' stops once the corner clears the label on either axis.
                Dim CurrentTopLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                If CurrentTopLeft.X < PrevNoBottomRight.X And CurrentTopLeft.Y < PrevNoBottomRight.Y Then
                    Do Until CurrentTopLeft.X > PrevNoBottomRight.X Or CurrentTopLeft.Y > PrevNoBottomRight.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 2.375
                        CurrentTopLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Same shrink for the top-right corner against the bottom-left of
                ' TotalNumbersLabel. It starts from the size the previous loop left.
                Dim CurrentTopRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                If CurrentTopRight.X > TotalNoBottomLeft.X And CurrentTopRight.Y < TotalNoBottomLeft.Y Then
                    Do Until CurrentTopRight.X < TotalNoBottomLeft.X Or CurrentTopRight.Y > TotalNoBottomLeft.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 2.375
                        CurrentTopRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Same shrink for the bottom-left corner against the top-right of
                ' TicketColourTextLabel.
                Dim CurrentBottomLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                If CurrentBottomLeft.X < TCTopRight.X And CurrentBottomLeft.Y > TCTopRight.Y Then
                    Do Until CurrentBottomLeft.X > TCTopRight.X Or CurrentBottomLeft.Y < TCTopRight.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 2.375
                        CurrentBottomLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Same shrink for the bottom-right corner against the top-left of
                ' GameNumberTextLabel. After the four loops, the box clears all four labels.
                Dim CurrentBottomRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                If CurrentBottomRight.X > GameNoTopLeft.X And CurrentBottomRight.Y > GameNoTopLeft.Y Then
                    Do Until CurrentBottomRight.X < GameNoTopLeft.X Or CurrentBottomRight.Y < GameNoTopLeft.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 2.375
                        CurrentBottomRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

            End If
            ' need to adjust AvailableFreeSpaceSize to account for the ticket's internal spaces.
            TicketCellWidth = Math.Floor(AvailableFreeSpaceSize.Width / 9.5)
            ' Width is divided by 9.5 (nine columns plus half a cell) and height by 4 rows, and
            ' the smaller result is taken as the cell size. Example: 1398 / 9.5 gives 147 and 587
            ' / 4 gives 146, so the size is 146.
            TicketCellHeight = Math.Floor(AvailableFreeSpaceSize.Height / 4)

            TicketCellSize = TicketCellWidth
            If TicketCellHeight < TicketCellSize Then TicketCellSize = TicketCellHeight
            ' The cell size is forced even by stepping down one. For example, 147 becomes 146.
            If TicketCellSize Mod 2 <> 0 Then
                Do Until TicketCellSize Mod 2 = 0
                    TicketCellSize -= 1
                Loop
            End If

            ' Cells are Ticket_CellSizeRatio times as wide as they are tall.
            TicketCellWidth = TicketCellSize * Ticket_CellSizeRatio
            TicketCellHeight = TicketCellSize

            ' Now check that the ticket *does* fit the space available (it should, because we were diminishing the TicketCell settings to fit).
            ' If not, then we gotta reduce those settings anyway.
            Do Until (TicketCellWidth * 9) + TicketCellWidth / 2 <= AvailableFreeSpaceSize.Width
                ' If the ratio pushed the width past the space, it drops one pixel at a time until
                ' 9.5 cells fit. Example: with 1398 free, a width of 148 needs 1406 and is
                ' rejected, while 147 needs 1396.5 and is accepted.
                TicketCellWidth -= 1
            Loop

            ' Height is re-derived from the final width, so the cell ratio holds after the shrink.
            TicketCellHeight = TicketCellWidth / Ticket_CellSizeRatio


            ' Ticket size is 9.5 cell widths by 4 cell heights, matching the divisors used above.
            TicketLabel_Size = New Size((TicketCellWidth * 9.5), TicketCellHeight * 4)

            TicketCellWidth_Copy = TicketCellWidth
            TicketCellHeight_Copy = TicketCellHeight

            ' Called only after the cell sizes and TicketLabel_Size are final.
            SetTicketLabelFonts(New Font("Arial", 12), FontStyle.Regular)
            ' Centred on CentrePoint. Both the with- and without-flashboard locations receive the
            ' same point.
            TicketLabel_NoFlashboardLocation = New Point(CentrePoint.X - TicketLabel_Size.Width / 2, CentrePoint.Y - TicketLabel_Size.Height / 2)

            TicketLabel_WithFlashboardLocation = TicketLabel_NoFlashboardLocation

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetupRegularTicket", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same procedure as SetupRegularTicket, for a ticket 4.5 cells wide by 5 tall. It uses layouts
    ''' 5 and 6, a 1.125 width-to-height ratio, and 2 pixels of vertical padding instead of 4. Other
    ''' layout values leave the space and centre at zero.
    ''' </summary>
    Private Sub SetupQuickTicket(ByVal LeftEdge As Integer)
        ' Need to position ticket within defined area.
        Dim AvailableFreeSpaceSize As Size
        Dim CentrePoint As Point
        Dim TicketCellSize As Integer

        Try
            If flashboard_Layout = 5 Then

                ' Centre vertically between CurrentGameLabel and FlashBoardPanel
                CentrePoint.X = ClientSize.Width / 2
                ' Midpoint between the bottom of CurrentGameLabel and the top of FlashBoardPanel.
                CentrePoint.Y = (FlashBoardPanel.Top - CurrentGameLabel.Bottom) / 2 + CurrentGameLabel.Bottom

                ' The smallest of the four label distances limits the half-width, as in the
                ' regular ticket.
                Dim PNLeftMargin = CentrePoint.X - PreviousNumberLabel.Right
                Dim TCTLeftMargin = CentrePoint.X - TicketColourTextLabel.Right
                Dim TotalNoRightMargin = TotalNumbersLabel.Left - CentrePoint.X
                Dim GameNoRightMargin = GameNumberTextLabel.Left - CentrePoint.X
                Dim Margin = PNLeftMargin
                If TCTLeftMargin < Margin Then Margin = TCTLeftMargin
                If TotalNoRightMargin < Margin Then Margin = TotalNoRightMargin
                If GameNoRightMargin < Margin Then Margin = GameNoRightMargin

                ' Width is twice the margin less 2 pixels. Height is the stored gap below
                ' CurrentGameLabel less 2 pixels.
                AvailableFreeSpaceSize = New Size(Margin * 2 - 2, FlashBoardPanel_Location.Y - (CurrentGameLabel_WithFlashboardLocationTopCentre.Y + CurrentGameLabel_Size.Height) - 2)

            ElseIf flashboard_Layout = 6 Then
                ' Centre in whole screen
                CentrePoint.X = (ClientSize.Width - LeftEdge) / 2 + LeftEdge
                ' Centred on the area right of LeftEdge, vertically at half of YHeight.
                CentrePoint.Y = YHeight / 2

                ' Start with maximum convenient size.
                AvailableFreeSpaceSize = New Size(ClientSize.Width - LeftEdge - 2, (ClientSize.Width - LeftEdge) / 1.125 - 2)

                ' Each label's corner facing the ticket, from its with-flashboard layout position.
                ' The starting box is nearly square. Example: width 1000 and LeftEdge 0 give 998
                ' by 887.
                Dim PrevNoBottomRight As New Point(PreviousNumberLabel_WithFlashboardLocation.X + PreviousNumberLabel.Width, PreviousNumberLabel_WithFlashboardLocation.Y + PreviousNumberLabel.Height)
                Dim TCTopRight As New Point(TicketColourTextLabel_WithFlashboardLocation.X + TicketColourTextLabel.Width, TicketColourTextLabel_WithFlashboardLocation.Y)
                Dim TotalNoBottomLeft As New Point(TotalNumbersLabel_WithFlashboardLocation.X, TotalNumbersLabel_WithFlashboardLocation.Y + TotalNumbersLabel.Height)
                Dim GameNoTopLeft As New Point(GameNumberTextLabel_WithFlashboardLocation.X, GameNumberTextLabel_WithFlashboardLocation.Y)

                ' Top-left corner against PreviousNumberLabel. The box shrinks 2 pixels wide per
                ' step, keeping the 1.125 ratio, until the corner clears on either axis.
                Dim CurrentTopLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                If CurrentTopLeft.X < PrevNoBottomRight.X And CurrentTopLeft.Y < PrevNoBottomRight.Y Then
                    Do Until CurrentTopLeft.X > PrevNoBottomRight.X Or CurrentTopLeft.Y > PrevNoBottomRight.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 1.125
                        CurrentTopLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Top-right corner against TotalNumbersLabel, continuing from the size already
                ' reduced.
                Dim CurrentTopRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                If CurrentTopRight.X > TotalNoBottomLeft.X And CurrentTopRight.Y < TotalNoBottomLeft.Y Then
                    Do Until CurrentTopRight.X < TotalNoBottomLeft.X Or CurrentTopRight.Y > TotalNoBottomLeft.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 1.125
                        CurrentTopRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y - AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Bottom-left corner against TicketColourTextLabel.
                Dim CurrentBottomLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                If CurrentBottomLeft.X < TCTopRight.X And CurrentBottomLeft.Y > TCTopRight.Y Then
                    Do Until CurrentBottomLeft.X > TCTopRight.X Or CurrentBottomLeft.Y < TCTopRight.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 1.125
                        CurrentBottomLeft = New Point(CentrePoint.X - AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If

                ' Bottom-right corner against GameNumberTextLabel.
                Dim CurrentBottomRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                If CurrentBottomRight.X > GameNoTopLeft.X And CurrentBottomRight.Y > GameNoTopLeft.Y Then
                    Do Until CurrentBottomRight.X < GameNoTopLeft.X Or CurrentBottomRight.Y < GameNoTopLeft.Y
                        AvailableFreeSpaceSize.Width -= 2
                        AvailableFreeSpaceSize.Height = AvailableFreeSpaceSize.Width / 1.125
                        CurrentBottomRight = New Point(CentrePoint.X + AvailableFreeSpaceSize.Width / 2, CentrePoint.Y + AvailableFreeSpaceSize.Height / 2)
                    Loop
                End If
            End If

            ' need to adjust AvailableFreeSpaceSize to account for the ticket's internal spaces.
            TicketCellWidth = Math.Floor(AvailableFreeSpaceSize.Width / 4.5)
            ' Width is split into 4.5 cells and height into 5 rows, and the smaller result wins.
            ' Example: 900 / 4.5 gives 200 and 800 / 5 gives 160, so the cell size is 160 (already
            ' even).
            TicketCellHeight = Math.Floor(AvailableFreeSpaceSize.Height / 5)

            TicketCellSize = TicketCellWidth
            If TicketCellHeight < TicketCellSize Then TicketCellSize = TicketCellHeight
            ' An odd cell size is reduced by one to make it even.
            If TicketCellSize Mod 2 <> 0 Then
                Do Until TicketCellSize Mod 2 = 0
                    TicketCellSize -= 1
                Loop
            End If

            ' Width scales by Ticket_CellSizeRatio, and height stays the cell size.
            TicketCellWidth = TicketCellSize * Ticket_CellSizeRatio
            TicketCellHeight = TicketCellSize

            ' Now check that the ticket *does* fit the space available (it should, because we were diminishing the TicketCell settings to fit).
            ' If not, then we gotta reduce those settings anyway.
            Do Until TicketCellWidth * 4 + TicketCellWidth / 2 <= AvailableFreeSpaceSize.Width
                ' Width shrinks one pixel at a time until 4.5 cells fit the free width.
                TicketCellWidth -= 1
            Loop

            ' Height follows the final width through the same ratio.
            TicketCellHeight = TicketCellWidth / Ticket_CellSizeRatio

            ' Ticket size is 4.5 cell widths by 5 cell heights.
            TicketLabel_Size = New Size(TicketCellWidth * 4.5, TicketCellHeight * 5)

            TicketCellWidth_Copy = TicketCellWidth
            TicketCellHeight_Copy = TicketCellHeight

            SetTicketLabelFonts(New Font("Arial", 12), FontStyle.Regular)

            ' Centred on CentrePoint and shared by both location fields.
            TicketLabel_NoFlashboardLocation = New Point(CentrePoint.X - TicketLabel_Size.Width / 2, CentrePoint.Y - TicketLabel_Size.Height / 2)
            TicketLabel_WithFlashboardLocation = TicketLabel_NoFlashboardLocation

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetupQuickTicket", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Lowers the calling speed by 0.5 seconds, but never below 2. For example, 2.5 becomes 2, and
    ''' at 2 nothing changes. Disabling and then re-enabling SpeedBoxVanishTimer restarts its
    ''' countdown, so the box stays up while the user keeps adjusting. The new value goes into the
    ''' setting for the current game type, which AutoCallTimer reads on its next tick.
    ''' </summary>
    Private Sub SpeedMinusButton_Click(sender As Object, e As EventArgs)
        Try
            If SpeedBoxVanishTimer.Enabled Then
                SpeedBoxVanishTimer.Enabled = False
            End If
            ' The limit is checked before the change, so the speed stays on the 0.5 grid between
            ' the bounds.
            If SpeedChange - 0.5 >= 2 Then
                SpeedChange -= 0.5
                SpeedTextLabel.Text = SpeedChange.ToString & " " & My.Settings.strSecs
                If My.Settings.PlayingRegularBingo = True Then
                    My.Settings.RegularCallingSpeed = SpeedChange
                Else
                    My.Settings.QuickCallingSpeed = SpeedChange
                End If
            End If
            If SpeedBoxVanishTimer.Enabled = False Then
                If My.Settings.HideCallingSpeedSelector = True Then
                    SpeedBoxVanishTimer.Enabled = True
                End If
            End If
            ' Focus moves to whichever of the two calling buttons is showing.
            If ClaimBingoButton.Visible Then
                ClaimBingoButton.Focus()
            Else
                AutomaticCallingButton.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SpeedMinusButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Raises the calling speed by 0.5 seconds, capped at 30. For example, 29.5 becomes 30, and at
    ''' 30 nothing changes. Timer restart, settings save and focus handling are the same as the
    ''' minus button.
    ''' </summary>
    Private Sub SpeedPlusButton_Click(sender As Object, e As EventArgs)
        Try
            If SpeedBoxVanishTimer.Enabled = True Then
                SpeedBoxVanishTimer.Enabled = False
            End If
            If SpeedChange + 0.5 <= 30 Then
                SpeedChange += 0.5
                SpeedTextLabel.Text = SpeedChange.ToString & " " & My.Settings.strSecs
                If My.Settings.PlayingRegularBingo = True Then
                    My.Settings.RegularCallingSpeed = SpeedChange
                Else
                    My.Settings.QuickCallingSpeed = SpeedChange
                End If
            End If
            If SpeedBoxVanishTimer.Enabled = False Then
                If My.Settings.HideCallingSpeedSelector = True Then
                    SpeedBoxVanishTimer.Enabled = True
                End If
            End If
            If ClaimBingoButton.Visible Then
                ClaimBingoButton.Focus()
            Else
                AutomaticCallingButton.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SpeedPlusButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The interval is re-read from settings on every tick, so a speed change applies from the next
    ''' call without restarting the timer. Example: 4.5 seconds gives 4500 ms. The number about to
    ''' become previous is then recorded on every screen before CallANumber picks the next one.
    ''' </summary>
    Private Sub AutoCallTimer_Tick(sender As Object, e As EventArgs) Handles AutoCallTimer.Tick
        Try
            If My.Settings.PlayingRegularBingo = True Then
                AutoCallTimer.Interval = My.Settings.RegularCallingSpeed * 1000
            Else
                AutoCallTimer.Interval = My.Settings.QuickCallingSpeed * 1000
            End If

            For Each singleScreen In AllCallerScreens
                ' The Tag carries the number, and Invalidate forces the label to repaint.
                singleScreen.PreviousNumberLabel.Tag = CurrentNumber
                singleScreen.PreviousNumberLabel.Invalidate()

                If TotalNumbersCalled > 0 Then
                    ' Skipped until at least one number has been called. After that, the board
                    ' label for CurrentNumber takes the called colour, and a new Font is built
                    ' from its current one with the board style.
                    singleScreen.LabelToUpdate = singleScreen.BoardCollection(CurrentNumber)
                    singleScreen.LabelToUpdate.ForeColor = singleScreen.FlashBoard_Called_Color
                    singleScreen.LabelToUpdate.Font = New Font(singleScreen.LabelToUpdate.Font, singleScreen.BingoBoardPanelControlsFontStyle)
                End If
            Next
            CallANumber()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AutoCallTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shares all of its logic with CallNow.
    ''' </summary>
    Sub AutomaticCallingButton_Click(sender As Object, e As EventArgs)
        Try
            ' Enable autocall timer for both screens.
            ' Then run main code.

            CallNow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AutomaticCallingButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Starts or resumes automatic calling. With no numbers left, it hands over to AllCalled and
    ''' stops. Otherwise it stops any flashing and restores the flashboard. It starts the timer only
    ''' if it is idle, swaps the calling button for ClaimBingoButton, and calls the first number at
    ''' once instead of waiting a full interval.
    ''' </summary>
    Sub CallNow()
        Try
            If AllAvailableNumbers.Count < 1 Then
                AllCalled()
                Exit Sub
            End If

            ' Cancel current flashing, if any, and redraw to restore colouring so we don't see difference in when current
            ' number is shown and when it is recorded as the previous number.

            If CurrentNumberFlasher.Enabled Then
                ' The current-number label is repainted on every screen, so it loses its flash
                ' colouring before the number is shown as previous.
                CurrentNumberFlasher.Enabled = False
                For Each singleScreen In AllCallerScreens
                    singleScreen.CurrentCalledNumberLabel.Invalidate()
                Next
            End If
            ' If flashboard hidden, make sure it is *no longer* hidden.
            For Each SC In AllCallerScreens
                ' The flashboard's visibility is reset from each screen's ShowFlashBoard.
                SC.FlashBoardPanel.Visible = SC.ShowFlashBoard
            Next

            ' Marks the calling as automatic rather than manual.
            ManualCallingFlag = False
            If AutoCallTimer.Enabled = False Then

                ' And binds tighter than Or, so this reads as regular bingo with 90 numbers left,
                ' or quick bingo with 80 left. In other words, the full pool, with nothing called
                ' yet.
                If My.Settings.PlayingRegularBingo = True And AllAvailableNumbers.Count = 90 Or My.Settings.PlayingRegularBingo = False And AllAvailableNumbers.Count = 80 Then ' Start of a session or return to a session.
                    For Each singleScreen In AllCallerScreens
                        ' The current-number label is blanked and reset to the regular style on
                        ' every screen.
                        singleScreen.CurrentCalledNumberLabel.Text = ""
                        singleScreen.CurrentCalledNumberLabel.Font = New Font(singleScreen.CurrentCalledNumberLabel.Font, FontStyle.Regular)
                    Next
                End If

                If My.Settings.PlayingRegularBingo = True Then
                    ' The interval comes from the speed for the current game type, in
                    ' milliseconds.
                    AutoCallTimer.Interval = My.Settings.RegularCallingSpeed * 1000
                Else
                    AutoCallTimer.Interval = My.Settings.QuickCallingSpeed * 1000
                End If

                ' Re-enabling happens only when the timer was idle, so a running timer keeps its
                ' current countdown.
                AutoCallTimer.Enabled = True

            End If
            ' The automatic calling button is replaced by ClaimBingoButton at its with-flashboard
            ' position.
            AutomaticCallingButton.Visible = False
            ClaimBingoButton.Location = ClaimBingoButton_WithFlashboardLocation
            ClaimBingoButton.Visible = True
            ' Same previous-number step as AutoCallTimer_Tick, and it must stay in step with it.
            For Each singleScreen In AllCallerScreens
                singleScreen.PreviousNumberLabel.Tag = CurrentNumber
                singleScreen.PreviousNumberLabel.Invalidate()

                If TotalNumbersCalled > 0 Then
                    singleScreen.LabelToUpdate = singleScreen.BoardCollection(CurrentNumber)
                    singleScreen.LabelToUpdate.ForeColor = singleScreen.FlashBoard_Called_Color
                    singleScreen.LabelToUpdate.Font = New Font(singleScreen.LabelToUpdate.Font, singleScreen.BingoBoardPanelControlsFontStyle)
                End If
            Next
            ' The first number is called immediately. Later numbers come from AutoCallTimer_Tick.
            CallANumber()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CallNow", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
