' Computes fonts, text sizes and drawing positions for a bingo ticket image and stores them all in
' form-level fields rather than returning them. A new 24-bit bitmap and Graphics surface are
' created two pixels narrower and shorter than TicketLabel_Size. Each font starts at a size
' derived from TicketCellHeight or TicketCellWidth, then drops one point at a time until its
' sample text fits within a multiple of the cell width. TicketLabel_Size, TicketCellWidth,
' TicketCellHeight and TicketLabel_Font must already hold values before this runs.
Option Explicit On
Imports System.Drawing
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms

Partial Public Class CallerScreenClass
    Inherits Form

    Private Sub SetTicketLabelFonts(ByVal newFont As Font, ByVal newFontStyle As FontStyle)

        Try
            Dim TicketCellCols As Integer
            Dim TicketCellRows As Integer

            Dim cHeight_SerialNum As Single
            Dim cWidth_SerialNum As Single
            Dim cSize_GoodFalse As Single
            Dim cWidth_GoodFalse As Single
            Dim cHeight_Snowball As Single
            Dim cWidth_Snowball As Single


            ' Regular bingo uses a 9 by 3 grid, otherwise 4 by 4; the c-values are divisors for
            ' starting font sizes and multipliers for width limits.
            If My.Settings.PlayingRegularBingo Then
                TicketCellCols = 9
                TicketCellRows = 3
                cHeight_SerialNum = 4
                cWidth_SerialNum = 1.25
                cSize_GoodFalse = 2.9
                cWidth_GoodFalse = 6.5
                cHeight_Snowball = 2.2
                cWidth_Snowball = 6.5
            Else
                TicketCellCols = 4
                TicketCellRows = 4
                cHeight_SerialNum = 5.2
                cWidth_SerialNum = 0.75
                cSize_GoodFalse = 2.6
                cWidth_GoodFalse = 2.5
                cHeight_Snowball = 3.1
                cWidth_Snowball = 2.5
            End If


            TicketBitmap = New Bitmap(TicketLabel_Size.Width - 2, TicketLabel_Size.Height - 2, Drawing.Imaging.PixelFormat.Format24bppRgb)
            TicketGraphics = Graphics.FromImage(TicketBitmap)

            ' With a cell height of 40, the serial font starts at CInt(40 / 4) = 10 points for
            ' regular bingo, or CInt(40 / 5.2) = 8 otherwise.
            TicketLabelSerialNumber_FontSize = CInt(TicketCellHeight / cHeight_SerialNum)


            TicketLabelSerialNumber_Font = New Font(newFont.Name, TicketLabelSerialNumber_FontSize, newFontStyle Or FontStyle.Bold, GraphicsUnit.Point)
            SerialNumberString_SizeF = TextRenderer.MeasureText("56789", TicketLabelSerialNumber_Font)

            ' if width of string exceeds the available width, reduce the font size until it fits
            While TextRenderer.MeasureText("56789", TicketLabelSerialNumber_Font).Width >= TicketCellWidth * cWidth_SerialNum
                ' The shrunk font takes TicketLabel's family instead of newFont.Name. If nothing
                ' fits, the size reaches zero, the Font constructor throws, and the Catch reports
                ' it.
                TicketLabelSerialNumber_Font = New Font(TicketLabel.Font.FontFamily, TicketLabelSerialNumber_Font.Size - 1, TicketLabelSerialNumber_Font.Style, GraphicsUnit.Point)
            End While

            ' Re-measures after shrinking, so the first measurement above only matters when no
            ' shrinking happened.
            SerialNumberString_SizeF = TextRenderer.MeasureText("56789", TicketLabelSerialNumber_Font)

            ' The winner and false-claim font starts from cell width rather than height.
            TicketLabelGoodFalse_FontSize = CInt(TicketCellWidth / cSize_GoodFalse)
            TicketLabelGoodFalse_Font = New Font(newFont.Name, TicketLabelGoodFalse_FontSize, newFontStyle Or FontStyle.Regular, GraphicsUnit.Point)

            Winnerstring_SizeF = TicketGraphics.MeasureString(My.Settings.strWeHaveAWinner, TicketLabelGoodFalse_Font)
            LoserString_SizeF = TicketGraphics.MeasureString(My.Settings.strFalseClaim, TicketLabelGoodFalse_Font)

            ' if width of string exceeds the available width, reduce the font size until it fits
            If Winnerstring_SizeF.Width < LoserString_SizeF.Width Then
                ' Only the wider of the two messages is tested, because once it fits, the narrower
                ' one fits too.
                While TicketGraphics.MeasureString(My.Settings.strFalseClaim, TicketLabelGoodFalse_Font).Width >= TicketCellWidth * cWidth_GoodFalse
                    TicketLabelGoodFalse_Font = New Font(TicketLabel.Font.FontFamily, TicketLabelGoodFalse_Font.Size - 1, TicketLabelGoodFalse_Font.Style, GraphicsUnit.Point)
                End While
            Else
                While TicketGraphics.MeasureString(My.Settings.strWeHaveAWinner, TicketLabelGoodFalse_Font).Width >= TicketCellWidth * cWidth_GoodFalse
                    TicketLabelGoodFalse_Font = New Font(TicketLabel.Font.FontFamily, TicketLabelGoodFalse_Font.Size - 1, TicketLabelGoodFalse_Font.Style, GraphicsUnit.Point)
                End While
            End If


            ' Height comes from TextRenderer, while width comes from Graphics.MeasureString on the
            ' ticket bitmap.
            LoserString_SizeF.Height = TextRenderer.MeasureText(My.Settings.strFalseClaim, TicketLabelGoodFalse_Font).Height
            LoserString_SizeF.Width = TicketGraphics.MeasureString(My.Settings.strFalseClaim, TicketLabelGoodFalse_Font).Width
            ' Centres the false-claim text horizontally across the full label width.
            FalseXpos = (TicketLabel_Size.Width - LoserString_SizeF.Width) / 2


            Winnerstring_SizeF.Height = TextRenderer.MeasureText(My.Settings.strWeHaveAWinner, TicketLabelGoodFalse_Font).Height
            Winnerstring_SizeF.Width = TicketGraphics.MeasureString(My.Settings.strWeHaveAWinner, TicketLabelGoodFalse_Font).Width


            GoodXpos = (TicketLabel_Size.Width - Winnerstring_SizeF.Width) / 2

            ' The grid occupies G = rows × h + h / 4, and the text is centred in the strip below
            ' it. For H = 200, h = 40 and 3 rows, G = 130, so (70 / 2) − 20 / 2 + 130 − 1 = 154.
            GoodFalseYpos = (TicketLabel_Size.Height - ((TicketCellHeight * TicketCellRows) + (TicketCellHeight / 4))) / 2 - Winnerstring_SizeF.Height / 2 + ((TicketCellHeight * TicketCellRows) + (TicketCellHeight / 4)) - 1

            TicketLabelSerialNumberXpos = TicketCellWidth / 4
            ' The serial number is vertically centred on the same line as the winner text, inset a
            ' quarter cell from the left.
            TicketLabelSerialNumberYpos = CInt(GoodFalseYpos + Winnerstring_SizeF.Height / 2 - SerialNumberString_SizeF.Height / 2)

            ' The default layout uses newFont's name and style. Otherwise the snowball text copies
            ' TicketLabel's family and the winner and false-claim style.
            If My.Settings.UseRegularDefaultLayout Then

                SnowballText_FontSize = CInt(TicketCellHeight / cHeight_Snowball)

                SnowballText_Font = New Font(newFont.Name, SnowballText_FontSize, newFontStyle Or FontStyle.Regular, GraphicsUnit.Point)

                ' if width of string exceeds the available width, reduce the font size until it fits
                While TextRenderer.MeasureText(My.Settings.strYouveWonTheSnowball, SnowballText_Font).Width >= TicketCellWidth * cWidth_Snowball
                    ' Steps the integer size field so SnowballText_FontSize stays equal to the
                    ' font's actual size.
                    SnowballText_FontSize -= 1
                    SnowballText_Font = New Font(newFont.Name, SnowballText_FontSize, newFontStyle Or FontStyle.Regular, GraphicsUnit.Point)
                End While
            Else  ' set snowball font to winningticketlabelgoodfalse font
                SnowballText_FontSize = CInt(TicketCellHeight / cHeight_Snowball)

                SnowballText_Font = New Font(TicketLabel.Font.FontFamily, SnowballText_FontSize, TicketLabelGoodFalse_Font.Style, GraphicsUnit.Point)

                ' if width of string exceeds the available width, reduce the font size until it fits
                While TextRenderer.MeasureText(My.Settings.strYouveWonTheSnowball, SnowballText_Font).Width >= TicketCellWidth * cWidth_Snowball
                    SnowballText_FontSize -= 1
                    SnowballText_Font = New Font(TicketLabel.Font.FontFamily, SnowballText_FontSize, TicketLabelGoodFalse_Font.Style, GraphicsUnit.Point)
                End While
            End If

            SnowballString_SizeF.Height = TextRenderer.MeasureText(My.Settings.strYouveWonTheSnowball, SnowballText_Font).Height
            SnowballString_SizeF.Width = TicketGraphics.MeasureString(My.Settings.strYouveWonTheSnowball, SnowballText_Font).Width

            SnowballTextXpos = (TicketLabel_Size.Width - SnowballString_SizeF.Width) / 2

            ' Uses the same formula as GoodFalseYpos, so the snowball text is centred on that same
            ' strip below the grid.
            SnowballTextYpos = (TicketLabel_Size.Height - ((TicketCellHeight * TicketCellRows) + (TicketCellHeight / 4))) / 2 - SnowballString_SizeF.Height / 2 + ((TicketCellHeight * TicketCellRows) + (TicketCellHeight / 4)) - 1


            ' This is the left margin that centres the grid. For a 400-pixel width, 9 columns and
            ' 40-pixel cells, it is CInt(40 / 2) = 20.
            TicketLabel_XVar = CInt((TicketLabel_Size.Width - (TicketCellCols * TicketCellWidth)) / 2)

            ' The grid top is offset by a quarter cell, which matches the h / 4 term in the Y
            ' formulas above.
            TicketLabel_YVar = CSng(TicketCellHeight / 4)


            ' set properties for Cell_Font (unwinning bingo #) and WinningCell_Font (winning bingo #)
            Cell_FontSize = FunctionsModule.CalculateFontSize(TicketCellWidth, TicketCellHeight, "88", TicketLabel_Font.FontFamily, newFontStyle Or FontStyle.Regular, False)
            Cell_Font = New Font(newFont.Name, Cell_FontSize, newFontStyle Or FontStyle.Regular, GraphicsUnit.Point)
            ' Winning numbers use the same size as ordinary numbers, differing only by the bold
            ' style.
            WinningCell_Font = New Font(newFont.Name, Cell_FontSize, newFontStyle Or FontStyle.Bold, GraphicsUnit.Point)

            TicketLabel_Font = Cell_Font


            LineThickness = 2

        Catch ex As Exception
            ' Any failure stops the remaining assignments, so fields set before the error keep
            ' their new values and later ones keep their old values.
            MessageBox.Show(ex.Message, "SetTicketLabelFonts", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


End Class
