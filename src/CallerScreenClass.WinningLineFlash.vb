' Animates the winning-ticket display on every caller screen by repainting, on each timer tick,
' the banner and the winning cells of the ticket bitmap in the next colour set of an eight-step
' cycle. The tick handler walks AllCallerScreens and reads each screen's Flash colour as its place
' in the cycle. From it the handler picks a winner brush, a banner brush and a ring pen, and
' writes the next place back. It then draws the banner and, according to PlayingRegularBingo and
' WinningPattern, the cells of a three-row regular ticket or a four-by-four Quick Zap card that
' form the pattern, ringing the cell holding CurrentNumber. Each screen's label is invalidated and
' that tick's drawing objects are disposed.
Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once per WinningLineFlashTimer tick and does all its drawing inline, so each pattern
    ''' branch below repeats the same cell-drawing steps rather than calling a helper.
    ''' ThisTicketData, ThisNumberBeenCalled, CurrentNumber, WinningPattern and PyramidArray are
    ''' unqualified names shared by every screen. Positions, cell sizes, fonts, the bitmap and the
    ''' Flash state are read from the screen being processed. The result is that one ticket is drawn
    ''' onto every screen, each at that screen's own geometry.
    ''' </summary>
    Private Sub WinningLineFlashTimer_Tick(sender As System.Object, e As System.EventArgs) Handles WinningLineFlashTimer.Tick
        ' One outer Try wraps the whole For Each, so an exception on any screen skips the
        ' remaining screens for this tick and goes to the message box at the end. Before that
        ' happens, the per-screen Try/Finally further down still disposes that screen's Graphics
        ' and the tick's brushes and pen, provided the Graphics had already been created.
        Try

            ' Every screen carries its own Flash value, so each screen moves one step through the
            ' colour cycle per tick independently of the others, and screens that start at
            ' different steps stay out of phase with each other.
            For Each ThisCallerScreenClass In AllCallerScreens


                ' Three white objects are created first so the variables are never Nothing. If the
                ' screen's Flash value matches a cycle step, they are replaced and released just
                ' below. Otherwise they are used as they are for this tick's drawing and released
                ' in the Finally.
                Dim BigBrushWinner As SolidBrush = New SolidBrush(Color.White)

                Dim BigBrushLoser As SolidBrush = New SolidBrush(Color.White)

                Dim WinningLine_Pen As Pen = New Pen(System.Drawing.Color.White, 4)

                ' The Default variables keep a second reference to the starting objects. The step
                ' branches overwrite BigBrushWinner, BigBrushLoser and WinningLine_Pen, and
                ' without these copies the original objects could not be disposed.
                Dim DefaultBrushWinner As SolidBrush = BigBrushWinner
                Dim DefaultBrushLoser As SolidBrush = BigBrushLoser
                Dim DefaultLine_Pen As Pen = WinningLine_Pen

                Dim X As Integer
                Dim Loop1 As Integer

                ' Loop1 is the 1-based ticket index walked by the row-pass branches. It is set
                ' back to 1 here for every screen, because each screen repeats the full walk over
                ' the same ticket data.
                Loop1 = 1

                ' IntX and IntY are the running top-left corner of the cell being drawn. They
                ' start at this screen's ticket label origin and are moved by whole cell widths
                ' and heights to reach the rows, columns or diagonals a pattern paints.
                Dim IntX As Single = ThisCallerScreenClass.TicketLabel_XVar
                Dim IntY As Single = ThisCallerScreenClass.TicketLabel_YVar

                ' Flash works here only as a cycle marker; its colour names are states, not the
                ' colours drawn. The chain goes White, Red, Orange, Yellow, Green, Blue, Indigo,
                ' Violet and back to White, eight ticks per full cycle. Steps alternate between
                ' blanking the markers and colouring them. A Flash value outside these eight
                ' matches no branch, so the screen is drawn with the all-white defaults and its
                ' Flash value never changes.
                If ThisCallerScreenClass.Flash = Color.White Then

                    ' Off step: the banner takes a colour and the markers are blanked.
                    ' LightSkyBlue repeats the regular-bingo marker colour of the Violet step just
                    ' before, so the colour passes from the circles to the banner.
                    BigBrushLoser = New SolidBrush(Color.LightSkyBlue)

                    ' In regular bingo the blanking brush and pen are plain white, which paints
                    ' over the previous tick's coloured circles. Quick Zap uses transparent ones
                    ' instead, because there each cell is cleared to white and its symbol colour
                    ' before the marker is drawn.
                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.White)
                        WinningLine_Pen = New Pen(System.Drawing.Color.White, 4)
                    Else
                        ' FromArgb with alpha 0 keeps white's RGB but makes it fully transparent,
                        ' so fills with this brush leave the pixels beneath unchanged.
                        ' Color.Transparent on the pen below has the same effect on the ring.
                        BigBrushWinner = New SolidBrush(Color.FromArgb(0, Color.White))

                        WinningLine_Pen = New Pen(Color.Transparent, 4)
                    End If

                    ' The next state is written as the branch's last step. Only one branch of the
                    ' ElseIf chain runs per tick, so each tick advances the screen by exactly one
                    ' step.
                    ThisCallerScreenClass.Flash = Color.Red

                ElseIf ThisCallerScreenClass.Flash = Color.Red Then

                    ' On step: the banner goes white while the winning cells get coloured circles,
                    ' and the current number gets a ring as well.
                    BigBrushLoser = New SolidBrush(Color.White)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.Gold)
                    Else
                        ' Quick Zap uses alpha 191 of 255, about 75 percent opaque, so the
                        ' column's symbol colour still tints through the circle. Regular bingo
                        ' uses the solid colour over a white cell.
                        BigBrushWinner = New SolidBrush(Color.FromArgb(191, Color.Gold))
                    End If

                    ' The pen only draws the ring around CurrentNumber's cell, so here a dark
                    ' orange ring sits on the gold circle while every other called cell in the
                    ' pattern shows the gold circle alone.
                    WinningLine_Pen = New Pen(Color.DarkOrange, 4)

                    ThisCallerScreenClass.Flash = Color.Orange

                ElseIf ThisCallerScreenClass.Flash = Color.Orange Then

                    ' Off step: Gold is the marker colour the Red step just showed, so the banner
                    ' takes over the colour the circles give up.
                    BigBrushLoser = New SolidBrush(Color.Gold)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.White)
                        WinningLine_Pen = New Pen(System.Drawing.Color.White, 4)
                    Else
                        BigBrushWinner = New SolidBrush(Color.FromArgb(0, Color.White))

                        WinningLine_Pen = New Pen(Color.Transparent, 4)
                    End If

                    ThisCallerScreenClass.Flash = Color.Yellow

                ElseIf ThisCallerScreenClass.Flash = Color.Yellow Then

                    ' On step with Plum markers and a purple ring. The Quick Zap variant again
                    ' uses alpha 191 so the symbol colours remain visible.
                    BigBrushLoser = New SolidBrush(Color.White)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.Plum)
                    Else
                        BigBrushWinner = New SolidBrush(Color.FromArgb(191, Color.Plum))
                    End If

                    WinningLine_Pen = New Pen(Color.Purple, 4)

                    ThisCallerScreenClass.Flash = Color.Green

                ElseIf ThisCallerScreenClass.Flash = Color.Green Then

                    ' Off step: the banner shows Plum, the marker colour of the previous Yellow
                    ' step.
                    BigBrushLoser = New SolidBrush(Color.Plum)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.White)
                        WinningLine_Pen = New Pen(System.Drawing.Color.White, 4)
                    Else
                        BigBrushWinner = New SolidBrush(Color.FromArgb(0, Color.White))

                        WinningLine_Pen = New Pen(Color.Transparent, 4)
                    End If

                    ThisCallerScreenClass.Flash = Color.Blue

                ElseIf ThisCallerScreenClass.Flash = Color.Blue Then

                    ' On step with Chartreuse markers and a green ring.
                    BigBrushLoser = New SolidBrush(Color.White)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.Chartreuse)
                    Else
                        BigBrushWinner = New SolidBrush(Color.FromArgb(191, Color.Chartreuse))
                    End If

                    WinningLine_Pen = New Pen(Color.Green, 4)

                    ThisCallerScreenClass.Flash = Color.Indigo

                ElseIf ThisCallerScreenClass.Flash = Color.Indigo Then

                    ' Off step: the banner shows Chartreuse, carried over from the previous Blue
                    ' step's markers.
                    BigBrushLoser = New SolidBrush(Color.Chartreuse)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.White)
                        WinningLine_Pen = New Pen(System.Drawing.Color.White, 4)
                    Else
                        BigBrushWinner = New SolidBrush(Color.FromArgb(0, Color.White))

                        WinningLine_Pen = New Pen(Color.Transparent, 4)
                    End If

                    ThisCallerScreenClass.Flash = Color.Violet

                ElseIf ThisCallerScreenClass.Flash = Color.Violet Then

                    ' Last on step of the cycle, with a blue ring.
                    BigBrushLoser = New SolidBrush(Color.White)

                    If My.Settings.PlayingRegularBingo = True Then

                        BigBrushWinner = New SolidBrush(Color.LightSkyBlue)
                    Else
                        ' The Quick Zap marker in this step is based on LightBlue, while regular
                        ' bingo uses LightSkyBlue. The next White step's banner is LightSkyBlue in
                        ' both modes.
                        BigBrushWinner = New SolidBrush(Color.FromArgb(191, Color.LightBlue))
                    End If

                    WinningLine_Pen = New Pen(Color.Blue, 4)

                    ' Returning to White closes the eight-step loop, so the following tick starts
                    ' again with the off step and its LightSkyBlue banner.
                    ThisCallerScreenClass.Flash = Color.White

                End If

                ' A starting object is disposed only when the step branch replaced it. The IsNot
                ' reference test stops the code from disposing an object still needed for drawing.
                ' Every matched step replaces all three, so all three defaults are released here.
                ' For an unmatched Flash none is replaced, and the Finally releases them as the
                ' current objects.
                If BigBrushWinner IsNot DefaultBrushWinner Then DefaultBrushWinner.Dispose()
                If BigBrushLoser IsNot DefaultBrushLoser Then DefaultBrushLoser.Dispose()
                If WinningLine_Pen IsNot DefaultLine_Pen Then DefaultLine_Pen.Dispose()



                ' A new Graphics over the screen's TicketBitmap is stored in the screen's
                ' TicketGraphics field, so all drawing lands in the bitmap rather than directly on
                ' the form. It is created before the inner Try, so the Finally runs only once it
                ' exists. After the tick the field still refers to the disposed object, so other
                ' code must assign a fresh one before drawing with it.
                ThisCallerScreenClass.TicketGraphics = Graphics.FromImage(ThisCallerScreenClass.TicketBitmap)
                ' Everything from here to the Invalidate draws into the bitmap. The Finally frees
                ' the Graphics and the tick's brushes and pen even when a drawing call throws, and
                ' the exception still reaches the outer Catch afterwards.
                Try



                ' The banner is redrawn on every tick with BigBrushLoser as its fill, so it
                ' flashes in step with the markers while its border and text stay black.
                If My.Settings.SnowballGame = True Then

                    ' VB's And binds tighter than Or and neither one short-circuits, so this reads
                    ' as three alternatives. The first is regular bingo on pattern 7 within
                    ' RegularSnowballNumber calls. The other two are Quick Zap on pattern 35 or
                    ' pattern 7 within QuickSnowballNumber calls. For example, regular bingo on
                    ' pattern 7 with 40 numbers called and a limit of 45 shows the snowball
                    ' message. With 46 called, the ordinary winner banner is shown instead.
                    If My.Settings.PlayingRegularBingo = True And WinningPattern = 7 And TotalNumbersCalled <= My.Settings.RegularSnowballNumber Or Not My.Settings.PlayingRegularBingo = True And WinningPattern = 35 And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Or Not My.Settings.PlayingRegularBingo = True And WinningPattern = 7 And TotalNumbersCalled <= My.Settings.QuickSnowballNumber Then
                        ' The snowball box is placed at SnowballTextXpos and SnowballTextYpos and
                        ' sized from SnowballString_SizeF, which is read here, not measured. Fill
                        ' comes first, then a one-pixel black border, then the text, so the text
                        ' always sits on top of the flashing fill.
                        ThisCallerScreenClass.TicketGraphics.FillRectangle(BigBrushLoser, CInt(ThisCallerScreenClass.SnowballTextXpos), CInt(ThisCallerScreenClass.SnowballTextYpos), ThisCallerScreenClass.SnowballString_SizeF.Width, ThisCallerScreenClass.SnowballString_SizeF.Height)

                        ThisCallerScreenClass.TicketGraphics.DrawRectangle(System.Drawing.Pens.Black, CInt(ThisCallerScreenClass.SnowballTextXpos), CInt(ThisCallerScreenClass.SnowballTextYpos), ThisCallerScreenClass.SnowballString_SizeF.Width, ThisCallerScreenClass.SnowballString_SizeF.Height)
                        ' The text starts one pixel below the box's top edge so it clears the
                        ' border line.
                        ThisCallerScreenClass.TicketGraphics.DrawString(My.Settings.strYouveWonTheSnowball, ThisCallerScreenClass.SnowballText_Font, System.Drawing.Brushes.Black, CInt(ThisCallerScreenClass.SnowballTextXpos), CInt(ThisCallerScreenClass.SnowballTextYpos + 1))

                    Else


                        ' Ordinary winner banner: the same fill, border and text sequence, using
                        ' the GoodXpos and GoodFalseYpos position and the Winnerstring_SizeF size.
                        ThisCallerScreenClass.TicketGraphics.FillRectangle(BigBrushLoser, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos), ThisCallerScreenClass.Winnerstring_SizeF.Width, ThisCallerScreenClass.Winnerstring_SizeF.Height)

                        ThisCallerScreenClass.TicketGraphics.DrawRectangle(System.Drawing.Pens.Black, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos), ThisCallerScreenClass.Winnerstring_SizeF.Width, ThisCallerScreenClass.Winnerstring_SizeF.Height)
                        ThisCallerScreenClass.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, ThisCallerScreenClass.TicketLabelGoodFalse_Font, System.Drawing.Brushes.Black, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos + 1))

                    End If

                Else


                    ' Without a snowball game the winner banner is always drawn. This block
                    ' repeats the one in the snowball branch's Else.
                    ThisCallerScreenClass.TicketGraphics.FillRectangle(BigBrushLoser, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos), ThisCallerScreenClass.Winnerstring_SizeF.Width, ThisCallerScreenClass.Winnerstring_SizeF.Height)

                    ThisCallerScreenClass.TicketGraphics.DrawRectangle(System.Drawing.Pens.Black, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos), ThisCallerScreenClass.Winnerstring_SizeF.Width, ThisCallerScreenClass.Winnerstring_SizeF.Height)
                    ThisCallerScreenClass.TicketGraphics.DrawString(My.Settings.strWeHaveAWinner, ThisCallerScreenClass.TicketLabelGoodFalse_Font, System.Drawing.Brushes.Black, CInt(ThisCallerScreenClass.GoodXpos), CInt(ThisCallerScreenClass.GoodFalseYpos + 1))

                End If

                ' Regular bingo: the ticket is three rows of nine cells, held in ThisTicketData at
                ' indices 1 to 9, 10 to 18 and 19 to 27. ThisNumberBeenCalled uses the same
                ' indices and holds 1 for numbers already called. Each WinningPattern branch
                ' visits only the cells that make up its pattern. Skipped cells keep whatever the
                ' bitmap already shows, and a pattern number with no branch repaints only the
                ' banner.
                If My.Settings.PlayingRegularBingo = True Then

                    ' Pattern 1 is the top row, walking indices 1 to 9 from left to right.
                    If WinningPattern = 1 Then

                        For X = 1 To 9

                            ' Cell_String and String_SizeF are scratch fields on the screen
                            ' object, overwritten for every cell. String_SizeF is measured with
                            ' Cell_Font first and remeasured with WinningCell_Font only for the
                            ' current number's cell. That way the centring below always uses the
                            ' font the text is actually drawn in.
                            ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                            ' The current number is matched as text, so ThisTicketData must hold
                            ' numbers exactly as CStr writes them, for example "7" rather than
                            ' "07". This test comes before the called-flag test, so the current
                            ' number's cell always gets the ringed winning style even though its
                            ' called flag is also set.
                            If ThisTicketData(X) = CStr(CurrentNumber) Then

                                ' The white square clears the cell inside a one-pixel margin
                                ' before the new circle is drawn. This ensures the ringed marker
                                ' never shows any of the previous tick's colour around its edges.
                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ' The filled circle spans the cell less one pixel on each side.
                                ' For a 60 by 50 cell, the fill is 58 by 48.
                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                ' The ring's box is inset 4 pixels, so for a 60 by 50 cell it is
                                ' 52 by 42. The 4-pixel pen extends 2 pixels either side of that
                                ' path, so the ring stays just inside the filled circle.
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ' Text is centred across the cell by half the spare width, and
                                ' down it by half the spare height plus 2 pixels. For an 80-pixel
                                ' cell and a 30-pixel-wide string, the text starts 25 pixels in
                                ' from the cell's left edge.
                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            ElseIf ThisNumberBeenCalled(X) = 1 Then

                                ' Called cells that are not the current number get only a filled
                                ' circle, with no clearing square and no ring. In regular bingo it
                                ' is therefore the white off-step circle that hides the coloured
                                ' one, and the number is redrawn on top in the normal Cell_Font.
                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            End If

                            ' Each cell moves one width to the right. This branch draws a single
                            ' row, so IntX is never reset.
                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X

                    ElseIf WinningPattern = 2 Then

                        ' Pattern 2 is the middle row. Drawing starts one cell height down, and
                        ' the loop indexes ThisTicketData by X directly, running from
                        ' FlashBoardBorderWidth up to 18.
                        IntY += ThisCallerScreenClass.TicketCellHeight

                        For X = FlashBoardBorderWidth To 18

                            ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                            If ThisTicketData(X) = CStr(CurrentNumber) Then

                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            ElseIf ThisNumberBeenCalled(X) = 1 Then

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            End If

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X

                    ElseIf WinningPattern = 3 Then

                        ' Pattern 3 is the bottom row, indices 19 to 27, drawn two cell heights
                        ' below the label origin.
                        IntY = IntY + ThisCallerScreenClass.TicketCellHeight + ThisCallerScreenClass.TicketCellHeight

                        For X = 19 To 27

                            ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                            If ThisTicketData(X) = CStr(CurrentNumber) Then

                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            ElseIf ThisNumberBeenCalled(X) = 1 Then

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            End If

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X

                    ElseIf WinningPattern = 4 Then

                        ' Pattern 4 covers the top two rows. The two passes of nine cells read
                        ' consecutive indices through Loop1, so the second pass continues at index
                        ' 10 without any adjustment.
                        For Counter_2 = 1 To 2

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            ' After each row, X returns to the label's left edge and Y drops one
                            ' row, so the next pass lines up under the first.
                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = 5 Then

                        ' Pattern 5 covers the top and bottom rows, with the middle row left
                        ' untouched.
                        For Counter_2 = 1 To 2

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            ' Adding nine skips the middle row's indices. After the top row Loop1
                            ' is 10, and adding 9 makes it 19, the first bottom-row cell. The
                            ' two-row Y step just below keeps the drawing in line with that jump.
                            Loop1 += 9

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY = IntY + ThisCallerScreenClass.TicketCellHeight + ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2


                    ElseIf WinningPattern = 6 Then

                        ' Pattern 6 covers the middle and bottom rows, so both the index walk and
                        ' the drawing start one row down. The two passes then read consecutive
                        ' indices through to 27.
                        Loop1 = FlashBoardBorderWidth 'Not 0 so we can use the Table Array

                        IntY += ThisCallerScreenClass.TicketCellHeight

                        For Counter_2 = 1 To 2

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2
                    ElseIf WinningPattern = 7 Then

                        ' Pattern 7 paints all three rows, walking 27 consecutive indices in three
                        ' passes of nine.
                        For Counter_2 = 1 To 3

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = 8 Then

                        ' Pattern 8 paints only corner cells: a cell is drawn only when Loop1
                        ' equals LeftCornerToWatch. The watch starts at TopLeft and moves to
                        ' TopRight once that cell has been handled. Cells are visited in
                        ' increasing index order, so the right-hand corner can only be caught
                        ' later in the same pass.
                        Dim LeftCornerToWatch As Integer = TopLeft

                        For Counter_2 = 1 To 2

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                ' Cells that are not being watched are skipped completely, so
                                ' their previous markers stay in the bitmap unchanged.
                                If Loop1 = LeftCornerToWatch Then

                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    End If

                                    ' Only the left corners hand over to their right-hand partner.
                                    ' After a right corner is handled the watch value stays put,
                                    ' until it is replaced by BottomLeft at the end of the first
                                    ' pass.
                                    If LeftCornerToWatch = TopLeft Then
                                        LeftCornerToWatch = TopRight
                                    ElseIf LeftCornerToWatch = BottomLeft Then
                                        LeftCornerToWatch = BottomRight
                                    End If
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            ' The second pass watches BottomLeft. Together with the nine-index
                            ' skip and the two-row Y step below, that pass walks the bottom row,
                            ' indices 19 to 27.
                            LeftCornerToWatch = BottomLeft

                            Loop1 += 9

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY = IntY + ThisCallerScreenClass.TicketCellHeight + ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = 9 Then

                        For Counter_2 = 1 To 3

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                ' Patterns 9, FlashBoardBorderWidth, 11, 13, 14 and 15 all use
                                ' this same masked walk over all three rows. A cell is considered
                                ' only when its PyramidArray entry is 1, so the shape painted is
                                ' decided entirely by the values PyramidArray holds at this tick.
                                If PyramidArray(Loop1) = 1 Then

                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    End If
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = FlashBoardBorderWidth Then

                        ' Same masked three-row walk as pattern 9; the pattern number tested in
                        ' this ElseIf is FlashBoardBorderWidth.
                        For Counter_2 = 1 To 3

                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If PyramidArray(Loop1) = 1 Then

                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2


                    ElseIf WinningPattern = 11 Then

                        'Regular Bingo

                        For Counter_2 = 1 To 3


                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If PyramidArray(Loop1) = 1 Then


                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = 12 Then

                        ' Pattern 12 is built from three parts: the full top row, just two cells
                        ' of the middle row, and the full bottom row.
                        For X = 1 To 9

                            ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)


                            If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                            End If

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X


                        IntX = ThisCallerScreenClass.TicketLabel_XVar
                        IntY += ThisCallerScreenClass.TicketCellHeight

                        ' For the middle row the watch starts at MidLeft and switches to MidRight
                        ' once MidLeft has been handled. This is the same one-way hand-over as in
                        ' the corner pattern, so only those two middle-row cells are drawn.
                        Dim LeftCornerToWatch As Integer = MidLeft
                        Loop1 = FlashBoardBorderWidth 'Not 0 so we can use the Table Array

                        For X = 1 To 9

                            ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                            If Loop1 = LeftCornerToWatch Then

                                If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                End If

                                ' The hand-over happens once, and since the watch is only used for
                                ' this row, it needs no reset afterwards.
                                If LeftCornerToWatch = MidLeft Then LeftCornerToWatch = MidRight

                            End If

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X

                        IntX = ThisCallerScreenClass.TicketLabel_XVar
                        IntY += ThisCallerScreenClass.TicketCellHeight


                        ' The bottom row is indexed by X, 19 to 27, rather than by Loop1, so the
                        ' Loop1 value left by the middle row has no effect on which cells are
                        ' read.
                        For X = 19 To 27

                            ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                            If ThisTicketData(X) = CStr(CurrentNumber) Then

                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            ElseIf ThisNumberBeenCalled(X) = 1 Then

                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                            End If

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            Loop1 += 1

                        Next X

                    ElseIf WinningPattern = 13 Then

                        For Counter_2 = 1 To 3


                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If PyramidArray(Loop1) = 1 Then


                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2

                    ElseIf WinningPattern = 14 Then

                        For Counter_2 = 1 To 3


                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)

                                If PyramidArray(Loop1) = 1 Then

                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2
                    ElseIf WinningPattern = 15 Then

                        For Counter_2 = 1 To 3


                            For X = 1 To 9

                                ThisCallerScreenClass.Cell_String = ThisTicketData(Loop1)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)


                                If PyramidArray(Loop1) = 1 Then


                                    If ThisTicketData(Loop1) = CStr(CurrentNumber) Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))
                                        ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, IntX + 4, IntY + 4, CInt(ThisCallerScreenClass.TicketCellWidth - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    ElseIf ThisNumberBeenCalled(Loop1) = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 2 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))
                                    End If
                                End If

                                IntX += ThisCallerScreenClass.TicketCellWidth
                                Loop1 += 1

                            Next X

                            IntX = ThisCallerScreenClass.TicketLabel_XVar
                            IntY += ThisCallerScreenClass.TicketCellHeight
                        Next Counter_2
                    End If
                Else
                    ' Quick Zap

                    Dim SymbolColor As Brush = System.Drawing.Brushes.White 'Default to White

                    ' Quick Zap: LoopOneIncrement selects a drawing loop, not a step size. A value
                    ' of 1 means one walk from Loop1Start to Loop1End, moving by X_Increment and
                    ' Y_Increment after every cell. A value of 2 means several row passes, with
                    ' InnerLoop1Start to InnerLoop1End counting the passes.
                    Dim LoopOneIncrement As Byte = 1  'Default loop one increment to 1 

                    ' BackgroundCellIndent sets how far the coloured symbol square sits inside
                    ' each cell, and the division result is rounded when stored in the Integer.
                    ' With a cell height of 60 and a font size of 31, (60 - 31) / 2.9 = 10, so the
                    ' square is inset 10 pixels on every side.
                    Dim BackgroundCellIndent As Integer = (ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.Cell_FontSize) / 2.9

                    ' Loop1Start, Loop1End and Loop1Increment bound the X loop over card indices.
                    ' In pass mode the start and end are shifted after every pass, while the step
                    ' stays the same.
                    Dim Loop1Start As Byte
                    Dim Loop1End As Byte
                    Dim Loop1Increment As Byte

                    ' In single-walk mode both increments are applied after every cell. In pass
                    ' mode X_Increment is applied per cell and Y_Increment only once per pass.
                    Dim X_Increment As Integer
                    Dim Y_Increment As Integer

                    ' InnerLoop1Start and InnerLoop1End count the passes in pass mode, and
                    ' NextRowIncrement is added to both index bounds after each pass to move the
                    ' index window down the card.
                    Dim InnerLoop1Start As Byte
                    Dim InnerLoop1End As Byte

                    ' XAtLoop2End holds the X position where each later pass restarts, which can
                    ' be any margin or column position on the label.
                    Dim XAtLoop2End As Integer

                    ' A NextRowIncrement of 4 moves the index window down one card row, and 12
                    ' moves it down three rows, from the top row to the bottom one.
                    Dim NextRowIncrement As Byte

                    ' The card is four rows of four cells at ThisTicketData indices 1 to 16,
                    ' numbered row by row. The Select Case only fills in loop bounds, pixel steps
                    ' and starting offsets. The two loops after it do all the drawing, so the
                    ' cases differ only in these values.
                    Select Case WinningPattern

                        ' Patterns 17 to 20 are the four rows. Each starts at index 1, 5, 9 or 13
                        ' and takes four consecutive cells, moving one width right each time, with
                        ' Y first pushed down 0 to 3 rows.
                        Case 17
                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 1

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = 0

                        Case 18
                            Loop1Start = 5
                            Loop1End = 8
                            Loop1Increment = 1

                            IntY += ThisCallerScreenClass.TicketCellHeight

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = 0

                        Case 19

                            Loop1Start = 9
                            Loop1End = 12
                            Loop1Increment = 1

                            IntY += (ThisCallerScreenClass.TicketCellHeight * 2)

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = 0

                        Case 20

                            Loop1Start = 13
                            Loop1End = 16
                            Loop1Increment = 1

                            IntY += (ThisCallerScreenClass.TicketCellHeight * 3)

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = 0

                        Case 21

                            ' Patterns 21 to 24 are the four columns. Indices step by 4, for
                            ' example 1, 5, 9 and 13 for column 1, and each cell moves one height
                            ' down with no X movement; X is first pushed right 0 to 3 columns.
                            Loop1Start = 1
                            Loop1End = 13
                            Loop1Increment = 4

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 22

                            Loop1Start = 2
                            Loop1End = 14
                            Loop1Increment = 4

                            IntX += ThisCallerScreenClass.TicketCellWidth

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 23

                            Loop1Start = 3
                            Loop1End = 15
                            Loop1Increment = 4

                            IntX += (ThisCallerScreenClass.TicketCellWidth * 2)

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 24

                            Loop1Start = 4
                            Loop1End = 16
                            Loop1Increment = 4

                            IntX += (ThisCallerScreenClass.TicketCellWidth * 3)

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 25

                            ' Pattern 25 is the falling diagonal. Stepping from 1 by 5 up to 20
                            ' gives 1, 6, 11 and 16, since 21 would pass the end, and each cell
                            ' moves one width right and one height down.
                            Loop1Start = 1
                            Loop1End = 20
                            Loop1Increment = 5

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight


                        Case 26

                            ' Pattern 26 is the other diagonal, 4, 7, 10 and 13 from the top-right
                            ' cell. X starts three columns in and moves one width left per cell
                            ' while Y moves down.
                            Loop1Start = 4
                            Loop1End = 13
                            Loop1Increment = 3

                            IntX += (ThisCallerScreenClass.TicketCellWidth * 3)

                            X_Increment = -ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 27

                            ' Pattern 27 takes the four corners in two passes. The first pass
                            ' takes indices 1 and 4, three widths apart at step 3. After adding
                            ' 12, the second pass takes 13 and 16, three rows lower.
                            LoopOneIncrement = 2

                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 3

                            InnerLoop1Start = 1
                            InnerLoop1End = 2

                            X_Increment = ThisCallerScreenClass.TicketCellWidth * 3

                            Y_Increment = (ThisCallerScreenClass.TicketCellHeight * 3)

                            ' XAtLoop2End is the left margin of a four-cell-wide block centred in
                            ' the ticket label's width. With a 400-pixel label and 80-pixel cells,
                            ' (400 - 320) / 2 = 40. Every new pass restarts X there rather than at
                            ' TicketLabel_XVar.
                            XAtLoop2End = (ThisCallerScreenClass.TicketLabel.Width - 4 * ThisCallerScreenClass.TicketCellWidth) / 2

                            NextRowIncrement = 12

                        Case 28

                            LoopOneIncrement = 2

                            ' Pattern 28 is the centre two-by-two block. X and Y start one cell
                            ' in, the first pass takes indices 6 and 7, and after the four-index
                            ' step the second takes 10 and 11. XAtLoop2End takes the shifted X, so
                            ' the second pass also starts in column 2.
                            Loop1Start = 6
                            Loop1End = 7
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 2

                            IntX += ThisCallerScreenClass.TicketCellWidth
                            IntY += ThisCallerScreenClass.TicketCellHeight

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = IntX

                            NextRowIncrement = 4

                        ' In Quick Zap, pattern 7 is the whole card: four passes of four cells
                        ' covering index windows 1 to 4, 5 to 8, 9 to 12 and 13 to 16.
                        Case 7

                            LoopOneIncrement = 2

                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 4

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = (ThisCallerScreenClass.TicketLabel.Width - 4 * ThisCallerScreenClass.TicketCellWidth) / 2

                            NextRowIncrement = 4

                        Case 29

                            LoopOneIncrement = 2

                            ' Pattern 29 takes columns 1 and 4 in every row. It takes indices 1
                            ' and 4, three widths apart, four times, one row lower each time,
                            ' giving 1, 4, 5, 8, 9, 12, 13 and 16.
                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 3

                            InnerLoop1Start = 1
                            InnerLoop1End = 4

                            X_Increment = ThisCallerScreenClass.TicketCellWidth * 3
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = (ThisCallerScreenClass.TicketLabel.Width - 4 * ThisCallerScreenClass.TicketCellWidth) / 2

                            NextRowIncrement = 4

                        Case 30

                            LoopOneIncrement = 2

                            ' Pattern 30 takes the middle columns 2 and 3 of every row: 2, 3, 6,
                            ' 7, 10, 11, 14 and 15. X is shifted one column, and that shifted X is
                            ' reused as the restart point for each pass.
                            Loop1Start = 2
                            Loop1End = 3
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 4

                            IntX += ThisCallerScreenClass.TicketCellWidth

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = IntX

                            NextRowIncrement = 4

                        ' Quick Zap pattern 5 is the top and bottom rows: 1 to 4, then 13 to 16
                        ' after adding 12, with Y moved three rows between the passes.
                        Case 5

                            LoopOneIncrement = 2

                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 2

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = (ThisCallerScreenClass.TicketCellHeight * 3)

                            XAtLoop2End = (ThisCallerScreenClass.TicketLabel.Width - 4 * ThisCallerScreenClass.TicketCellWidth) / 2

                            NextRowIncrement = 12

                        ' Pattern 32 is the two middle rows, 5 to 8 and 9 to 12, starting one row
                        ' down. XAtLoop2End keeps the unshifted starting X, so both passes begin
                        ' in column 1.
                        Case 32

                            LoopOneIncrement = 2

                            Loop1Start = 5
                            Loop1End = 8
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 2

                            IntY += ThisCallerScreenClass.TicketCellHeight

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = IntX

                            NextRowIncrement = 4

                        ' Patterns 33 and 34 set up the same first-column walk as pattern 21.
                        Case 33

                            Loop1Start = 1
                            Loop1End = 13
                            Loop1Increment = 4

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 34

                            Loop1Start = 1
                            Loop1End = 13
                            Loop1Increment = 4

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        ' Pattern 35 uses the same whole-card passes as Quick Zap pattern 7. Both
                        ' numbers are also the Quick Zap pattern numbers in the snowball test
                        ' above.
                        Case 35

                            LoopOneIncrement = 2

                            Loop1Start = 1
                            Loop1End = 4
                            Loop1Increment = 1

                            InnerLoop1Start = 1
                            InnerLoop1End = 4

                            X_Increment = ThisCallerScreenClass.TicketCellWidth
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                            XAtLoop2End = (ThisCallerScreenClass.TicketLabel.Width - 4 * ThisCallerScreenClass.TicketCellWidth) / 2

                            NextRowIncrement = 4

                        ' Patterns 36, 37 and 38 repeat the column set-ups of patterns 22, 23 and
                        ' 24.
                        Case 36

                            Loop1Start = 2
                            Loop1End = 14
                            Loop1Increment = 4

                            IntX += ThisCallerScreenClass.TicketCellWidth

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 37

                            Loop1Start = 3
                            Loop1End = 15
                            Loop1Increment = 4

                            IntX += (ThisCallerScreenClass.TicketCellWidth * 2)

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                        Case 38

                            Loop1Start = 4
                            Loop1End = 16
                            Loop1Increment = 4

                            IntX += (ThisCallerScreenClass.TicketCellWidth * 3)

                            X_Increment = 0
                            Y_Increment = ThisCallerScreenClass.TicketCellHeight

                    End Select


                    ' Single walk: X runs over the pattern's indices, and after each cell IntX and
                    ' IntY move by the per-cell increments. That is how one loop draws rows,
                    ' columns and both diagonals.
                    If LoopOneIncrement = 1 Then


                        For X = Loop1Start To Loop1End Step Loop1Increment


                            ' SymbolColor follows the card column worked out from the index:
                            ' column 2 is yellow, column 3 light sky blue and column 4 white. The
                            ' column-2 test includes FlashBoardBorderWidth between 6 and 14.
                            If X = 1 Or X = 5 Or X = 9 Or X = 13 Then 'Make Col 1 BG Coral

                                SymbolColor = Brushes.Coral

                            ElseIf X = 2 Or X = 6 Or X = FlashBoardBorderWidth Or X = 14 Then

                                SymbolColor = Brushes.Yellow

                            ElseIf X = 3 Or X = 7 Or X = 11 Or X = 15 Then

                                SymbolColor = Brushes.LightSkyBlue

                            ElseIf X = 4 Or X = 8 Or X = 12 Or X = 16 Then

                                SymbolColor = Brushes.White

                            End If

                            ' As in the regular branch, Cell_String is measured with Cell_Font
                            ' first, and only the current number's cell is remeasured with
                            ' WinningCell_Font.
                            ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                            ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)


                            ' The current number's cell is rebuilt from the bottom up on every
                            ' tick: white cell, inset symbol square, marker circle, ring, then the
                            ' number. Nothing from the previous tick survives beneath it.
                            If ThisTicketData(X) = CStr(CurrentNumber) Then

                                ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                ' The symbol square shrinks by twice the indent in each direction.
                                ' With an 80 by 60 cell and an indent of 10, it is 60 by 40,
                                ' placed 10 pixels in from the cell's corner.
                                ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                ' The marker is a circle with diameter TicketCellHeight - 8,
                                ' centred across the cell. For an 80 by 60 cell the left edge is 4
                                ' + (80 - 60) / 2 = 14 pixels in and the diameter is 52, so it
                                ' ends 14 pixels from the right edge.
                                ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))
                                ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                ' The number is placed 4 pixels below the centred position here,
                                ' compared with 2 pixels on the regular ticket.
                                ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                            ElseIf ThisNumberBeenCalled(X) = 1 Then

                                'Special One for Multi-Jackpot Option On

                                If My.Settings.GameType = GameTypes.Multi_Jackpot_Quick_Zap Or My.Settings.GameType = GameTypes.Multi_No_Specific_Jackpot_Symbol_Quick_Zap Then

                                    ' In the two multi-jackpot game types, the called cell at
                                    ' index 1 is filled edge to edge with BigBrushWinner instead
                                    ' of getting a circle, so that whole cell flashes. At alpha
                                    ' 191 the symbol colour shows faintly through. On off steps
                                    ' the transparent brush leaves the symbol square in plain
                                    ' view.
                                    If X = 1 Then

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    Else

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                        ' Every other called cell is rebuilt with white, the
                                        ' symbol square and a filled circle. It gets no ring,
                                        ' since the ring is reserved for the current number.
                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                Else

                                    'Must be 'Regular' Quick Zap

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                End If

                            End If

                            ' In single-walk mode both coordinates move after every cell, which is
                            ' why the diagonal patterns need no separate row handling.
                            IntX += X_Increment
                            IntY += Y_Increment
                            Loop1 += 1

                        Next X


                    ElseIf LoopOneIncrement = 2 Then


                        ' Pass mode: Counter_2 only counts the passes. Within a pass X moves right
                        ' by X_Increment only, and the vertical move and the index window shift
                        ' happen between passes.
                        For Counter_2 = InnerLoop1Start To InnerLoop1End

                            For X = Loop1Start To Loop1End Step Loop1Increment


                                If X = 1 Or X = 5 Or X = 9 Or X = 13 Then 'Make Col 1 BG Coral

                                    SymbolColor = Brushes.Coral

                                ElseIf X = 2 Or X = 6 Or X = FlashBoardBorderWidth Or X = 14 Then

                                    SymbolColor = Brushes.Yellow

                                ElseIf X = 3 Or X = 7 Or X = 11 Or X = 15 Then

                                    SymbolColor = Brushes.LightSkyBlue

                                ElseIf X = 4 Or X = 8 Or X = 12 Or X = 16 Then

                                    SymbolColor = Brushes.White

                                End If


                                ThisCallerScreenClass.Cell_String = ThisTicketData(X)

                                ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font)


                                If ThisTicketData(X) = CStr(CurrentNumber) Then

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                    ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                    ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))
                                    ThisCallerScreenClass.TicketGraphics.DrawEllipse(WinningLine_Pen, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                    ThisCallerScreenClass.String_SizeF = ThisCallerScreenClass.TicketGraphics.MeasureString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font)

                                    ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.WinningCell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                ElseIf ThisNumberBeenCalled(X) = 1 Then

                                    'Special One for Multi-Jackpot Option On

                                    If My.Settings.GameType = GameTypes.Multi_Jackpot_Quick_Zap Or My.Settings.GameType = GameTypes.Multi_No_Specific_Jackpot_Symbol_Quick_Zap Then

                                        If X = 1 Then

                                            ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                            ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                            ThisCallerScreenClass.TicketGraphics.FillRectangle(BigBrushWinner, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                            ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                        Else

                                            ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                            ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                            ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                            ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                        End If

                                    Else

                                        'Must be 'Regular' Quick Zap


                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(System.Drawing.Brushes.White, IntX + 1, IntY + 1, CInt(ThisCallerScreenClass.TicketCellWidth - 2), CInt(ThisCallerScreenClass.TicketCellHeight - 2))

                                        ThisCallerScreenClass.TicketGraphics.FillRectangle(SymbolColor, IntX + BackgroundCellIndent, IntY + BackgroundCellIndent, CInt(ThisCallerScreenClass.TicketCellWidth - (2 * BackgroundCellIndent)), CInt(ThisCallerScreenClass.TicketCellHeight - (2 * BackgroundCellIndent)))

                                        ThisCallerScreenClass.TicketGraphics.FillEllipse(BigBrushWinner, CInt(IntX + 4 + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.TicketCellHeight) / 2)), IntY + 4, CInt(ThisCallerScreenClass.TicketCellHeight - 8), CInt(ThisCallerScreenClass.TicketCellHeight - 8))

                                        ThisCallerScreenClass.TicketGraphics.DrawString(ThisCallerScreenClass.Cell_String, ThisCallerScreenClass.Cell_Font, System.Drawing.Brushes.Black, IntX + ((ThisCallerScreenClass.TicketCellWidth - ThisCallerScreenClass.String_SizeF.Width) / 2), IntY + 4 + ((ThisCallerScreenClass.TicketCellHeight - ThisCallerScreenClass.String_SizeF.Height) / 2))

                                    End If

                                End If

                                IntX += X_Increment
                                Loop1 += 1

                            Next X

                            ' Adding NextRowIncrement to both bounds slides the same column
                            ' selection down the card. For example, with an increment of 4 the
                            ' window 1 to 4 becomes 5 to 8.
                            Loop1Start += NextRowIncrement
                            Loop1End += NextRowIncrement
                            ' IntX restarts at XAtLoop2End for each new pass while IntY moves down
                            ' by Y_Increment. A pattern whose X was shifted at the start must
                            ' therefore store that shifted X in XAtLoop2End.
                            IntX = XAtLoop2End
                            IntY += Y_Increment

                        Next Counter_2


                    End If

                    ' End of Quick Zap
                End If


                ' Invalidate asks the label to repaint so the changes to TicketBitmap become
                ' visible. It runs inside the Try, before the Finally disposes the Graphics.
                ThisCallerScreenClass.TicketLabel.Invalidate()
                Finally
                ' A new Graphics is created every tick, so it is disposed every tick as well. The
                ' brushes and pen released next are whichever objects the step chose. On the
                ' normal path this means each drawing object made this tick is released exactly
                ' once.
                ThisCallerScreenClass.TicketGraphics.Dispose()

                ' The banner brush is created anew each tick and is disposed here with the others.
                BigBrushWinner.Dispose()
                BigBrushLoser.Dispose()
                WinningLine_Pen.Dispose()
                End Try

            Next ThisCallerScreenClass

        Catch ex As Exception
            ' Any exception from any screen ends this tick's pass and is reported in a modal box
            ' titled with the handler's name. Nothing here stops the timer, so later ticks run the
            ' pass again from the first screen.
            MessageBox.Show(ex.Message, "WinningLineFlashTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try


    End Sub

End Class
