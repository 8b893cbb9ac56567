Option Explicit On

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

#Region "Setup the Bingo Screen with default values and the current flashboard layout"

    ''' <summary>
    ''' Lays out Me's caller screen. It records sizes, fonts and both with-flashboard and
    ''' no-flashboard locations for each label and button, and sizes the 90 flashboard cells for
    ''' flashboard_Layout. It then applies the no-board positions to the controls. CallerScreen
    ''' decides primary or secondary handling and receives the flashboard and ticket setup calls.
    ''' Layouts 1 to 4 serve regular games and 5 and 6 quick games. FlashBoardPanel must hold at
    ''' least 90 child controls. Any exception ends the remaining steps and is shown in a message
    ''' box.
    ''' </summary>
    Public Sub SetupBingoScreen_DefaultLayout(ByVal CallerScreen As CallerScreenClass)
        ' Sizes start at 0. If flashboard_Layout matches none of the branches for the current game
        ' type, the cell size and both counts stay 0.
        Dim FlashBoard_CellSize As New Size
        Dim FlashBoard_Leftmost_X As Integer
        Dim FirstElementFontSize As Single
        ' ColumnBorder and RowBorder are Bytes and hold 0 to 255. A FlashBoardBorderWidth above
        ' 255 would throw an overflow when assigned to them.
        Dim ColumnBorder As Byte
        Dim RowBorder As Byte

        Try
            ' X stays 0 for layouts 1, 2 and 5, and becomes the flashboard's right edge in layouts
            ' 3, 4 and 6. Every "+ X" and "Width − X" below relies on that.
            Dim X As Integer
            Dim Y As Single
            Dim x_left_label_fontsize As Single
            Dim x_right_label_fontsize As Single
            Dim LabelFontSize As Single

            ' Only on the primary screen are the buttons, speed box, serial number panel and
            ' history ribbon measured and laid out. The secondary screen skips this block, and the
            ' stored values for those controls are left as they are.
            If CallerScreen.isPrimaryScreen = True Then
                '   Get the original sizes for the "not BingoLingo" screen. 

                AutomaticCallingButton_Size = Me.AutomaticCallingButton.Size
                ' Centred horizontally, with its bottom 2 pixels above YHeight. The Double results
                ' of "/" are rounded into the Integer Point fields, with halves going to even.
                AutomaticCallingButton_NoFlashboardLocation = New Point((Me.ClientSize.Width - AutomaticCallingButton_Size.Width) / 2, YHeight - AutomaticCallingButton_Size.Height - 2)
                AutomaticCallingButton_WithFlashboardLocation = Me.AutomaticCallingButton.Location
                AutomaticCallingButton_Font = Me.AutomaticCallingButton.Font
                ' Each control's size, location and font are recorded as they stand on entry. Both
                ' location variants start equal, and only some of them are replaced below.
                CallerHelpCheckBox_Size = Me.CallerHelpCheckBox.Size
                CallerHelpCheckBox_NoFlashboardLocation = Me.CallerHelpCheckBox.Location
                CallerHelpCheckBox_WithFlashboardLocation = Me.CallerHelpCheckBox.Location
                CallerHelpCheckBox_Font = Me.CallerHelpCheckBox.Font
                CheckSNButton_Size = Me.CheckSNButton.Size
                CheckSNButton_NoFlashboardLocation = Me.CheckSNButton.Location
                CheckSNButton_WithFlashboardLocation = Me.CheckSNButton.Location
                CheckSNButton_Font = Me.CheckSNButton.Font
                ClaimBingoButton_Size = Me.ClaimBingoButton.Size
                ClaimBingoButton_NoFlashboardLocation = Me.ClaimBingoButton.Location
                ClaimBingoButton_WithFlashboardLocation = Me.ClaimBingoButton.Location
                ClaimBingoButton_Font = Me.ClaimBingoButton.Font
                CountdownTimerLabel_Size = Me.CountdownTimerLabel.Size
                CountdownTimerLabel_NoFlashboardLocation = Me.CountdownTimerLabel.Location
                CountdownTimerLabel_WithFlashboardLocation = Me.CountdownTimerLabel.Location
                CountdownTimerLabel_Font = Me.CountdownTimerLabel.Font
                ExitButton_Size = Me.ExitButton.Size
                ExitButton_NoFlashboardLocation = Me.ExitButton.Location
                ExitButton_WithFlashboardLocation = Me.ExitButton.Location
                ExitButton_Font = Me.ExitButton.Font
                FalseCallButton_Size = Me.FalseCallButton.Size
                FalseCallButton_NoFlashboardLocation = Me.FalseCallButton.Location
                FalseCallButton_WithFlashboardLocation = Me.FalseCallButton.Location
                FalseCallButton_Font = Me.FalseCallButton.Font
                GoodCallButton_Size = Me.GoodCallButton.Size
                GoodCallButton_NoFlashboardLocation = Me.GoodCallButton.Location
                GoodCallButton_WithFlashboardLocation = Me.GoodCallButton.Location
                GoodCallButton_Font = Me.GoodCallButton.Font
                HistoryRibbonRichTextBox_Size = Me.HistoryRibbonRichTextBox.Size
                HistoryRibbonRichTextBox_NoFlashboardLocation = Me.HistoryRibbonRichTextBox.Location
                HistoryRibbonRichTextBox_WithFlashboardLocation = Me.HistoryRibbonRichTextBox.Location
                HistoryRibbonRichTextBox_Font = Me.HistoryRibbonRichTextBox.Font
                NextGameButton_Size = Me.NextGameButton.Size
                NextGameButton_NoFlashboardLocation = Me.NextGameButton.Location
                NextGameButton_WithFlashboardLocation = Me.NextGameButton.Location
                NextGameButton_Font = Me.NextGameButton.Font
                RedoButton_Size = Me.RedoButton.Size
                RedoButton_NoFlashboardLocation = Me.RedoButton.Location
                RedoButton_WithFlashboardLocation = Me.RedoButton.Location
                RedoButton_Font = Me.RedoButton.Font
                SerialNoInputPanel_Size = Me.SerialNoInputPanel.Size
                SerialNoInputPanel_NoFlashboardLocation = Me.SerialNoInputPanel.Location
                SerialNoInputPanel_WithFlashboardLocation = Me.SerialNoInputPanel.Location
                SerialNoInputPanel_Font = Me.SerialNoInputPanel.Font
                SerialNoInputPanelSerialNumberLabel_Size = Me.SerialInputPanelLabel.Size
                SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation = Me.SerialInputPanelLabel.Location
                SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation = Me.SerialInputPanelLabel.Location
                SerialNoInputPanelSerialNumberLabel_Font = Me.SerialInputPanelLabel.Font
                SerialNoInputTextbox_Size = Me.SerialNoInputTextbox.Size
                SerialNoInputTextbox_NoFlashboardLocation = Me.SerialNoInputTextbox.Location
                SerialNoInputTextbox_WithFlashboardLocation = Me.SerialNoInputTextbox.Location
                SerialNoInputTextbox_Font = Me.SerialNoInputTextbox.Font
                SpeedGroupbox_Size = Me.SpeedGroupBox.Size
                SpeedGroupbox_NoFlashboardLocation = Me.SpeedGroupBox.Location
                SpeedGroupbox_WithFlashboardLocation = Me.SpeedGroupBox.Location
                SpeedGroupbox_Font = Me.SpeedGroupBox.Font
                SpeedMinusButton_Size = Me.SpeedMinusButton.Size
                SpeedMinusButton_NoFlashboardLocation = Me.SpeedMinusButton.Location
                SpeedMinusButton_WithFlashboardLocation = Me.SpeedMinusButton.Location
                SpeedMinusButton_Font = Me.SpeedMinusButton.Font
                SpeedPlusButton_Size = Me.SpeedPlusButton.Size
                SpeedPlusButton_NoFlashboardLocation = Me.SpeedPlusButton.Location
                SpeedPlusButton_WithFlashboardLocation = Me.SpeedPlusButton.Location
                SpeedPlusButton_Font = Me.SpeedPlusButton.Font
                SpeedTextLabel_Size = Me.SpeedTextLabel.Size
                SpeedTextLabel_NoFlashboardLocation = Me.SpeedTextLabel.Location
                SpeedTextLabel_WithFlashboardLocation = Me.SpeedTextLabel.Location
                SpeedTextLabel_Font = Me.SpeedTextLabel.Font
                UndoButton_Size = Me.UndoButton.Size
                UndoButton_NoFlashboardLocation = Me.UndoButton.Location
                UndoButton_WithFlashboardLocation = Me.UndoButton.Location
                UndoButton_Font = Me.UndoButton.Font

                '   Get the width of the string Serial Number. 
                SerialNumberString_SizeF = TextRenderer.MeasureText(My.Settings.strSerialNumber, Me.SerialInputPanelLabel.Font)

                '   Get the width of the string Check SN. 
                CheckSNString_SizeF = TextRenderer.MeasureText(My.Settings.strCheckSN, Me.CheckSNButton.Font)

                '   Make the serial number panel wide enough for its label, textbox and button.
                Me.SerialNoInputPanel.Size = New Size(SerialInputPanelLabel.Width + SerialNoInputTextbox.Width + CheckSNButton.Width + 22, Me.SerialNoInputPanel.Height)

                '   Lay out the label, the textbox and the button inside the panel.
                Me.SerialInputPanelLabel.Left = 4
                ' The panel width set above is label + textbox + button + 22. That is 4 before the
                ' label, 4 between label and textbox, 6 after the button, and 8 between textbox
                ' and button. Example: label 100, textbox 120, button 80 give a 322-wide panel,
                ' the textbox at 108 and the button at 236.
                Me.SerialNoInputTextbox.Left = Me.SerialInputPanelLabel.Right + 4
                Me.CheckSNButton.Left = Me.SerialNoInputPanel.Width - Me.CheckSNButton.Width - 6

                '   Get the original sizes for the "not BingoLingo" screen. 

                SerialNoInputPanel_Size = Me.SerialNoInputPanel.Size
                ' This is read again after the panel was widened above, so the centred location
                ' uses the new width. It and the inner locations after it must stay below the
                ' resize and the moves. The panel bottom sits 1 pixel above YHeight.
                SerialNoInputPanel_NoFlashboardLocation = New Point((Me.ClientSize.Width - SerialNoInputPanel_Size.Width) / 2, YHeight - SerialNoInputPanel_Size.Height - 1)
                SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation = Me.SerialInputPanelLabel.Location
                SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation = Me.SerialInputPanelLabel.Location
                SerialNoInputTextbox_NoFlashboardLocation = Me.SerialNoInputTextbox.Location
                SerialNoInputTextbox_WithFlashboardLocation = Me.SerialNoInputTextbox.Location
                CheckSNButton_NoFlashboardLocation = Me.CheckSNButton.Location
                CheckSNButton_WithFlashboardLocation = Me.CheckSNButton.Location

                '   First put the Speed box at the left bottom of the screen. 
                Me.SpeedGroupBox.Location = New Point(2, YHeight - Me.SpeedGroupBox.Height - 2)

                '   Get the width of the string speed plus a bit and if the speed box is narrower layout the components and increase its width to match. 
                SpeedBoxTextString_SizeF = TextRenderer.MeasureText(My.Settings.strSpeed, Me.SpeedGroupBox.Font)

                ' The minimum width comes from the parts: both buttons, the speed text, the
                ' countdown label and 30 pixels of spacing. The check below widens it further when
                ' the caption is longer.
                Me.SpeedGroupBox.Size = New Size(SpeedMinusButton.Width + SpeedPlusButton.Width + SpeedTextLabel.Width + 24 + CountdownTimerLabel.Width + 6, Me.SpeedGroupBox.Height)

                ' The caption measured above plus 16 pixels sets the lowest width the box may
                ' have.
                If Me.SpeedGroupBox.Width < (SpeedBoxTextString_SizeF.Width + 16) Then
                    '   Get the width of the string speed plus a bit and increase the rectangle's width to match. 
                    Me.SpeedGroupBox.Width = SpeedBoxTextString_SizeF.Width + 16
                End If

                ' Example with a 180-wide box, buttons 30 wide, countdown 50 and speed text 40.
                ' Minus goes at 6, countdown at 124, plus at 88, and the speed text at 36 + (88 −
                ' 36 − 40) / 2 = 42, centred between the two buttons.
                Me.SpeedMinusButton.Left = 6
                Me.CountdownTimerLabel.Left = Me.SpeedGroupBox.Width - Me.CountdownTimerLabel.Width - 6
                Me.SpeedPlusButton.Left = Me.CountdownTimerLabel.Left - 6 - Me.SpeedPlusButton.Width
                Me.SpeedTextLabel.Left = (Me.SpeedMinusButton.Right + ((Me.SpeedPlusButton.Left - Me.SpeedMinusButton.Right - Me.SpeedTextLabel.Width) / 2))
                ' These are read again after the moves above so the stored values match the
                ' controls. The block near the end applies SpeedGroupbox_Size and its no-board
                ' location, so these lines must stay after the layout.
                CountdownTimerLabel_Size = Me.CountdownTimerLabel.Size
                CountdownTimerLabel_NoFlashboardLocation = Me.CountdownTimerLabel.Location
                CountdownTimerLabel_WithFlashboardLocation = Me.CountdownTimerLabel.Location
                SpeedGroupbox_Size = Me.SpeedGroupBox.Size
                SpeedGroupbox_NoFlashboardLocation = Me.SpeedGroupBox.Location
                SpeedGroupbox_WithFlashboardLocation = Me.SpeedGroupBox.Location
                SpeedMinusButton_Size = Me.SpeedMinusButton.Size
                SpeedMinusButton_NoFlashboardLocation = Me.SpeedMinusButton.Location
                SpeedMinusButton_WithFlashboardLocation = Me.SpeedMinusButton.Location
                SpeedPlusButton_Size = Me.SpeedPlusButton.Size
                SpeedPlusButton_NoFlashboardLocation = Me.SpeedPlusButton.Location
                SpeedPlusButton_WithFlashboardLocation = Me.SpeedPlusButton.Location
                SpeedTextLabel_Size = Me.SpeedTextLabel.Size
                SpeedTextLabel_NoFlashboardLocation = Me.SpeedTextLabel.Location
                SpeedTextLabel_WithFlashboardLocation = Me.SpeedTextLabel.Location

                '   Set up the history ribbon and text with default values. 
                HistoryRibbonRichTextBox_Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
                ' 40 is the ribbon height that the flashboard sizing below reserves. Once Undo and
                ' Redo are placed, the stored ribbon size is replaced by a 23-pixel height, after
                ' the board has already been sized. On the secondary screen this line is skipped,
                ' and whatever HistoryRibbonRichTextBox_Size already holds is used.
                HistoryRibbonRichTextBox_Size.Height = 40
            End If

            '   Get the original sizes for the "not BingoLingo" screen. 
            CurrentCalledNumberLabel_SizeSmall = Me.CurrentCalledNumberLabel.Size
            ' Small and large start equal to the label's current size. Both are replaced once the
            ' available spaces have been worked out.
            CurrentCalledNumberLabel_SizeLarge = Me.CurrentCalledNumberLabel.Size
            CurrentCalledNumberLabel_WelcomeLocation = Me.CurrentCalledNumberLabel.Location
            CurrentCalledNumberLabel_WithFlashboardLocation = Me.CurrentCalledNumberLabel.Location
            CurrentCalledNumberLabel_NoFlashboardLocation = Me.CurrentCalledNumberLabel.Location
            CurrentCalledNumberLabel_SmallFont = Me.CurrentCalledNumberLabel.Font

            CurrentGameLabel_Size = Me.CurrentGameLabel.Size
            CurrentGameLabel_NoFlashboardLocationTopCentre = Me.CurrentGameLabel.Location
            CurrentGameLabel_WithFlashboardLocationTopCentre = Me.CurrentGameLabel.Location
            CurrentGameLabel_Font = Me.CurrentGameLabel.Font

            FlashBoardPanel_Size = Me.FlashBoardPanel.Size
            FlashBoardPanel_Location = Me.FlashBoardPanel.Location
            FlashBoardPanel_Font = Me.FlashBoardPanel.Font
            GameNumberLabel_Size = Me.GameNumberLabel.Size
            GameNumberLabel_NoFlashboardLocation = Me.GameNumberLabel.Location
            GameNumberLabel_WithFlashboardLocation = Me.GameNumberLabel.Location
            GameNumberLabel_Font = Me.GameNumberLabel.Font
            GameNumberTextLabel_Size = Me.GameNumberTextLabel.Size
            GameNumberTextLabel_NoFlashboardLocation = Me.GameNumberTextLabel.Location
            GameNumberTextLabel_WithFlashboardLocation = Me.GameNumberTextLabel.Location
            GameNumberTextLabel_Font = Me.GameNumberTextLabel.Font
            PreviousNumberLabel_Size = Me.PreviousNumberLabel.Size
            PreviousNumberLabel_NoFlashboardLocation = Me.PreviousNumberLabel.Location
            PreviousNumberLabel_WithFlashboardLocation = Me.PreviousNumberLabel.Location
            PreviousNumberLabel_Font = Me.PreviousNumberLabel.Font
            PreviousNumberTextLabel_Size = Me.PreviousNumberTextLabel.Size
            PreviousNumberTextLabel_NoFlashboardLocation = Me.PreviousNumberTextLabel.Location
            PreviousNumberTextLabel_WithFlashboardLocation = Me.PreviousNumberTextLabel.Location
            PreviousNumberTextLabel_Font = Me.PreviousNumberTextLabel.Font
            TicketColourLabel_Size = Me.TicketColourLabel.Size
            TicketColourLabel_NoFlashboardLocationTopCentre = Me.TicketColourLabel.Location
            TicketColourLabel_WithFlashboardLocationTopCentre = Me.TicketColourLabel.Location
            TicketColourLabel_Font = Me.TicketColourLabel.Font
            TicketColourTextLabel_Size = Me.TicketColourTextLabel.Size
            TicketColourTextLabel_NoFlashboardLocation = Me.TicketColourTextLabel.Location
            TicketColourTextLabel_WithFlashboardLocation = Me.TicketColourTextLabel.Location
            TicketColourTextLabel_Font = Me.TicketColourTextLabel.Font
            TicketLabel_Size = Me.TicketLabel.Size
            TicketLabel_NoFlashboardLocation = Me.TicketLabel.Location
            TicketLabel_WithFlashboardLocation = Me.TicketLabel.Location
            TicketLabel_Font = Me.TicketLabel.Font
            TotalNumbersLabel_Size = Me.TotalNumbersLabel.Size
            TotalNumbersLabel_NoFlashboardLocation = Me.TotalNumbersLabel.Location
            TotalNumbersLabel_WithFlashboardLocation = Me.TotalNumbersLabel.Location
            TotalNumbersLabel_Font = Me.TotalNumbersLabel.Font
            TotalNumbersTextLabel_Size = Me.TotalNumbersTextLabel.Size
            TotalNumbersTextLabel_NoFlashboardLocation = Me.TotalNumbersTextLabel.Location
            TotalNumbersTextLabel_WithFlashboardLocation = Me.TotalNumbersTextLabel.Location
            TotalNumbersTextLabel_Font = Me.TotalNumbersTextLabel.Font

            '   Set up the flash board's  details in a Collection for access by IBC - even if not visible. 
            For Counter_2 = 1 To 90
                ' Cells are added in the panel's Controls order, indexes 0 to 89, even when the
                ' board is hidden. A panel with fewer than 90 children throws here, and the method
                ' ends in the Catch.
                BoardCollection.Add(FlashBoardPanel.Controls(Counter_2 - 1))
            Next
            '   Work out which flashboard layout is showing - regular or quick. 
            If My.Settings.PlayingRegularBingo = True Then
                '  At the top or bottom of the screen rows of flashboard cells need to be as small as possible.  
                If flashboard_Layout = 1 Then
                    '   15 rows. 
                    FlashBoard_CellSize.Height = YHeight / 15

                    '   This is not a column border. 
                    ColumnBorder = FlashBoardBorderWidth

                    '   A row has an extra non cell width. 
                    RowBorder = 9
                ElseIf flashboard_Layout = 2 Then
                    '   12 rows. 
                    FlashBoard_CellSize.Height = YHeight / 12

                    '   This should make big outer borders on the flashboard. 
                    ColumnBorder = 15
                    ' 15 columns by 6 rows. The product must equal the 90 cells shown in regular
                    ' games.
                    RowBorder = 6
                ElseIf flashboard_Layout = 3 Then
                    '   Allow for non flash board components of the screen - with flash board - variable width available. 
                    '   10 rows. 
                    FlashBoard_CellSize.Height = (YHeight - 20 - HistoryRibbonRichTextBox_Size.Height) / 10

                    '   This is not a column border. 
                    ColumnBorder = 9

                    '   A row has an extra non cell width. 
                    RowBorder = FlashBoardBorderWidth
                ElseIf flashboard_Layout = 4 Then
                    '   Allow for non flash board components of the screen - with flash board - variable width available. 
                    '   15 rows. 
                    FlashBoard_CellSize.Height = (YHeight - 20 - HistoryRibbonRichTextBox_Size.Height) / 15

                    '   This should make big outer borders between the flashboard and the next column. 
                    ColumnBorder = 6
                    ' 6 columns by 15 rows, the same 90 cells turned on their side.
                    RowBorder = 15
                End If

                '   Set the cell width from the row height. 
                FlashBoard_CellSize.Width = (FlashBoard_CellSize.Height * 1.25)

                ' ColumnBorder and RowBorder work as cell counts, not borders. The panel is cell
                ' width × ColumnBorder + 20 wide and cell height × RowBorder + 20 high. Layout 2
                ' gives 15 × 6 = 90 cells and layout 4 gives 6 × 15. Layouts 1 and 3 take one of
                ' their two counts from FlashBoardBorderWidth. The loops below shrink one pixel at
                ' a time, so they stop at the largest whole-pixel size, no bigger than the
                ' starting one, that fits.
                If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                    '   decrease the flashboard cell width until the toal #cells wide it's not too wide. 
                    While (FlashBoard_CellSize.Width * ColumnBorder) + 20 > Me.ClientSize.Width
                        '   Reduce the cell size because the flashboard is too wide. 
                        FlashBoard_CellSize.Width -= 1
                    End While

                    '   Set the cell height from the cell width. 
                    FlashBoard_CellSize.Height = (FlashBoard_CellSize.Width / 1.25)

                    '   decrease the flashboard cell heght until the toal #cells high it's not too high as well. 
                    While (FlashBoard_CellSize.Height * RowBorder) + 20 + HistoryRibbonRichTextBox_Size.Height + 6 > YHeight * 0.625
                        ' Layouts 1 and 2 keep the board, its 20-pixel margin, the ribbon height
                        ' and 6 pixels within 62.5% of YHeight. The rest is left for the game name
                        ' and numbers above. Example with YHeight 1080, a 1920-wide client and
                        ' layout 2: height 90, width 112.5 stored as 112 (halves round to even).
                        ' 112 × 15 + 20 = 1700 fits, so the width stays. The height goes back to
                        ' 90 (89.6 rounded). 90 × 6 + 20 + 40 + 6 = 606 is under 675.
                        FlashBoard_CellSize.Height -= 1
                    End While

                    '   Set the cell width to give an exact gapless multiple. 
                    FlashBoard_CellSize.Width = FlashBoard_CellSize.Height * 1.25
                ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                    '   Set the flashboard cell height so that it comfortably fits the screen. 
                    While (FlashBoard_CellSize.Height * RowBorder) + 20 + HistoryRibbonRichTextBox_Size.Height + SerialNoInputPanel_Size.Height + 6 > YHeight
                        ' Layouts 3 and 4 sit beside the other elements, so the height may use all
                        ' of YHeight less the margin, the ribbon, the serial number panel and 6
                        ' pixels. The width is then held to half the client width, and the height
                        ' is taken again from that width so the 1.25 shape holds.
                        FlashBoard_CellSize.Height -= 1
                    End While

                    '   Set the flashboard cell width to preserve the cell ratio. 
                    FlashBoard_CellSize.Width = FlashBoard_CellSize.Height * 1.25

                    '   decrease the flashboard cell width until the toal #cells wide it's not too wide for layout 3. 
                    While (FlashBoard_CellSize.Width * ColumnBorder) + 20 + 6 > Me.ClientSize.Width / 2
                        '   Reduce the cell size because the flashboard is too wide. 
                        FlashBoard_CellSize.Width -= 1
                    End While

                    '   Set the cell height from the cell width. 
                    FlashBoard_CellSize.Height = (FlashBoard_CellSize.Width / 1.25)
                End If
            Else
                '  At the top or bottom of the screen rows of flashboard cells need to be as small as possible.  
                If flashboard_Layout = 5 Then
                    '   12 rows. 
                    FlashBoard_CellSize.Height = YHeight / 12

                    '   This should make big outer borders on the flashboard. 
                    ColumnBorder = 16
                    ' 16 columns by 5 rows gives 80 cells. That matches the quick game, where
                    ' cells 81 to 90 are hidden at the end of this method.
                    RowBorder = 5
                ElseIf flashboard_Layout = 6 Then
                    '   Allow for non flash board components of the screen - with flash board - variable width available. 
                    '   11 rows. 
                    FlashBoard_CellSize.Height = (YHeight - 20 - HistoryRibbonRichTextBox_Size.Height) / 11

                    '   This should make big outer borders between the flashboard and the next column. 
                    ColumnBorder = 8
                    ' 8 columns. The row count is FlashBoardBorderWidth, so 8 × that value is the
                    ' number of cells placed.
                    RowBorder = FlashBoardBorderWidth
                End If

                '   Set the cell width from the row height. 
                FlashBoard_CellSize.Width = (FlashBoard_CellSize.Height * 1.25)

                If flashboard_Layout = 5 Then
                    '   decrease the flashboard cell width until the toal #cells wide it's not too wide. 
                    While (FlashBoard_CellSize.Width * ColumnBorder) + 20 > Me.ClientSize.Width
                        '   Reduce the cell size because the flashboard is too wide. 
                        FlashBoard_CellSize.Width -= 1
                    End While

                    '   Set the cell height from the cell width. 
                    FlashBoard_CellSize.Height = (FlashBoard_CellSize.Width / 1.25)

                    '   decrease the flashboard cell heght until the toal #cells high it's not too high as well. 
                    While (FlashBoard_CellSize.Height * RowBorder) + 20 + HistoryRibbonRichTextBox_Size.Height + 6 > YHeight * 0.625
                        ' Same rules as layouts 1 and 2, with 16 columns and 5 rows. Example with
                        ' YHeight 1080, a 1920-wide client and the 40-pixel ribbon: width 112, 112
                        ' × 16 + 20 = 1812 fits, height 90, and 90 × 5 + 20 + 40 + 6 = 516 is
                        ' under 675.
                        FlashBoard_CellSize.Height -= 1
                    End While

                    '   Set the cell width to give an exact gapless multiple. 
                    FlashBoard_CellSize.Width = FlashBoard_CellSize.Height * 1.25
                ElseIf flashboard_Layout = 6 Then
                    '   Set the flashboard cell height so that it comfortably fits the screen. 
                    While (FlashBoard_CellSize.Height * RowBorder) + 20 + HistoryRibbonRichTextBox_Size.Height + SerialNoInputPanel_Size.Height + 6 > YHeight
                        ' Layout 6 follows layouts 3 and 4: first the full height, then half the
                        ' client width, then the height from the width.
                        FlashBoard_CellSize.Height -= 1
                    End While

                    '   Set the flashboard cell width to preserve the cell ratio. 
                    FlashBoard_CellSize.Width = FlashBoard_CellSize.Height * 1.25

                    '   decrease the flashboard cell width until the toal #cells wide it's not too wide for layout 6. 
                    While (FlashBoard_CellSize.Width * ColumnBorder) + 20 + 6 > Me.ClientSize.Width / 2
                        '   Reduce the cell size because the flashboard is too wide. 
                        FlashBoard_CellSize.Width -= 1
                    End While

                    '   Set the cell height from the cell width. 
                    FlashBoard_CellSize.Height = (FlashBoard_CellSize.Width / 1.25)
                End If
            End If

            '   And set the cell width by the ratio. 
            FlashBoard_CellSize.Width = FlashBoard_CellSize.Height * PublicVariablesModule.FlashBoard_CellSizeRatio

            '   Adjust the cell size if height is not even. 
            If (FlashBoard_CellSize.Height Mod 2) <> 0 Then
                '   Make sure that the flashboard height does not have extra rows of pixels at the top or bottom of the flashboard. 
                While (FlashBoard_CellSize.Height Mod 2) <> 0
                    ' An even height halves exactly when the top-left cell offset is worked out
                    ' below. For an odd value the loop runs once, so 91 becomes 90.
                    FlashBoard_CellSize.Height -= 1
                End While
            End If

            '   Adjust the cell size if width is not even. 
            If (FlashBoard_CellSize.Width Mod 2) <> 0 Then
                '   Make sure that the flashboard width does not have extra columns of pixels. 

                While (FlashBoard_CellSize.Width Mod 2) <> 0
                    ' The width was just set to height × FlashBoard_CellSizeRatio, replacing the
                    ' 1.25-based width the fitting loops worked with. It is made even the same
                    ' way, so 113 becomes 112.
                    FlashBoard_CellSize.Width -= 1
                End While
            End If

            '   Apply the cells' size to all cells. 
            For Counter As Integer = 1 To 90
                ' Cell text is cleared here and is not written back anywhere in this method.
                Me.FlashBoardPanel.Controls(Counter - 1).Text = ""
                Me.FlashBoardPanel.Controls(Counter - 1).Width = FlashBoard_CellSize.Width
                Me.FlashBoardPanel.Controls(Counter - 1).Height = FlashBoard_CellSize.Height

                ' The font is fitted once, from the first cell's size and the two-digit text "88",
                ' and reused for all 90 cells so every number shows at one size.
                If Counter = 1 Then
                    '   Use FlashBoard1's font size as all cells need the same font size. 
                    FirstElementFontSize = FunctionsModule.CalculateFontSize(FlashBoard_CellSize.Width, FlashBoard_CellSize.Height, "88", FlashBoard1.Font.FontFamily, FontStyle.Regular, False)
                End If

                '   Set the font type and size for all cells. 
                Me.FlashBoardPanel.Controls(Counter - 1).Font = New Font("Arial", FirstElementFontSize, FontStyle.Regular, GraphicsUnit.Point)
                ' Every cell is reset to the not-called colours, whatever was called before.
                Me.FlashBoardPanel.Controls(Counter - 1).ForeColor = FlashBoard_NotCalled_Color
                Me.FlashBoardPanel.Controls(Counter - 1).BackColor = FlashBoard_BackColor
            Next

            '   Copy the flashboard panel's font to the variable. 
            FlashBoardPanel_Font = FlashBoard1.Font

            '   Copy the non-updated cell font size to the variable. 
            BingoBoardNonCurrentNumber_FontSize = CInt(FirstElementFontSize)

            '   Copy the updated cell font size to the variable. Make it 8 bigger for the larger board. 
            BingoBoardCurrentNumber_FontSize = CInt(FirstElementFontSize + 8)

            '   And the flash board is the same size irrespective of how it's arranged. 
            FlashBoardPanel_Size = New Size((FlashBoardPanel.Controls(1).Width * ColumnBorder) + 20, (FlashBoardPanel.Controls(1).Height * RowBorder) + 20)

            '   set the location of the top left cell of the flash board within the flash board coordinates - not the form coordinates. 
            FlashBoard_XVar = (FlashBoardPanel_Size.Width / 2) - (Me.FlashBoardPanel.Controls(1).Width / 2) - ((FlashBoardPanel_Size.Width - (FlashBoardPanel.Controls(1).Width * ColumnBorder)) / 2)
            ' Both offsets reduce to cell size × (count − 1) / 2, because the panel is count ×
            ' cell + 20. Example: 15 columns of 112 pixels give a 1700-wide panel, and 850 − 56 −
            ' 10 = 784 = 7 × 112. 6 rows of 90 give a 560-high panel, and 280 − 45 − 10 = 225 =
            ' 2.5 × 90. Controls(1) stands for every cell because all 90 were given the same size
            ' above.
            FlashBoard_YVar = (FlashBoardPanel_Size.Height / 2) - (Me.FlashBoardPanel.Controls(1).Height / 2) - ((FlashBoardPanel_Size.Height - (Me.FlashBoardPanel.Controls(1).Height * RowBorder)) / 2)

            '   Do not update this left position 
            FlashBoard_XVar_Copy = FlashBoard_XVar
            FlashBoard_YVar_Copy = FlashBoard_YVar

            '   Work out the best font size for the regular current game label's text 
            If My.Settings.PlayingRegularBingo = True Then
                Me.CurrentGameLabel.Tag = SetNewCurrentGameLabel_Tag()
                '   Work out which is the longest regular label string. 
                Dim tempStr As String = GetLongestGameType_String(BingoTypes.Regular, CurrentGameLabel_Font)

                ' The first two arguments are the width and height allowed for the longest game
                ' name. For a 1920-wide client that is about 533 by 640. In layouts 3 and 4 the
                ' allowance comes from the width beside the board: a 900-wide panel on a 1920
                ' client gives about 464 by 340.
                If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                    '   For layouts 1 and 2 the maximum height and width come from the label display area. 
                    LabelFontSize = FunctionsModule.CalculateFontSize(Me.ClientSize.Width / 3.6, ClientSize.Width / 3, tempStr, Me.CurrentGameLabel.Font.FontFamily, FontStyle.Bold, True)
                ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                    '   For layouts 3 and 4 the maximum height and width come from part of the display area to the flashboard. 
                    LabelFontSize = FunctionsModule.CalculateFontSize((Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 2.2, (Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 3, tempStr, Me.CurrentGameLabel.Font.FontFamily, FontStyle.Bold, True)
                End If

                '   Select the game text to be the most compact size it can be. 
                CurrentGameLabel_Font = New Font("Arial", LabelFontSize, FontStyle.Bold, GraphicsUnit.Point)

                '   This should be the same width all the time. 
                CurrentGameLabel_Size = GetLongestGameType_Size(BingoTypes.Regular, CurrentGameLabel_Font)

                '   Add one pixel above and one pixel below the label text. 
                CurrentGameLabel_Size = New Size(CurrentGameLabel_Size.Width, CurrentGameLabel_Size.Height + 2)

                '   The label should be centred on the screen.  
                Me.CurrentGameLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, 4)
            Else
                ' In quick games, layout 5 allows half the client width for the game name. Layout
                ' 6 allows the width beside the board divided by 1.1.
                Me.CurrentGameLabel.Tag = SetNewCurrentGameLabel_Tag()
                Dim tempStr As String = GetLongestGameType_String(BingoTypes.Quick, CurrentGameLabel_Font)
                '   Work out the best font size for the quick current game label's text. 
                If flashboard_Layout = 5 Then
                    '   For layout 5 the maximum height and width come from the label display area. 
                    LabelFontSize = FunctionsModule.CalculateFontSize(Me.ClientSize.Width / 2, Me.ClientSize.Width / 3, tempStr, Me.CurrentGameLabel.Font.FontFamily, FontStyle.Bold, True)
                ElseIf flashboard_Layout = 6 Then
                    '   For layout 6 the maximum height and width come from part of the display area on the flashboard. 
                    LabelFontSize = FunctionsModule.CalculateFontSize((Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 1.1, (Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 3, tempStr, Me.CurrentGameLabel.Font.FontFamily, FontStyle.Bold, True)
                End If

                '   Select the game text to be the most compact size it can be. 
                CurrentGameLabel_Font = New Font("Arial", LabelFontSize, FontStyle.Bold, GraphicsUnit.Point)
                '   This should be the same width all the time. 
                CurrentGameLabel_Size = GetLongestGameType_Size(BingoTypes.Quick, CurrentGameLabel_Font)

                '   Add one pixel above and one pixel below the label text. 
                CurrentGameLabel_Size = New Size(CurrentGameLabel_Size.Width, CurrentGameLabel_Size.Height + 2)

                '   The label should be centred on the screen.  
                Me.CurrentGameLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, 4)
            End If

            ' FlashBoard_Leftmost_X is the width left on each side of the centred element, used as
            ' both the width and the height limit for the side captions. Example: a 1920 client
            ' with an 800-wide game label leaves 560 in layouts 1, 2 and 5. A 900-wide board
            ' leaves 510 in layouts 3, 4 and 6.
            If My.Settings.PlayingRegularBingo = True Then
                '   Work out the width available to the left of the game label for layout 1 or 2. 
                If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                    FlashBoard_Leftmost_X = (Me.ClientSize.Width - CurrentGameLabel_Size.Width) / 2
                ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                    FlashBoard_Leftmost_X = (Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 2
                End If
            Else
                '   Work out the width available to the left of the game label for layout 5 or 6. 
                If flashboard_Layout = 5 Then
                    FlashBoard_Leftmost_X = (Me.ClientSize.Width - CurrentGameLabel_Size.Width) / 2
                ElseIf flashboard_Layout = 6 Then
                    FlashBoard_Leftmost_X = (Me.ClientSize.Width - FlashBoardPanel_Size.Width) / 2
                End If
            End If

            '   Calculate the font sixe needed for the previous number text. 
            x_left_label_fontsize = FunctionsModule.CalculateFontSize(FlashBoard_Leftmost_X, FlashBoard_Leftmost_X, My.Settings.strPreviousNumber, Me.PreviousNumberTextLabel.Font.FontFamily, FontStyle.Regular, True)

            '   Calculate the font sixe needed for the numbers called text. 
            x_right_label_fontsize = FunctionsModule.CalculateFontSize(FlashBoard_Leftmost_X, FlashBoard_Leftmost_X, My.Settings.strNumbersCalled, Me.TotalNumbersTextLabel.Font.FontFamily, FontStyle.Regular, True)

            '   Compare font sixes. Use the smaller as they must be the same or smaller than the current game's. 
            If x_left_label_fontsize > x_right_label_fontsize Then
                '   The left font's font size should be no more than the right font's font size. 
                x_left_label_fontsize = x_right_label_fontsize
            Else
                ' The previous-number and numbers-called captions end up with one font size, the
                ' smaller of the two fits, so both sides match.
                x_right_label_fontsize = x_left_label_fontsize
            End If

            ' The size is then capped at the game label's size, so the side captions are never
            ' larger than the game name.
            If x_left_label_fontsize > LabelFontSize Then
                '   Make the labels font no longer than the current game label. 
                x_left_label_fontsize = LabelFontSize
                x_right_label_fontsize = LabelFontSize
            End If

            '   Make the name label's font the most compact cue it can. 
            PreviousNumberTextLabel_Font = New Font("Arial", x_left_label_fontsize, FontStyle.Regular, GraphicsUnit.Point)

            '   This should be the same width all the time. 
            PreviousNumberTextLabel_Size = TextRenderer.MeasureText(My.Settings.strPreviousNumber, PreviousNumberTextLabel_Font)

            '   The label is vertically centred on the current game label.   
            PreviousNumberTextLabel_NoFlashboardLocation = New Point(X, Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + ((Me.CurrentGameLabel_Size.Height - PreviousNumberTextLabel_Size.Height) / 2))

            '   Calculate how big any number can be that's put in the Previous box. 
            PreviousNumberLabel_Font = New Font("Verdana", x_left_label_fontsize + 5, FontStyle.Bold - 0, GraphicsUnit.Point)

            '   Work out the size of a number with at least two digits and add a small margin. 
            PreviousNumberLabel_Size.Width = TextRenderer.MeasureText("75", PreviousNumberLabel_Font).Width + 4

            '   Previous number is generally a 2 digit number and so height is not important - but make it what looks good. 
            PreviousNumberLabel_Size.Height = CInt(PreviousNumberLabel_Size.Width * 0.9)
            ' The box is the width of the text "75" plus 4, and 0.9 of that high. It is centred
            ' under its caption and 2 pixels below it. X is still 0 here on every path, so the
            ' caption starts at the left edge of the screen.
            PreviousNumberLabel_NoFlashboardLocation = New Point((PreviousNumberTextLabel_NoFlashboardLocation.X) + ((PreviousNumberTextLabel_Size.Width - PreviousNumberLabel_Size.Width) / 2), PreviousNumberTextLabel_NoFlashboardLocation.Y + PreviousNumberTextLabel_Size.Height + 2)

            '   Make the total number label's font the most compact cue it can. 
            TotalNumbersTextLabel_Font = New Font("Arial", x_right_label_fontsize, FontStyle.Regular, GraphicsUnit.Point)

            '   This should be the same width all the time. 
            TotalNumbersTextLabel_Size = TextRenderer.MeasureText(My.Settings.strNumbersCalled, TotalNumbersTextLabel_Font)

            '   The label sits at the right of the screen, vertically centred on the current game label.   
            TotalNumbersTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - TotalNumbersTextLabel_Size.Width, CurrentGameLabel_NoFlashboardLocationTopCentre.Y + ((Me.CurrentGameLabel_Size.Height - TotalNumbersTextLabel_Size.Height) / 2))

            '   Calculate how big any number can be that's put in the total box. 
            TotalNumbersLabel_Font = New Font("Verdana", x_right_label_fontsize + 5, FontStyle.Bold - 0, GraphicsUnit.Point)

            '   Work out the size of the widest total text. 
            TotalNumbersLabel_Size.Width = TextRenderer.MeasureText("75/75", TotalNumbersLabel_Font).Width + 4
            ' This is the same height as the previous-number box, so the two sides line up. The
            ' width was measured from "75/75" plus 4.
            TotalNumbersLabel_Size.Height = PreviousNumberLabel_Size.Height
            ' The box is centred under the right-aligned caption, 2 pixels below it.
            TotalNumbersLabel_NoFlashboardLocation = New Point(TotalNumbersTextLabel_NoFlashboardLocation.X + ((TotalNumbersTextLabel_Size.Width - TotalNumbersLabel_Size.Width) / 2), TotalNumbersTextLabel_NoFlashboardLocation.Y + TotalNumbersTextLabel_Size.Height + 2)

            ' On the primary screen the board must leave room for the speed box, serial number
            ' panel and history ribbon along the bottom.
            If CallerScreen.isPrimaryScreen = True Then
                '   Place the history panel below the flash board. 
                If My.Settings.PlayingRegularBingo = True Then
                    '   The flash board occupies all the widht of the screen. 
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        ' When the history ribbon is shown it sits directly above the serial
                        ' number panel, with the board above the ribbon. Otherwise the board sits
                        ' on the speed box.
                        If My.Forms.MainForm.HistoryRibbonCheckBox.Checked = True Then
                            '   If the history is on the screen move the serial number panel up by the history height and history needs to be bigger. 
                            HistoryRibbonRichTextBox_NoFlashboardLocation.Y = SerialNoInputPanel_NoFlashboardLocation.Y - HistoryRibbonRichTextBox_Size.Height
                            ' This simplifies to ribbon top − panel height − 2, so the board ends
                            ' 2 pixels above the ribbon. The ribbon location used here is replaced
                            ' later from the Undo button, after the board has been placed.
                            FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 2 - (YHeight - HistoryRibbonRichTextBox_NoFlashboardLocation.Y)
                        Else
                            ' This simplifies to speed box top − panel height − 2, so the board
                            ' sits 2 pixels above the speed box.
                            FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 2 - (YHeight - SpeedGroupbox_NoFlashboardLocation.Y)
                        End If

                        '   Make the flashboard cetred on the black rectangle.  
                        FlashBoardPanel_Location.X = (Me.ClientSize.Width - X - FlashBoardPanel_Size.Width) / 2

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            ' When BingoLingoCollection is empty, the label is sized from the text
                            ' "Bingo Lingo".
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the bingo lingo above the now known flash board location. 
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point((Me.ClientSize.Width - 0) / 2, FlashBoardPanel_Location.Y - BingoLingoLabel_Size.Height - 2)
                        ' TopCentre points hold the centre X and the top Y, and the left edge is
                        ' worked out when the location is applied. Without the board the phrase
                        ' sits 2 pixels above the speed box.
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        '   Large number can also be above the bingo lingo if show bingo lingo is not checked. 
                        If ShowBingoLingo = True Then
                            '   Set the small current number to have the whole space from the white rectangle down to the potential bingo lingo's top. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - (Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2) + (BingoLingoLabel_Size.Height / 2))) - 2
                            ' The small number's box is 2.5 times as wide as it is high. Example:
                            ' board top 400, game label top 4 and height 60, and phrase height 40
                            ' give 400 − (4 + 30 + 20) − 2 = 344 high by 860 wide.
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2.5

                            '   Make the large current called number occupy the rectangle above the bingo lingo label. 
                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (BingoLingoLabel_NoFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        Else
                            '   Set the small current number to have the whole space from the white rectangle down to the flash board. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y) - 2
                            ' Without the phrase, the small number runs from the game label's top
                            ' to 2 pixels above the board, again 2.5 times as wide as high.
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2.5


                            ' Without the board, the large number may reach down to 2 pixels above
                            ' the speed box.
                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.SpeedGroupbox_NoFlashboardLocation.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)

                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then

                        '   Make the flashboard cetred on the left of the black rectangle.  
                        FlashBoardPanel_Location.Y = (YHeight - (YHeight - SpeedGroupbox_NoFlashboardLocation.Y) - FlashBoardPanel_Size.Height) / 2
                        ' The Y just above reduces to (speed box top − panel height) / 2, centring
                        ' the board in the height above the speed box. Example: a speed box at
                        ' 1000 and an 860-high panel give 70.
                        FlashBoardPanel_Location.X = 2

                        '   Start elements X position at the right of the flash board. 
                        X = (FlashBoardPanel_Location.X + FlashBoardPanel_Size.Width)

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the bingo lingo three lines above the speed box, centred right of the flash board. 
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point(CInt((ClientSize.Width - X) / 2) + X, SpeedGroupbox_NoFlashboardLocation.Y - 6 - BingoLingoLabel_Size.Height * 3)
                        ' The with-board location just above centres the phrase in the width right
                        ' of the board, with its top three phrase heights plus 6 above the speed
                        ' box. Example: a 1920 client, X 920, a 40-high phrase and the speed box
                        ' at 1000 give centre 1420 and top 874.
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        ' ShowFlashBoard and ShowBingoLingo only change the spaces given to the
                        ' current number. The board and phrase locations above are set either way.
                        If ShowFlashBoard = True Then
                            ' With the phrase shown, the number stops 2 pixels above it and leaves
                            ' two game-label heights at the top. Without it, one game-label height
                            ' is left and nothing more is taken off. Small and large get the same
                            ' box here, both limited to the width right of the board.
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)

                            End If
                        Else
                            ' With the board hidden, the large number spans the whole client width
                            ' and reaches 4 pixels above the speed box. The small number keeps its
                            ' place beside the board.
                            If ShowBingoLingo = True Then
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle above the speed box. 
                                SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            Else
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)

                                '   Make the large current called number occupy all the rectangle above the speed box. 
                                SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            End If
                        End If
                    End If
                Else
                    '   If quick do the same as above but with quick labels positions. 
                    If flashboard_Layout = 5 Then
                        '   The flash board occupies all the width of the screen. 
                        If My.Forms.MainForm.HistoryRibbonCheckBox.Checked = True Then
                            '   If the history is on the screen move the serial number panel up by the history height and history needs to be bigger.
                            HistoryRibbonRichTextBox_NoFlashboardLocation.Y = SerialNoInputPanel_NoFlashboardLocation.Y - HistoryRibbonRichTextBox_Size.Height
                            ' Quick layout 5 leaves 5 pixels under the board, not the 2 used by
                            ' layouts 1 and 2.
                            FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 5 - (YHeight - HistoryRibbonRichTextBox_NoFlashboardLocation.Y)
                        Else
                            FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 5 - (YHeight - SpeedGroupbox_NoFlashboardLocation.Y)
                        End If

                        '   Make the flashboard cetred on the black rectangle.  
                        FlashBoardPanel_Location.X = (Me.ClientSize.Width - X - FlashBoardPanel_Size.Width) / 2

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the Bingo Lingo label above the flash board.  
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point((Me.ClientSize.Width - 0) / 2, FlashBoardPanel_Location.Y - BingoLingoLabel_Size.Height - 2)
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        '   Large number can also be above the bingo lingo if show bingo lingo is not checked. 
                        If ShowBingoLingo = True Then
                            '   Set the small current number to have the whole space from the white rectangle down to the Bingo Lingo label. 
                            SpaceAvailableForSmallCurrentNumber.Height = (Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y - CInt(Me.CurrentGameLabel_Size.Height / 2)) - 2
                            ' Quick games use a box for the small number that is twice as wide as
                            ' it is high, not 2.5 times.
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2

                            '   Make the large current called number occupy all the rectangle above the bingo lingo label. 
                            SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - 2), (Me.BingoLingoLabel_NoFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        Else
                            '   Set the small current number to have the whole space from the white rectangle down to the flash board. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y - CInt(Me.CurrentGameLabel_Size.Height / 2)) - 2
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2


                            ' Without the board, the large number stops 2 pixels above the
                            ' automatic calling button's no-board location.
                            SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - 2), (Me.AutomaticCallingButton_NoFlashboardLocation.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        '   The flash board is on the left of the remaining black part of the screen. 
                        FlashBoardPanel_Location.Y = (YHeight - (YHeight - SpeedGroupbox_NoFlashboardLocation.Y) - FlashBoardPanel_Size.Height) / 2
                        ' This is the same vertical centring as layouts 3 and 4: (speed box top −
                        ' panel height) / 2.
                        FlashBoardPanel_Location.X = 2

                        '   Start elements X position at the right of the flash board. 
                        X = (FlashBoardPanel_Location.X + FlashBoardPanel_Size.Width)

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the bingo lingo three lines above the speed box, centred right of the flash board. 
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point(CInt((Me.ClientSize.Width - X) / 2) + X, SpeedGroupbox_NoFlashboardLocation.Y - 6 - BingoLingoLabel_Size.Height * 3)
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        ' The spaces follow layouts 3 and 4, except that every small-number height
                        ' here has 2 taken off.
                        If ShowFlashBoard = True Then
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)
                            End If
                        Else
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)
                                '   Make the large current called number occupy all the rectangle above the speed box. 
                                SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.SpeedGroupbox_NoFlashboardLocation.Y) - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)
                                '   Make the large current called number occupy all the rectangle above the speed box. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - 2), (Me.SpeedGroupbox_NoFlashboardLocation.Y) - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            End If
                        End If
                    End If
                End If
            Else
                ' On the secondary screen the board and labels are placed against the bottom of
                ' the screen rather than above the speed box.
                If My.Settings.PlayingRegularBingo = True Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   The flash board occupies all the width of the screen.
                        '   Make the flashboard cetred on the bnottom of the screen.  
                        FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 2
                        ' X is 0 here, so the board is centred across the full width, 2 pixels
                        ' above YHeight.
                        FlashBoardPanel_Location.X = (Me.ClientSize.Width - X - FlashBoardPanel_Size.Width) / 2

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the Bingo Lingo label above the flash board.  
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point((Me.ClientSize.Width - 0) / 2, FlashBoardPanel_Location.Y - BingoLingoLabel_Size.Height - 2)
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        '   Large number can also be above the bingo lingo if show bingo lingo is not checked. 
                        If ShowBingoLingo = True Then
                            '   Set the small current number to have the whole space from the white rectangle label down to the potential bingo lingo's top. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - (Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2) + (BingoLingoLabel_Size.Height / 2))) - 2
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2

                            '   Make the large current called number occupy the rectangle above the bingo lingo label. 
                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.BingoLingoLabel_NoFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        Else
                            '   Set the small current number to have the whole space from the white rectangle label down to the flash board. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y) - 2
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2

                            ' Without the board, the large number may run to 2 pixels above the
                            ' bottom of the client area.
                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.ClientSize.Height - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   The flash board is on the left of the remaining black part of the screen. 
                        FlashBoardPanel_Location.Y = (YHeight - FlashBoardPanel_Size.Height) / 2
                        ' The Y just above centres the board in the full YHeight, since nothing is
                        ' kept below it on this screen.
                        FlashBoardPanel_Location.X = 2

                        '   Start elements X position at the right of the flash board. 
                        X = FlashBoardPanel_Location.X + FlashBoardPanel_Size.Width

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the bingo lingo three lines above the bottom of the screen, centred right of the flash board. 
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point(CInt((Me.ClientSize.Width - X) / 2) + X, Me.ClientSize.Height - 6 - (Me.BingoLingoLabel_Size.Height * 3))
                        ' With the board, the phrase's top is three phrase heights plus 6 above
                        ' the bottom of the client area, centred in the width right of the board.
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        If ShowFlashBoard = True Then
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)
                            End If
                        Else
                            ' With the board hidden, the large number spans the full width down to
                            ' the bottom of the client area.
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle down to the bottom of the screen.
                                SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.ClientSize.Height) - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 6)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 2)

                                '   Make the large current called number occupy all the rectangle down to the bottom of the screen.
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - 2), (Me.ClientSize.Height) - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 4)
                            End If
                        End If
                    End If
                Else
                    '   If quick do the same as above but with quick labels positions. 
                    If flashboard_Layout = 5 Then
                        '   The flash board occupies all the width of the screen. 
                        '   Make the flashboard cetred on the bnottom of the screen.  
                        FlashBoardPanel_Location.Y = YHeight - FlashBoardPanel_Size.Height - 2
                        FlashBoardPanel_Location.X = (Me.ClientSize.Width - X - FlashBoardPanel_Size.Width) / 2

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If

                        '   Put the Bingo Lingo label above the flash board.  
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point((Me.ClientSize.Width - 0) / 2, FlashBoardPanel_Location.Y - BingoLingoLabel_Size.Height - 2)
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        '   Large number can also be above the bingo lingo if show bingo lingo is not checked. 
                        If ShowBingoLingo = True Then
                            '   Set the small current number to have the whole space from the white rectangle label down to the bingo lingo's top. 
                            SpaceAvailableForSmallCurrentNumber.Height = (Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y - CInt(Me.CurrentGameLabel_Size.Height / 2)) - 2
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2

                            '   Make the large current called number occupy the rectangle above the bingo lingo label. 
                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.BingoLingoLabel_NoFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        Else
                            '   Set the small current number to have the whole space from the white rectangle label down to the flash board. 
                            SpaceAvailableForSmallCurrentNumber.Height = (FlashBoardPanel_Location.Y - Me.CurrentGameLabel_WithFlashboardLocationTopCentre.Y - CInt(Me.CurrentGameLabel_Size.Height / 2)) - 2
                            ' As on the primary screen, quick games use a box for the small number
                            ' twice as wide as it is high.
                            SpaceAvailableForSmallCurrentNumber.Width = SpaceAvailableForSmallCurrentNumber.Height * 2

                            SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, (Me.ClientSize.Height - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height)) - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        '   The flash board is on the left of the remaining black part of the screen. 
                        FlashBoardPanel_Location.Y = (YHeight - (YHeight - Me.ClientSize.Height) - FlashBoardPanel_Size.Height) / 2
                        ' The Y just above reduces to (ClientSize.Height − panel height) / 2.
                        FlashBoardPanel_Location.X = 2

                        '   Start elements X position at the right of the flash board. 
                        X = FlashBoardPanel_Location.X + FlashBoardPanel_Size.Width

                        '   Choose a font size based on the available height. 
                        BingoLingoLabel_Font = New Font("Arial", LabelFontSize - 0, FontStyle.Bold, GraphicsUnit.Point)

                        '   Knowing the font size get the width required for the longest in the Regular Collection. 
                        If PublicVariablesModule.BingoLingoCollection.Count > 0 Then
                            BingoLingoLabel_Size = FunctionsModule.GetLongestBingoLingo_Size(BingoLingoLabel_Font)
                        Else
                            BingoLingoLabel_Size = TextRenderer.MeasureText("Bingo Lingo", BingoLingoLabel_Font)
                        End If


                        '   Put the bingo lingo three lines above the bottom of the screen, centred right of the flash board. 
                        Me.BingoLingoLabel_WithFlashboardLocationTopCentre = New Point(CInt((Me.ClientSize.Width - X) / 2) + X, Me.ClientSize.Height - 6 - (Me.BingoLingoLabel_Size.Height * 3))
                        Me.BingoLingoLabel_NoFlashboardLocationTopCentre = New Point(Me.ClientSize.Width / 2, YHeight - SpeedGroupbox_Size.Height - 2 - BingoLingoLabel_Size.Height - 2)

                        If ShowFlashBoard = True Then
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label. 
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)

                                '   Make the large current called number occupy all the rectangle above the flash board and bingo lingo label.
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)
                            End If
                        Else
                            If ShowBingoLingo = True Then
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 2)) - 2)

                                '   Make the large current called number occupy all the rectangle down to the bottom of the screen. 
                                SpaceAvailableForLargeCurrentNumber = New Size(Me.ClientSize.Width - 2, Me.ClientSize.Height - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height * 2) - 4)
                            Else
                                '   Make the small current number occupy the rectangle between the flash board and bingo lingo label. 
                                SpaceAvailableForSmallCurrentNumber = New Size((Me.ClientSize.Width - X) - 2, Me.BingoLingoLabel_WithFlashboardLocationTopCentre.Y - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height * 1)) - 0)

                                '   Make the large current called number occupy all the rectangle down to the bottom of the screen.
                                SpaceAvailableForLargeCurrentNumber = New Size((Me.ClientSize.Width - 2), Me.ClientSize.Height - (Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height * 2) - 4)
                            End If
                        End If
                    End If
                End If
            End If

            ' ColourBeingPlayed is matched against the colour names held in the settings, and the
            ' first match wins. A name that matches none leaves the label's back colour and text
            ' as they were.
            If PublicVariablesModule.ColourBeingPlayed = My.Settings.strWhite Then
                ' White uses Color.White. Every other colour takes its shade from the settings.
                Me.TicketColourLabel.BackColor = Color.White
                Me.TicketColourLabel.Text = My.Settings.strWhite
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strRed Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourRed
                Me.TicketColourLabel.Text = My.Settings.strRed
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strOrange Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourOrange
                Me.TicketColourLabel.Text = My.Settings.strOrange
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strYellow Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourYellow
                Me.TicketColourLabel.Text = My.Settings.strYellow
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strGreen Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourGreen
                Me.TicketColourLabel.Text = My.Settings.strGreen
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strBlue Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourBlue
                Me.TicketColourLabel.Text = My.Settings.strBlue
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strPink Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourPink
                Me.TicketColourLabel.Text = My.Settings.strPink
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strBrown Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourBrown
                Me.TicketColourLabel.Text = My.Settings.strBrown
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strLilac Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourLilac
                Me.TicketColourLabel.Text = My.Settings.strLilac
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strGold Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourGold
                Me.TicketColourLabel.Text = My.Settings.strGold
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strGrey Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourGrey
                Me.TicketColourLabel.Text = My.Settings.strGrey
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strTurquoise Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourTurquoise
                Me.TicketColourLabel.Text = My.Settings.strTurquoise
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strPurple Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourPurple
                Me.TicketColourLabel.Text = My.Settings.strPurple
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strOlive Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourOlive
                Me.TicketColourLabel.Text = My.Settings.strOlive
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strPeach Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourPeach
                Me.TicketColourLabel.Text = My.Settings.strPeach
            ElseIf PublicVariablesModule.ColourBeingPlayed = My.Settings.strTan Then
                Me.TicketColourLabel.BackColor = My.Settings.TicketColourTan
                Me.TicketColourLabel.Text = My.Settings.strTan
            End If

            ' The text colour is set after the back colour, so it is chosen for the colour
            ' actually shown. The game number label copies both further down.
            Me.TicketColourLabel.ForeColor = FunctionsModule.GetBestForeColour(TicketColourLabel.BackColor)

            '   Copy the Previous font size to the Y variable. 
            Y = x_left_label_fontsize
            ' The ticket colour caption and colour block use the previous-number caption's font
            ' size, regular and bold.
            TicketColourTextLabel_Font = New Font("Arial", Y, FontStyle.Regular, GraphicsUnit.Point)
            TicketColourLabel_Font = New Font("Arial", Y, FontStyle.Bold, GraphicsUnit.Point)

            '   This should be the same width all the time. 
            TicketColourTextLabel_Size = TextRenderer.MeasureText(My.Settings.strTicketColour, TicketColourTextLabel_Font)

            '   Adding a space to the ticket colour so that the colour block looks good.
            TicketColourLabel_Size = TextRenderer.MeasureText(" " & Me.TicketColourLabel.Text, TicketColourLabel_Font)
            ' On the primary screen, the caption and colour block stack at the left edge above the
            ' speed box. The wider of the two starts at 0 and the other is centred on it.
            If CallerScreen.isPrimaryScreen = True Then
                If My.Settings.PlayingRegularBingo = True Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   Put the ticket colour above the speed box at the left of the screen. 
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            '   The text is wider than the colour box so start the text from position 0. 
                            TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)

                            '   Centre the ticket colour block under the text. 
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            ' The stack runs up from the speed box: 2 pixels, the colour block, 2
                            ' pixels, the caption, 2 pixels. Example: speed box at 1000, block 30
                            ' high and caption 25 high give the block top 966 and the caption top
                            ' 939. With the board, the block sits 2 pixels above the board and the
                            ' caption 2 above the block. "+ X" adds nothing because X is 0.
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        Else
                            '   The colour box is wider than the text so start the colour box from position 0. 
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            ' The block is the wider one, so it starts at the left edge and the
                            ' caption is centred over it. The caption's left is therefore 0 or
                            ' more.
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point((Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   Put the ticket colour above the speed box at the left of the screen. 
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            ' In layouts 3 and 4 the with-board positions are the no-board ones
                            ' moved right by X at the same height. The pair stays above the speed
                            ' box, right of the board.
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                Else
                    If flashboard_Layout = 5 Then
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                End If
            Else
                If My.Settings.PlayingRegularBingo = True Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   Put the ticket colour at the bottom left of the screen. 
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            ' The secondary screen uses the same stack, measured up from the
                            ' bottom of the client area instead of the speed box.
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        Else
                            '   The colour box is wider than the text so start the colour box from position 0. 
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)

                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point((Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   Put the ticket colour at the bottom left of the screen. 
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point((Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                Else
                    If flashboard_Layout = 5 Then
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.FlashBoardPanel_Location.Y - 2 - Me.TicketColourLabel_Size.Height)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourLabel_WithFlashboardLocationTopCentre.Y - Me.TicketColourTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        If Me.TicketColourTextLabel_Size.Width > Me.TicketColourLabel_Size.Width Then
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(0, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + (Me.TicketColourTextLabel_Size.Width / 2), Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.TicketColourLabel_NoFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2)
                            Me.TicketColourTextLabel_NoFlashboardLocation = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourTextLabel_Size.Width / 2, Me.ClientSize.Height - 2 - Me.TicketColourLabel_Size.Height - 2 - Me.TicketColourTextLabel_Size.Height - 2)
                            Me.TicketColourLabel_WithFlashboardLocationTopCentre = New Point(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X + X, Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
                            Me.TicketColourTextLabel_WithFlashboardLocation = New Point(Me.TicketColourTextLabel_NoFlashboardLocation.X + X, Me.TicketColourTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                End If
            End If

            '   Copy the Previous font size to the Y variable. 
            Y = x_left_label_fontsize
            GameNumberTextLabel_Font = New Font("Arial", Y, FontStyle.Regular, GraphicsUnit.Point)
            GameNumberLabel_Font = New Font("Arial", Y, FontStyle.Bold, GraphicsUnit.Point)
            ' The game number shares the ticket colour's back and fore colours, so it must follow
            ' the colour selection above.
            GameNumberLabel.Text = PublicVariablesModule.SessionManagerGameNumber.ToString
            GameNumberLabel.BackColor = Me.TicketColourLabel.BackColor
            GameNumberLabel.ForeColor = Me.TicketColourLabel.ForeColor

            '   This should be the same width all the time. 
            GameNumberTextLabel_Size = TextRenderer.MeasureText(My.Settings.strGameNumber, GameNumberTextLabel_Font)

            '   Adding a space to the game number so that the colour block looks good.
            GameNumberLabel_Size = TextRenderer.MeasureText(" " & Me.GameNumberLabel.Text, GameNumberLabel_Font)

            ' This mirrors the ticket colour stack at the right edge. The wider of the caption and
            ' the number is right-aligned, and the other is centred on it.
            If CallerScreen.isPrimaryScreen = True Then
                If My.Settings.PlayingRegularBingo Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   Same row as the ticket colour but at the right of the screen. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            ' With the board in layouts 1, 2 and 5, the pair moves up to sit 2
                            ' pixels above the board and keeps its X.
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        Else
                            ' The number box is the wider one, so it is right-aligned and the
                            ' caption is centred over it.
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   Same row as the ticket colour but at the right of the screen. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            ' In layouts 3 and 4 the game number does not move when the board is
                            ' shown.
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                Else
                    If flashboard_Layout = 5 Then
                        '   For quick games the game number is on the same row as the ticket colour. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        '   For quick games the game number is on the same row as the ticket colour. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.SpeedGroupbox_NoFlashboardLocation.Y - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                End If

                ' Automatic calling starts 10 pixels right of the centre, and Claim Bingo ends
                ' FlashBoardBorderWidth pixels left of it. Without the board, Claim Bingo is
                ' centred on its own.
                Me.AutomaticCallingButton_WithFlashboardLocation = New Point((Me.ClientSize.Width / 2) + 10, YHeight - Me.AutomaticCallingButton_Size.Height - 2)
                Me.ClaimBingoButton_NoFlashboardLocation = New Point((Me.ClientSize.Width - Me.ClaimBingoButton_Size.Width) / 2, YHeight - Me.ClaimBingoButton_Size.Height - 2)
                Me.ClaimBingoButton_WithFlashboardLocation = New Point(CInt((Me.ClientSize.Width / 2) - Me.ClaimBingoButton.Width) - FlashBoardBorderWidth, YHeight - Me.ClaimBingoButton_Size.Height - 2)
                ' The game label is centred in the width right of X. That is the whole width in
                ' layouts 1, 2 and 5, and the part beside the board in 3, 4 and 6.
                Me.CurrentGameLabel_WithFlashboardLocationTopCentre = New Point(((Me.ClientSize.Width - X) / 2) + X, 4)
                ' Exit sits in the bottom right corner and does not move when the board is shown.
                Me.ExitButton_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.ExitButton_Size.Width, YHeight - Me.ExitButton_Size.Height - 2)
                Me.ExitButton_WithFlashboardLocation = Me.ExitButton_NoFlashboardLocation
                ' SerialNoInputPanel_WithFlashboardLocation still holds the panel's location as
                ' captured on entry. It is set to the no-board location further down, after False
                ' Call and Next Game have been placed from it, so moving that assignment above
                ' these lines would move both buttons.
                Me.FalseCallButton_NoFlashboardLocation = New Point(Me.SerialNoInputPanel_WithFlashboardLocation.X - Me.FalseCallButton_Size.Width - 2, YHeight - Me.FalseCallButton_Size.Height - 2)
                Me.FalseCallButton_WithFlashboardLocation = Me.FalseCallButton_NoFlashboardLocation
                ' Good Call sits 2 pixels left of False Call, which sits 2 pixels left of the
                ' serial number panel. Next Game sits 2 pixels right of the panel.
                Me.GoodCallButton_NoFlashboardLocation = New Point(Me.FalseCallButton_NoFlashboardLocation.X - Me.GoodCallButton_Size.Width - 2, YHeight - Me.GoodCallButton_Size.Height - 2)
                Me.GoodCallButton_WithFlashboardLocation = Me.GoodCallButton_NoFlashboardLocation
                Me.NextGameButton_NoFlashboardLocation = New Point(Me.SerialNoInputPanel_WithFlashboardLocation.X + Me.SerialNoInputPanel_Size.Width + 2, YHeight - Me.NextGameButton_Size.Height - 2)
                Me.NextGameButton_WithFlashboardLocation = Me.NextGameButton_NoFlashboardLocation
                ' Undo and Redo sit just under the board, inset by FlashBoardBorderWidth from its
                ' left and right edges.
                Me.RedoButton_NoFlashboardLocation = New Point(Me.FlashBoardPanel_Location.X + Me.FlashBoardPanel_Size.Width - FlashBoardBorderWidth - Me.RedoButton_Size.Width, Me.FlashBoardPanel_Location.Y + Me.FlashBoardPanel_Size.Height) '   Redo at bottom right of the flash board. 
                Me.RedoButton_WithFlashboardLocation = Me.RedoButton_NoFlashboardLocation
                Me.SpeedGroupbox_WithFlashboardLocation = Me.SpeedGroupbox_NoFlashboardLocation
                Me.UndoButton_NoFlashboardLocation = New Point(Me.FlashBoardPanel_Location.X + FlashBoardBorderWidth, Me.FlashBoardPanel_Location.Y + Me.FlashBoardPanel_Size.Height) '   Undo at bottom left of the flash board. 
                Me.UndoButton_WithFlashboardLocation = Me.UndoButton_NoFlashboardLocation

                '   Keep history between undo and redo. 
                Me.HistoryRibbonRichTextBox_NoFlashboardLocation = New Point(Me.UndoButton_NoFlashboardLocation.X + Me.UndoButton_Size.Width + 5, Me.FlashBoardPanel_Location.Y + Me.FlashBoardPanel_Size.Height)
                ' The ribbon fills the gap between Undo and Redo. It starts 5 pixels after Undo,
                ' is FlashBoardBorderWidth narrower than the gap, and is 23 high.
                Me.HistoryRibbonRichTextBox_Size = New Size((Me.RedoButton_NoFlashboardLocation.X - (Me.UndoButton_NoFlashboardLocation.X + Me.UndoButton_Size.Width)) - FlashBoardBorderWidth, 23)

                Me.HistoryRibbonRichTextBox_WithFlashboardLocation = Me.HistoryRibbonRichTextBox_NoFlashboardLocation

                ' Set the font size used for the current called number. 
                SmallCurrentNumber_FontSize = FunctionsModule.CalculateFontSize(Me.SpaceAvailableForSmallCurrentNumber.Width, Me.SpaceAvailableForSmallCurrentNumber.Height, "O75", Me.CurrentCalledNumberLabel.Font.FontFamily, FontStyle.Regular, False)
                LargeCurrentNumber_FontSize = FunctionsModule.CalculateFontSize(Me.SpaceAvailableForLargeCurrentNumber.Width, Me.SpaceAvailableForLargeCurrentNumber.Height, "O75", Me.CurrentCalledNumberLabel.Font.FontFamily, FontStyle.Regular, False)
                Me.CurrentCalledNumberLabel_SmallFont = New Font(CurrentCalledNumberLabel.Font.FontFamily, SmallCurrentNumber_FontSize, FontStyle.Regular, GraphicsUnit.Point)
                Me.CurrentCalledNumberLabel_LargeFont = New Font(CurrentCalledNumberLabel.Font.FontFamily, LargeCurrentNumber_FontSize, FontStyle.Regular, GraphicsUnit.Point)
                '   Show the current called number and both the previous number and the total number label.
                Me.CurrentCalledNumberLabel_SizeSmall = SpaceAvailableForSmallCurrentNumber
                Me.CurrentCalledNumberLabel_SizeLarge = SpaceAvailableForLargeCurrentNumber
                If My.Settings.PlayingRegularBingo Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   Current Called Number occupies between the two labels and it's space.
                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2))
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        ' X is 0 in layouts 1 and 2, so the previous-number caption keeps the left
                        ' edge and only its Y is reused.
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(X, Me.PreviousNumberTextLabel_NoFlashboardLocation.Y)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_WithFlashboardLocation.X + ((Me.PreviousNumberTextLabel_Size.Width - Me.PreviousNumberLabel_Size.Width) / 2), Me.PreviousNumberLabel_NoFlashboardLocation.Y)
                        ' The numbers-called pair does not move in layouts 1 and 2.
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = Me.TotalNumbersTextLabel_NoFlashboardLocation
                        Me.TotalNumbersLabel_WithFlashboardLocation = Me.TotalNumbersLabel_NoFlashboardLocation
                        ' Only from here does the with-board serial panel location equal the
                        ' no-board one.
                        Me.SerialNoInputPanel_WithFlashboardLocation = Me.SerialNoInputPanel_NoFlashboardLocation
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   Current Called Number occupies the space in the black rectangle to the right of the labels.
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_NoFlashboardLocation.X + X, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberLabel_NoFlashboardLocation.X + X, Me.PreviousNumberTextLabel_WithFlashboardLocation.Y + Me.PreviousNumberTextLabel_Size.Height + 2)
                        '   Not the same as above because the screen is over filling a bit. 
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = New Point(Me.TotalNumbersTextLabel_NoFlashboardLocation.X + 0, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.TotalNumbersLabel_WithFlashboardLocation = New Point(Me.TotalNumbersLabel_NoFlashboardLocation.X + 0, Me.TotalNumbersTextLabel_WithFlashboardLocation.Y + Me.TotalNumbersTextLabel_Size.Height + 2)

                        ' The small number is centred in the width right of the board, level with
                        ' the previous-number box.
                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point(CInt((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width - X) / 2) + X, Me.PreviousNumberLabel_WithFlashboardLocation.Y)
                        ' Without the board, the large number is centred on the full width 2
                        ' pixels under the game label, as in layouts 1 and 2.
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        Me.SerialNoInputPanel_WithFlashboardLocation = Me.SerialNoInputPanel_NoFlashboardLocation
                    End If
                Else
                    '   If quick do the same as above but with quick labels positions. 
                    If flashboard_Layout = 5 Then
                        '   Current Called Number occupies between the two labels and it's space.
                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2))
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(X, Me.PreviousNumberTextLabel_NoFlashboardLocation.Y)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_WithFlashboardLocation.X + ((Me.PreviousNumberTextLabel_Size.Width - Me.PreviousNumberLabel_Size.Width) / 2), Me.PreviousNumberLabel_NoFlashboardLocation.Y)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = Me.TotalNumbersTextLabel_NoFlashboardLocation
                        Me.TotalNumbersLabel_WithFlashboardLocation = Me.TotalNumbersLabel_NoFlashboardLocation
                        Me.SerialNoInputPanel_WithFlashboardLocation = Me.SerialNoInputPanel_NoFlashboardLocation
                    ElseIf flashboard_Layout = 6 Then
                        '   Current Called Number occupies the space in the black rectangle to the right of the labels.
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_NoFlashboardLocation.X + X, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberLabel_NoFlashboardLocation.X + X, Me.PreviousNumberTextLabel_WithFlashboardLocation.Y + Me.PreviousNumberTextLabel_Size.Height + 2)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = New Point(Me.TotalNumbersTextLabel_NoFlashboardLocation.X + 0, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.TotalNumbersLabel_WithFlashboardLocation = New Point(Me.TotalNumbersLabel_NoFlashboardLocation.X + 0, Me.TotalNumbersTextLabel_WithFlashboardLocation.Y + Me.TotalNumbersTextLabel_Size.Height + 2)

                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point(CInt((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width - X) / 2) + X, Me.PreviousNumberLabel_WithFlashboardLocation.Y)
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        Me.SerialNoInputPanel_WithFlashboardLocation = Me.SerialNoInputPanel_NoFlashboardLocation
                    End If
                End If
            Else
                ' On the secondary screen the game number goes against the bottom right corner. No
                ' button, ribbon or serial panel locations are set.
                If My.Settings.PlayingRegularBingo = True Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '    For layout 1 or 2 the game number goes at the bottom right of the screen.
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '    For layout 3 or 4 the game number goes at the bottom right of the screen. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                Else
                    If flashboard_Layout = 5 Then
                        '    For layout 5 the game number goes at the bottom right of the screen.
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.FlashBoardPanel_Location.Y - 2 - Me.GameNumberLabel_Size.Height)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberLabel_WithFlashboardLocation.Y - Me.GameNumberTextLabel_Size.Height - 2)
                        End If
                    ElseIf flashboard_Layout = 6 Then
                        '    For layout 6 the game number goes at the bottom right of the screen. 
                        If Me.GameNumberTextLabel_Size.Width > Me.GameNumberLabel_Size.Width Then
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberTextLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X + ((Me.GameNumberTextLabel_Size.Width - Me.GameNumberLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        Else
                            Me.GameNumberLabel_NoFlashboardLocation = New Point(Me.ClientSize.Width - Me.GameNumberLabel_Size.Width, Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2)
                            Me.GameNumberTextLabel_NoFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X + ((Me.GameNumberLabel_Size.Width - Me.GameNumberTextLabel_Size.Width) / 2), Me.ClientSize.Height - 2 - Me.GameNumberLabel_Size.Height - 2 - Me.GameNumberTextLabel_Size.Height - 2)
                            Me.GameNumberLabel_WithFlashboardLocation = New Point(Me.GameNumberLabel_NoFlashboardLocation.X, Me.GameNumberLabel_NoFlashboardLocation.Y)
                            Me.GameNumberTextLabel_WithFlashboardLocation = New Point(Me.GameNumberTextLabel_NoFlashboardLocation.X, Me.GameNumberTextLabel_NoFlashboardLocation.Y)
                        End If
                    End If
                End If

                ' This is the same centring as on the primary screen: the whole width in layouts
                ' 1, 2 and 5, and the part right of the board in 3, 4 and 6.
                Me.CurrentGameLabel_WithFlashboardLocationTopCentre = New Point(((Me.ClientSize.Width - X) / 2) + X, 4)

                ' Set the font size used for the current called number. 
                SmallCurrentNumber_FontSize = FunctionsModule.CalculateFontSize(Me.SpaceAvailableForSmallCurrentNumber.Width, Me.SpaceAvailableForSmallCurrentNumber.Height, "O75", Me.CurrentCalledNumberLabel.Font.FontFamily, FontStyle.Regular, False)
                LargeCurrentNumber_FontSize = FunctionsModule.CalculateFontSize(Me.SpaceAvailableForLargeCurrentNumber.Width, Me.SpaceAvailableForLargeCurrentNumber.Height, "O75", Me.CurrentCalledNumberLabel.Font.FontFamily, FontStyle.Regular, False)
                Me.CurrentCalledNumberLabel_SmallFont = New Font(CurrentCalledNumberLabel.Font.FontFamily, SmallCurrentNumber_FontSize, FontStyle.Regular, GraphicsUnit.Point)
                Me.CurrentCalledNumberLabel_LargeFont = New Font(CurrentCalledNumberLabel.Font.FontFamily, LargeCurrentNumber_FontSize, FontStyle.Regular, GraphicsUnit.Point)
                '   Show the current called number and both the previous number and the total number label.
                Me.CurrentCalledNumberLabel_SizeSmall = SpaceAvailableForSmallCurrentNumber
                Me.CurrentCalledNumberLabel_SizeLarge = SpaceAvailableForLargeCurrentNumber
                ' The current number is placed as on the primary screen, and the serial number
                ' panel is not touched here.
                If My.Settings.PlayingRegularBingo Then
                    If flashboard_Layout = 1 Or flashboard_Layout = 2 Then
                        '   Current Called Number occupies between the two labels and it's space.
                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2))
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(X, Me.PreviousNumberTextLabel_NoFlashboardLocation.Y)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_WithFlashboardLocation.X + ((Me.PreviousNumberTextLabel_Size.Width - Me.PreviousNumberLabel_Size.Width) / 2), Me.PreviousNumberLabel_NoFlashboardLocation.Y)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = Me.TotalNumbersTextLabel_NoFlashboardLocation
                        Me.TotalNumbersLabel_WithFlashboardLocation = Me.TotalNumbersLabel_NoFlashboardLocation
                    ElseIf flashboard_Layout = 3 Or flashboard_Layout = 4 Then
                        '   Current Called Number occupies the space in the black rectangle to the right of the labels.
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_NoFlashboardLocation.X + X, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberLabel_NoFlashboardLocation.X + X, Me.PreviousNumberTextLabel_WithFlashboardLocation.Y + Me.PreviousNumberTextLabel_Size.Height + 2)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = New Point(Me.TotalNumbersTextLabel_NoFlashboardLocation.X + 0, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.TotalNumbersLabel_WithFlashboardLocation = New Point(Me.TotalNumbersLabel_NoFlashboardLocation.X + 0, Me.TotalNumbersTextLabel_WithFlashboardLocation.Y + Me.TotalNumbersTextLabel_Size.Height + 2)

                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point(CInt((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width - X) / 2) + X, Me.PreviousNumberLabel_WithFlashboardLocation.Y)
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                    End If
                Else
                    If flashboard_Layout = 5 Then
                        '   Current Called Number occupies between the two labels and it's space.
                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height / 2))
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(X, Me.PreviousNumberTextLabel_NoFlashboardLocation.Y)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_WithFlashboardLocation.X + ((Me.PreviousNumberTextLabel_Size.Width - Me.PreviousNumberLabel_Size.Width) / 2), Me.PreviousNumberLabel_NoFlashboardLocation.Y)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = Me.TotalNumbersTextLabel_NoFlashboardLocation
                        Me.TotalNumbersLabel_WithFlashboardLocation = Me.TotalNumbersLabel_NoFlashboardLocation
                    ElseIf flashboard_Layout = 6 Then
                        '   Current Called Number occupies the space in the black rectangle to the right of the labels.
                        Me.PreviousNumberTextLabel_WithFlashboardLocation = New Point(Me.PreviousNumberTextLabel_NoFlashboardLocation.X + X, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.PreviousNumberLabel_WithFlashboardLocation = New Point(Me.PreviousNumberLabel_NoFlashboardLocation.X + X, Me.PreviousNumberTextLabel_WithFlashboardLocation.Y + Me.PreviousNumberTextLabel_Size.Height + 2)
                        Me.TotalNumbersTextLabel_WithFlashboardLocation = New Point(Me.TotalNumbersTextLabel_NoFlashboardLocation.X + 0, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + Me.CurrentGameLabel_Size.Height + 2)
                        Me.TotalNumbersLabel_WithFlashboardLocation = New Point(Me.TotalNumbersLabel_NoFlashboardLocation.X + 0, Me.TotalNumbersTextLabel_WithFlashboardLocation.Y + Me.TotalNumbersTextLabel_Size.Height + 2)

                        Me.CurrentCalledNumberLabel_WithFlashboardLocation = New Point(CInt((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeSmall.Width - X) / 2) + X, Me.PreviousNumberLabel_WithFlashboardLocation.Y)
                        Me.CurrentCalledNumberLabel_NoFlashboardLocation = New Point((Me.ClientSize.Width - CurrentCalledNumberLabel_SizeLarge.Width) / 2, CurrentGameLabel_WithFlashboardLocationTopCentre.Y + (Me.CurrentGameLabel_Size.Height) + 2)
                    End If
                End If
            End If

            '   Set the welcome string's font size and location for the board being showing.  
            If Me.ClientSize.Width > Me.ClientSize.Height Then
                Me.WelcomeMessage_FontSize = CInt(Me.ClientSize.Height / 15)
                Me.CurrentCalledNumberLabel_SizeWelcome = New Size(CInt(Me.ClientSize.Height / 1.4), CInt(Me.ClientSize.Height / 1.4))
            Else
                Me.WelcomeMessage_FontSize = CInt(Me.ClientSize.Width / 13)
                Me.CurrentCalledNumberLabel_SizeWelcome = New Size(CInt(Me.ClientSize.Width / 1.1), CInt(Me.ClientSize.Width / 1.1))
            End If
            CurrentCalledNumberLabel_WelcomeFont = New Font("Arial", WelcomeMessage_FontSize, FontStyle.Italic, GraphicsUnit.Point)

            ' The welcome box is centred horizontally in the client and vertically in YHeight.
            Me.CurrentCalledNumberLabel_WelcomeLocation = New Point(CInt((Me.ClientSize.Width - 0 - Me.CurrentCalledNumberLabel_SizeWelcome.Width) / 2), CInt((Me.YHeight - Me.CurrentCalledNumberLabel_SizeWelcome.Height) / 2))
            '   Now set up the welcome label.
            Me.WelcomeLabel_Font = CurrentCalledNumberLabel_WelcomeFont
            '   The size of the welcome label is the same as the welcome size of the current called number. 
            Me.WelcomeLabel_Size = CurrentCalledNumberLabel_SizeWelcome
            '   Location for the welcome with the flash board.
            Me.WelcomeLabel_WithFlashboardLocation = Me.CurrentCalledNumberLabel_WithFlashboardLocation
            '   Location for the welcome without the flash board.
            Me.WelcomeLabel_NoFlashboardLocation = Me.CurrentCalledNumberLabel_NoFlashboardLocation
            '   Welcome label's text comes from the settings. 
            Me.WelcomeLabel.Text = My.Settings.strANewGameStarting
            '   At start and in the welcome message this label is always visible. 
            Me.WelcomeLabel.Visible = True

            '   Copy some current size and locations and font to the controls. 
            If CallerScreen.isPrimaryScreen = True Then
                ' Only on the primary screen are the button and panel positions applied, and they
                ' start at their no-board locations.
                AutomaticCallingButton.Size = Me.AutomaticCallingButton_Size
                AutomaticCallingButton.Location = Me.AutomaticCallingButton_NoFlashboardLocation
                AutomaticCallingButton.Font = Me.AutomaticCallingButton_Font
                CallerHelpCheckBox.Size = Me.CallerHelpCheckBox_Size
                CallerHelpCheckBox.Location = Me.CallerHelpCheckBox_NoFlashboardLocation
                CallerHelpCheckBox.Font = Me.CallerHelpCheckBox_Font
                ClaimBingoButton.Size = Me.ClaimBingoButton_Size
                ClaimBingoButton.Location = Me.ClaimBingoButton_NoFlashboardLocation
                ClaimBingoButton.Font = Me.ClaimBingoButton_Font
                ExitButton.Size = Me.ExitButton_Size
                ExitButton.Location = Me.ExitButton_NoFlashboardLocation
                ExitButton.Font = Me.ExitButton_Font
                FalseCallButton.Size = Me.FalseCallButton_Size
                FalseCallButton.Location = Me.FalseCallButton_NoFlashboardLocation
                FalseCallButton.Font = Me.FalseCallButton_Font
                GoodCallButton.Size = Me.GoodCallButton_Size
                GoodCallButton.Location = Me.GoodCallButton_NoFlashboardLocation
                GoodCallButton.Font = Me.GoodCallButton_Font

                HistoryRibbonRichTextBox.Size = Me.HistoryRibbonRichTextBox_Size
                HistoryRibbonRichTextBox.Location = Me.HistoryRibbonRichTextBox_NoFlashboardLocation
                HistoryRibbonRichTextBox.Font = Me.HistoryRibbonRichTextBox_Font
                NextGameButton.Size = Me.NextGameButton_Size
                NextGameButton.Location = Me.NextGameButton_NoFlashboardLocation
                NextGameButton.Font = Me.NextGameButton_Font
                RedoButton.Size = Me.RedoButton_Size
                RedoButton.Location = Me.RedoButton_NoFlashboardLocation
                RedoButton.Font = Me.RedoButton_Font
                SerialNoInputPanel.Size = Me.SerialNoInputPanel_Size
                SerialNoInputPanel.Location = Me.SerialNoInputPanel_NoFlashboardLocation
                SerialNoInputPanel.Font = Me.SerialNoInputPanel_Font
                SpeedGroupBox.Size = Me.SpeedGroupbox_Size
                SpeedGroupBox.Location = Me.SpeedGroupbox_NoFlashboardLocation
                SpeedGroupBox.Font = Me.SpeedGroupbox_Font
                UndoButton.Size = Me.UndoButton_Size
                UndoButton.Location = Me.UndoButton_NoFlashboardLocation
                UndoButton.Font = Me.UndoButton_Font
            End If
            '   These are the same in all versions
            Me.CurrentCalledNumberLabel.Size = Me.CurrentCalledNumberLabel_SizeSmall
            ' The current number starts at its small size, at the with-board location.
            Me.CurrentCalledNumberLabel.Location = Me.CurrentCalledNumberLabel_WithFlashboardLocation
            Me.CurrentCalledNumberLabel.Font = Me.CurrentCalledNumberLabel_SmallFont

            '   Always show the welcome label over the flash board if showing. 
            Me.WelcomeLabel.Size = Me.WelcomeLabel_Size

            '   Right now after a new game has been played
            Me.WelcomeLabel.Location = Me.CurrentCalledNumberLabel_WelcomeLocation
            Me.WelcomeLabel.Font = Me.WelcomeLabel_Font

            Me.BingoLingoLabel.Size = Me.BingoLingoLabel_Size
            Me.BingoLingoLabel.Font = Me.BingoLingoLabel_Font
            ' Locations stored as top-centre become a left edge by subtracting half the stored
            ' width.
            Me.BingoLingoLabel.Location = New Point(CInt(Me.BingoLingoLabel_NoFlashboardLocationTopCentre.X - Me.BingoLingoLabel_Size.Width / 2), Me.BingoLingoLabel_NoFlashboardLocationTopCentre.Y)
            Me.CurrentGameLabel.Size = Me.CurrentGameLabel_Size
            Me.CurrentGameLabel.Font = Me.CurrentGameLabel_Font
            ' This uses CurrentGameLabel.Width, so the Size set two lines above must come first.
            ' The stored centre X minus half the width gives the left edge.
            Me.CurrentGameLabel.Location = New Point(CInt(Me.CurrentGameLabel_NoFlashboardLocationTopCentre.X - Me.CurrentGameLabel.Width / 2), Me.CurrentGameLabel_NoFlashboardLocationTopCentre.Y)
            Me.FlashBoardPanel.Size = Me.FlashBoardPanel_Size
            Me.FlashBoardPanel.Location = Me.FlashBoardPanel_Location
            Me.FlashBoardPanel.Font = Me.FlashBoardPanel_Font
            Me.GameNumberLabel.Size = Me.GameNumberLabel_Size
            Me.GameNumberLabel.Font = Me.GameNumberLabel_Font
            Me.GameNumberLabel.Location = Me.GameNumberLabel_NoFlashboardLocation
            Me.GameNumberTextLabel.Size = GameNumberTextLabel_Size
            Me.GameNumberTextLabel.Font = Me.GameNumberTextLabel_Font
            Me.GameNumberTextLabel.Location = Me.GameNumberTextLabel_NoFlashboardLocation
            Me.PreviousNumberLabel.Size = Me.PreviousNumberLabel_Size
            Me.PreviousNumberLabel.Location = Me.PreviousNumberLabel_NoFlashboardLocation
            Me.PreviousNumberLabel.Font = Me.PreviousNumberLabel_Font
            Me.PreviousNumberTextLabel.Size = Me.PreviousNumberTextLabel_Size
            Me.PreviousNumberTextLabel.Font = Me.PreviousNumberTextLabel_Font
            Me.PreviousNumberTextLabel.Location = Me.PreviousNumberTextLabel_NoFlashboardLocation
            Me.TicketColourLabel.Size = Me.TicketColourLabel_Size
            Me.TicketColourLabel.Font = Me.TicketColourLabel_Font
            Me.TicketColourLabel.Location = New Point(CInt(Me.TicketColourLabel_NoFlashboardLocationTopCentre.X - Me.TicketColourLabel_Size.Width / 2), Me.TicketColourLabel_NoFlashboardLocationTopCentre.Y)
            Me.TicketColourTextLabel.Size = Me.TicketColourTextLabel_Size
            Me.TicketColourTextLabel.Location = Me.TicketColourTextLabel_NoFlashboardLocation
            Me.TicketColourTextLabel.Font = Me.TicketColourTextLabel_Font
            Me.TotalNumbersLabel.Size = Me.TotalNumbersLabel_Size
            Me.TotalNumbersLabel.Location = Me.TotalNumbersLabel_NoFlashboardLocation
            Me.TotalNumbersLabel.Font = Me.TotalNumbersLabel_Font
            Me.TotalNumbersTextLabel.Size = Me.TotalNumbersTextLabel_Size
            Me.TotalNumbersTextLabel.Font = Me.TotalNumbersTextLabel_Font
            Me.TotalNumbersTextLabel.Location = Me.TotalNumbersTextLabel_NoFlashboardLocation

            '   Copy all the flashboard cell attributes over to all versions of the flashboard window.
            CallerScreen.LayoutTheFlashboard(CallerScreen)

            ' LayoutTheFlashboard runs after the panel's size, location and font have been applied
            ' above, and before the ticket setup and the cell visibility. X goes to the ticket
            ' setup: 0 in layouts 1, 2 and 5, and the board's right edge in 3, 4 and 6.
            If My.Settings.PlayingRegularBingo = True Then
                '   Set up the current ticket now according to the game type. 
                CallerScreen.SetupRegularTicket(X)

                '   Then make all cells visible. 
                For Counter As Integer = 1 To 90
                    ' Regular games set all 90 cells visible, which also shows any cells hidden
                    ' for an earlier quick game.
                    CallerScreen.FlashBoardPanel.Controls(Counter - 1).Visible = True
                Next
            Else
                '   Set up the current ticket now according to the game type. 
                CallerScreen.SetupQuickTicket(X)

                '   Then hide those that need to be hidden. 
                For Counter As Integer = 81 To 90
                    ' Quick games use 80 cells, so indexes 80 to 89 are hidden. This matches the
                    ' 80 places of layout 5.
                    CallerScreen.FlashBoardPanel.Controls(Counter - 1).Visible = False
                Next
            End If

            '   Set the label's location and font family. 
            Me.TicketLabel.Size = TicketLabel_Size
            ' TicketLabel gets the size, location and font captured on entry. This method does not
            ' change those stored values in between.
            Me.TicketLabel.Location = TicketLabel_WithFlashboardLocation
            Me.TicketLabel.Font = TicketLabel_Font
        Catch ex As Exception
            ' Any exception ends the layout at the failing step and is only reported. Controls
            ' already moved or resized keep their new values.
            MessageBox.Show(ex.Message, "SetupBingoScreen_DefaultLayout", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

End Class
