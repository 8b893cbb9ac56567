Imports System.Media
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports DirectShowLib

Partial Public Class CallerScreenClass : Inherits Form

    Public Sub LayoutTheFlashboard(ByVal CallerScreen As CallerScreenClass)
        ' Any failure ends up in the Catch below, for example an index past the number of tiles in
        ' the panel. In that case the offset reset at the end of the branch is not reached, so
        ' FlashBoard_XVar or FlashBoard_YVar keeps its part-way value.
        Try
            ' With regular bingo on, layouts 1 to 4 apply and tile colours are left alone.
            ' Otherwise layouts 5 and 6 apply, and they also set background colours.
            If My.Settings.PlayingRegularBingo = True Then
                If CallerScreen.flashboard_Layout = 1 Then
                    For I As Integer = 0 To 9
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 20).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 30).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 40).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 50).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 60).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 70).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 80).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 80).Width / 2 - CallerScreen.FlashBoard_XVar
                        ' Shrinking the offset by one tile width moves the next column one tile to
                        ' the right. Continuing the example, the offset becomes 160 and column 1
                        ' lands at 220, then column 2 at 260, so the columns sit side by side with
                        ' no gaps.
                        CallerScreen.FlashBoard_XVar = CallerScreen.FlashBoard_XVar - CallerScreen.FlashBoardPanel.Controls(I).Width
                        ' Vertical stacking starts from the bottom tile, which sits one border
                        ' width above the panel's bottom edge. Each tile above is placed by
                        ' subtracting the height of the tile beneath it. Example: a panel height
                        ' of 500 and a tile height of 40 put I + 80 at 460 minus the border, I +
                        ' 70 forty pixels higher, and so on up to index I. The order of these
                        ' lines matters because each one reads the Top written on the line before.
                        CallerScreen.FlashBoardPanel.Controls(I + 80).Top = CallerScreen.FlashBoardPanel.Height - CallerScreen.FlashBoardPanel.Controls(I).Height - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Top = CallerScreen.FlashBoardPanel.Controls(I + 80).Top - CallerScreen.FlashBoardPanel.Controls(I + 80).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Controls(I + 70).Top - CallerScreen.FlashBoardPanel.Controls(I + 70).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Top = CallerScreen.FlashBoardPanel.Controls(I + 60).Top - CallerScreen.FlashBoardPanel.Controls(I + 60).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Top = CallerScreen.FlashBoardPanel.Controls(I + 50).Top - CallerScreen.FlashBoardPanel.Controls(I + 50).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Controls(I + 40).Top - CallerScreen.FlashBoardPanel.Controls(I + 40).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Top = CallerScreen.FlashBoardPanel.Controls(I + 30).Top - CallerScreen.FlashBoardPanel.Controls(I + 30).Height
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Top = CallerScreen.FlashBoardPanel.Controls(I + 20).Top - CallerScreen.FlashBoardPanel.Controls(I + 20).Height
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Top - CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Height
                    Next I
                    ' Resetting from the copy lets the next call start from the same offset;
                    ' without it, each call would push the board further to the right.
                    CallerScreen.FlashBoard_XVar = CallerScreen.FlashBoard_XVar_Copy
                ElseIf CallerScreen.flashboard_Layout = 2 Then
                    For I As Integer = 0 To 14
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 15).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 30).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 45).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 60).Width / 2 - CallerScreen.FlashBoard_XVar
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Left = CallerScreen.FlashBoardPanel.Width / 2 - CallerScreen.FlashBoardPanel.Controls(I + 75).Width / 2 - CallerScreen.FlashBoard_XVar
                        ' The offset shrinks by one tile width per column, exactly as in layout 1.
                        CallerScreen.FlashBoard_XVar = CallerScreen.FlashBoard_XVar - CallerScreen.FlashBoardPanel.Controls(I).Width
                        ' Tile I + 75 anchors the bottom of the column, and the five tiles above
                        ' are each stacked by the height of the tile below them.
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Top = CallerScreen.FlashBoardPanel.Height - CallerScreen.FlashBoardPanel.Controls(I).Height - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Controls(I + 75).Top - CallerScreen.FlashBoardPanel.Controls(I + 75).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Top = CallerScreen.FlashBoardPanel.Controls(I + 60).Top - CallerScreen.FlashBoardPanel.Controls(I + 60).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Controls(I + 45).Top - CallerScreen.FlashBoardPanel.Controls(I + 45).Height
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Top = CallerScreen.FlashBoardPanel.Controls(I + 30).Top - CallerScreen.FlashBoardPanel.Controls(I + 30).Height
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Controls(I + 15).Top - CallerScreen.FlashBoardPanel.Controls(I + 15).Height
                    Next I
                    ' The offset is reset so that repeated calls give the same positions.
                    CallerScreen.FlashBoard_XVar = CallerScreen.FlashBoard_XVar_Copy
                ElseIf CallerScreen.flashboard_Layout = 3 Then
                    For I As Integer = 0 To 9
                        CallerScreen.FlashBoardPanel.Controls(I + 80).Left = CallerScreen.FlashBoardPanel.Width - CallerScreen.FlashBoardPanel.Controls(I).Width - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Left = CallerScreen.FlashBoardPanel.Controls(I + 80).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Controls(I + 70).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Left = CallerScreen.FlashBoardPanel.Controls(I + 60).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Left = CallerScreen.FlashBoardPanel.Controls(I + 50).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Controls(I + 40).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Left = CallerScreen.FlashBoardPanel.Controls(I + 30).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left = CallerScreen.FlashBoardPanel.Controls(I + 20).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 80).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        ' Reducing the offset by one tile height drops the next row directly below
                        ' this one. Continuing the example, row 1 gets a Top of 170 and row 2 gets
                        ' 210.
                        CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar - CallerScreen.FlashBoardPanel.Controls(I).Height
                    Next I
                    ' The vertical offset is reset from its copy for the next call.
                    CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar_Copy
                ElseIf CallerScreen.flashboard_Layout = 4 Then
                    ' Layout 4 makes fifteen rows of six tiles, with indexes stepping by 15,
                    ' packed from the right and centred vertically as in layout 3.
                    For I As Integer = 0 To 14
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Left = CallerScreen.FlashBoardPanel.Width - CallerScreen.FlashBoardPanel.Controls(I).Width - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Controls(I + 75).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Left = CallerScreen.FlashBoardPanel.Controls(I + 60).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Controls(I + 45).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Left = CallerScreen.FlashBoardPanel.Controls(I + 30).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Controls(I + 15).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        ' The next row is placed one tile height lower.
                        CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar - CallerScreen.FlashBoardPanel.Controls(I).Height
                    Next I
                    ' The vertical offset is reset from its copy for the next call.
                    CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar_Copy
                End If
            Else
                If CallerScreen.flashboard_Layout = 5 Then
                    For I As Integer = 0 To 4
                        CallerScreen.FlashBoardPanel.Controls(I + 75).BackColor = Color.WhiteSmoke
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Left = CallerScreen.FlashBoardPanel.Width - CallerScreen.FlashBoardPanel.Controls(I).Width - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 70).BackColor = Color.WhiteSmoke
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Left = CallerScreen.FlashBoardPanel.Controls(I + 75).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 65).BackColor = Color.WhiteSmoke
                        CallerScreen.FlashBoardPanel.Controls(I + 65).Left = CallerScreen.FlashBoardPanel.Controls(I + 70).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 60).BackColor = Color.WhiteSmoke
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Controls(I + 65).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 55).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 55).Left = CallerScreen.FlashBoardPanel.Controls(I + 60).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 50).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Left = CallerScreen.FlashBoardPanel.Controls(I + 55).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 45).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Left = CallerScreen.FlashBoardPanel.Controls(I + 50).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 40).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Left = CallerScreen.FlashBoardPanel.Controls(I + 45).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 35).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 35).Left = CallerScreen.FlashBoardPanel.Controls(I + 40).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 30).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Controls(I + 35).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 25).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 25).Left = CallerScreen.FlashBoardPanel.Controls(I + 30).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 20).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Left = CallerScreen.FlashBoardPanel.Controls(I + 25).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 15).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Left = CallerScreen.FlashBoardPanel.Controls(I + 20).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        ' FlashBoardBorderWidth stands in the place of the step to the third tile
                        ' in the Coral band, matching its use as an index step in the other
                        ' layouts.
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left = CallerScreen.FlashBoardPanel.Controls(I + 15).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 5).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I + 5).Left = CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Controls(I + 5).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        ' The vertical centring is the same as in layout 3, with all sixteen tiles
                        ' of the row sharing one Top.
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 5).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 15).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 25).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 35).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 45).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 55).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 65).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 75).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        ' The next row is placed one tile height lower; the offset is reset after
                        ' the loop.
                        CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar - CallerScreen.FlashBoardPanel.Controls(I).Height
                    Next I
                    CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar_Copy
                ElseIf CallerScreen.flashboard_Layout = 6 Then
                    ' Layout 6 makes ten rows of eight tiles, stepping by 10, with the second step
                    ' written as FlashBoardBorderWidth. The tiles are coloured in pairs:
                    ' WhiteSmoke on the right, then LightSkyBlue, then Yellow, and Coral at the
                    ' left.
                    For I As Integer = 0 To 9
                        CallerScreen.FlashBoardPanel.Controls(I + 70).BackColor = Color.WhiteSmoke
                        ' The rightmost tile, I + 70, anchors the row against the right edge less
                        ' the border, and the other seven tiles follow leftward one tile width
                        ' apart.
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Left = CallerScreen.FlashBoardPanel.Width - CallerScreen.FlashBoardPanel.Controls(I).Width - FlashBoardBorderWidth
                        CallerScreen.FlashBoardPanel.Controls(I + 60).BackColor = Color.WhiteSmoke
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Left = CallerScreen.FlashBoardPanel.Controls(I + 70).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 50).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Left = CallerScreen.FlashBoardPanel.Controls(I + 60).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 40).BackColor = Color.LightSkyBlue
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Left = CallerScreen.FlashBoardPanel.Controls(I + 50).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 30).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Left = CallerScreen.FlashBoardPanel.Controls(I + 40).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + 20).BackColor = Color.Yellow
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Left = CallerScreen.FlashBoardPanel.Controls(I + 30).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left = CallerScreen.FlashBoardPanel.Controls(I + 20).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).BackColor = Color.Coral
                        CallerScreen.FlashBoardPanel.Controls(I).Left = CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Left - CallerScreen.FlashBoardPanel.Controls(I).Width
                        CallerScreen.FlashBoardPanel.Controls(I).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + FlashBoardBorderWidth).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 20).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 30).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 40).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 50).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 60).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        CallerScreen.FlashBoardPanel.Controls(I + 70).Top = CallerScreen.FlashBoardPanel.Height / 2 - CallerScreen.FlashBoardPanel.Controls(I).Height / 2 - CallerScreen.FlashBoard_YVar
                        ' Lowering the offset by one tile height places the next row directly
                        ' beneath this one.
                        CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar - CallerScreen.FlashBoardPanel.Controls(I).Height
                    Next I
                    ' The vertical offset is reset so the next call starts from the same place.
                    CallerScreen.FlashBoard_YVar = CallerScreen.FlashBoard_YVar_Copy
                End If
            End If
        Catch ex As Exception
            ' The error text is shown in a message box titled with the method name, and the method
            ' then returns normally, so callers get no signal that the layout did not finish.
            MessageBox.Show(ex.Message, "LayoutTheFlashboard", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
