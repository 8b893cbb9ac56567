Option Strict On

Partial Public Class CallerScreenClass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GameLabelInfo_State starts at 1 rather than the Integer default of 0, so any code that reads
    ''' it before assigning it sees 1. The constructor below neither reads nor changes it, so it
    ''' still holds 1 when construction finishes.
    ''' </summary>
    Dim GameLabelInfo_State As Integer = 1
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is indexed from 1, not 0. The same applies to the other
    ''' Collection fields below.
    ''' </summary>
    Dim BoardCollection As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' This field starts as a new Control with no parent, so it is never Nothing before a real
    ''' control is assigned.
    ''' </summary>
    Dim LabelToUpdate As New Windows.Forms.Control
    ''' <summary>
    ''' This field likewise starts as a placeholder Control, not Nothing.
    ''' </summary>
    Dim BoardNumberClicked As New Windows.Forms.Control

    ''' <summary>
    ''' Both stopwatches are created stopped and measure nothing until they are started.
    ''' </summary>
    Dim dataloadStopwatch As New Stopwatch
    ''' <summary>
    ''' Stopwatch and Stopwatch() are the same parameterless construction, so this watch starts
    ''' exactly like dataloadStopwatch above. Both are instance fields, so every CallerScreenClass
    ''' window owns its own pair. Starting or resetting one window's watches leaves another window's
    ''' watches untouched.
    ''' </summary>
    Dim verifyStopwatch As New Stopwatch()

    ''' <summary>
    ''' WinningTickets and the three collections after it each start empty, with Count 0. A loop
    ''' over one runs from 1 to Count, so on an empty collection the loop body never runs.
    ''' Collection.Add without a key keeps duplicates, so adding the same ticket twice stores it
    ''' twice. With a key, a second Add of the same key raises an error instead.
    ''' </summary>
    Dim WinningTickets As New Microsoft.VisualBasic.Collection
    Dim OneNumberNeededTickets As New Microsoft.VisualBasic.Collection
    Dim LPS_NotEliminatedCollection As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' PreviousWinningTicketsCollection is a separate object from WinningTickets. Clearing or
    ''' refilling one leaves the other's contents as they were, and moving an item between them
    ''' needs an explicit Add on one and a Remove on the other.
    ''' </summary>
    Dim PreviousWinningTicketsCollection As New Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Decimal stores base-10 values exactly. Adding an offset of 0.1 ten times gives exactly 1,
    ''' where a Double would drift by a tiny fraction. Starting at 0 means an offset applied before
    ''' any assignment changes nothing.
    ''' </summary>
    Dim FAWN_Offset As Decimal = 0

    ''' <summary>
    ''' Color.Transparent has an alpha of 0. As a starting back colour it paints nothing over the
    ''' area behind it until another colour is stored in this field.
    ''' </summary>
    Dim CurrentCalledNumber_BackColor As Color = Color.Transparent
    ''' <summary>
    ''' A Visual Basic array bound is inclusive, so (27) gives 28 slots, indexed 0 to 27. The same
    ''' holds for the two arrays below.
    ''' </summary>
    Dim ThisTicketData(27) As String
    ''' <summary>
    ''' A new Byte array has every element at 0, so all 28 slots start as 0. A Byte holds only 0 to
    ''' 255. Converting a larger value with CByte, such as CByte(256), raises an OverflowException
    ''' rather than wrapping round to 0.
    ''' </summary>
    Dim ThisNumberBeenCalled(27) As Byte
    ''' <summary>
    ''' Like ThisNumberBeenCalled, PyramidArray has 28 Byte slots, 0 to 27, all zero at
    ''' construction. A loop meant to touch every slot has to run to 27 inclusive, for example For i
    ''' = 0 To 27 or To UBound(PyramidArray). A loop that stops at 26 would miss the last slot.
    ''' </summary>
    Dim PyramidArray(27) As Byte
    ''' <summary>
    ''' A new SizeF is 0 × 0, the same as SizeF.Empty, so its Width and Height read as 0 until a
    ''' measurement is stored. This field and the three after it are independent. Storing one
    ''' measurement leaves the other three at whatever they last held.
    ''' </summary>
    Dim SpeedBoxTextString_SizeF As New SizeF
    Dim CheckSNString_SizeF As New SizeF
    Dim SerialNumberString_SizeF As New SizeF
    ''' <summary>
    ''' SizeF is a structure, so assigning one of these fields to another variable copies its width
    ''' and height rather than sharing them. A later change to the copy leaves the field unchanged.
    ''' </summary>
    Dim String_SizeF As New SizeF

    ''' <summary>
    ''' FontStyle is a flags enumeration and Regular is its zero value, so FontStyle.Regular Or
    ''' FontStyle.Bold is simply Bold. Adding a style to this field means Or-ing it in. Removing one
    ''' means And Not, for example BingoBoardPanelControlsFontStyle And Not FontStyle.Italic.
    ''' </summary>
    Dim BingoBoardPanelControlsFontStyle As FontStyle = FontStyle.Regular
    ''' <summary>
    ''' Starts False, which is also the default for a Boolean field with no initialiser. The flag
    ''' therefore reads as not running until something sets it.
    ''' </summary>
    Dim Editor_CallerTimerWasRunning As Boolean = False

    ''' <summary>
    ''' This field starts as a placeholder Control, so it can be read before any control has been
    ''' edited.
    ''' </summary>
    Dim LastControlEdited As New Control
    ''' <summary>
    ''' This is the starting size of the layout editor panel. The information text box is sized from
    ''' the panel's client area, so it follows any change made here.
    ''' </summary>
    Dim LayoutEditorControlPanel_WindowSize As Size = New Size(800, 400)
    ''' <summary>
    ''' Private here and Dim on the other fields give the same access, because a Dim field at class
    ''' level is Private in Visual Basic. The list starts empty, with Count 0, and nothing in the
    ''' constructor below adds to it.
    ''' </summary>
    Private BorderStyles_List As New List(Of String)


    ''' <summary>
    ''' The prompt is a plain field, not a data-bound setting like the button captions further down.
    ''' Changing its wording means editing this line, because nothing reads it from My.Settings.
    ''' </summary>
    Dim EditorSaveYourWorkText As String = "Do you want to save this layout ?"

    ''' <summary>
    ''' This text describes the editor's mouse and key controls: Ctrl and Alt with the arrow keys,
    ''' F, F1, and the Exit and i buttons. It is shown to the user, so it should change whenever
    ''' that handling changes.
    ''' </summary>
    Dim EditorInstructionsString As String = "X & Y positions, Width & Height and Font information of each control being edited will be shown in this panel." + ControlChars.CrLf + ControlChars.CrLf +
        "Click any control to select it." + ControlChars.CrLf +
        "Left click and drag (or Ctrl + arrow keys) to move a control." + ControlChars.CrLf +
        "Right click and drag (or Alt + arrow keys) to resize it." + ControlChars.CrLf +
        "Middle click (or F key) to change the font." + ControlChars.CrLf +
        "If Global Font is checked all controls will be set to the same font and font style (not font size). Font size cannot be changed whilst Global Font is checked so don't forget to uncheck it !" + ControlChars.CrLf + ControlChars.CrLf +
        "The bingo ticket is a special control. Only the font and font style can be changed. The font size will be calculated for you by the software." + ControlChars.CrLf + ControlChars.CrLf +
        "Controls cannot be moved off the edge of the screen or out of their containers." + ControlChars.CrLf +
        "Try not to overlap the controls." + ControlChars.CrLf + ControlChars.CrLf +
        "This Control Panel can be moved and resized if you wish." + ControlChars.CrLf +
        "If you can't see the Control Panel (it may disappear behind other controls) Press F1 to make it visible." + ControlChars.CrLf + ControlChars.CrLf +
        "Click the Exit button (at the top of this control panel) when you have finished editing your layout." + ControlChars.CrLf +
        "Click the i button if you wish to see these instructions again." + ControlChars.CrLf + ControlChars.CrLf +
        "Don't forget to Save your work !"




    ''' <summary>
    ''' Builds one caller window for the given monitor. The primary window gets the calling buttons,
    ''' timers, speed box, ticket check panel, layout editor panel and the results strip. A
    ''' secondary window gets only the display labels and the flashboard. Any exception is shown in
    ''' a message box and then swallowed, so the caller still receives a form built only up to the
    ''' failing step. That form may still have its layout suspended and many controls hidden.
    ''' </summary>
    Public Sub New(ByVal scr As Screen)
        ' Every step down to the final PerformLayout sits in this one Try. For example, an
        ' exception inside the CheckSNButton block leaves these unconfigured: SerialNoInputPanel,
        ' the speed box, the layout editor panel, every display label and all 90 flashboard cells.
        ' None of the colour or picture settings further down are applied either, and
        ' SetupBingoScreen_DefaultLayout is never reached.
        Try
            ' Layout stays suspended while more than a hundred controls are created and placed, so
            ' the form lays out once at the end instead of after every change. The matching
            ' ResumeLayout is the last step inside the Try, so an exception leaves the form
            ' suspended.
            Me.SuspendLayout()
            ' With AutoScaleMode.Font, the positions and sizes below are scaled when layout
            ' resumes. The scale is the ratio of the current font's character size to these 6 × 13
            ' units.
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            ' Font mode compares the current font's average character size with the 6 × 13 base
            ' given above. If that size measured 7 × 15, positions and sizes set in this
            ' constructor would grow by 7/6 across and 15/13 down. A control at X = 120 would then
            ' move to 140, and a 30-pixel flashboard cell would become 35 wide.
            Me.AutoScaleMode = AutoScaleMode.Font
            ' Double buffering paints the form off screen first, which keeps the flashing numbers
            ' and the background image from flickering on each repaint.
            Me.DoubleBuffered = True
            ' DalreLioIcon comes from the project resources, so every window built here carries
            ' the same icon. That holds for primary and secondary windows alike, whichever monitor
            ' the window is placed on.
            Me.Icon = My.Resources.DalreLioIcon
            ' KeyPreview lets the form see key presses before the focused control. The keys named
            ' in the tips, such as S, + and -, therefore still reach the form while a button or
            ' text box has focus.
            Me.KeyPreview = True

            ' ScreenCounter gives each caller window a distinct name and title.
            Me.Name = "Caller" + CStr(ScreenCounter)

            ' Screen.Primary is True only for the Screen object of the display the system treats
            ' as its main one. Every monitor passed in takes one branch or the other here, so the
            ' title always names the window as primary or secondary.
            If scr.Primary Then
                ' For example, with ScreenCounter holding 2 on the main display, the window is
                ' named Caller2 and titled Primary Bingo Caller 2. The same counter on another
                ' monitor gives the same name, Caller2, and the title Secondary Bingo Caller 2.
                Me.Text = "Primary Bingo Caller " + CStr(ScreenCounter)
                isPrimaryScreen = True
            Else
                Me.Text = "Secondary Bingo Caller " + CStr(ScreenCounter)
                ' isPrimaryScreen records which kind of window was built most recently.
                isPrimaryScreen = False
            End If

            ' This test repeats the one above on the same scr.Primary value. The border and size
            ' choices below therefore always agree with the title already chosen.
            If scr.Primary Then
                ' WindowedMode chooses between a sizable, bordered primary window and a borderless
                ' one that fills the whole monitor. Both paths set a manual start position at the
                ' working area and a maximised state. They differ only in border style and client
                ' size.
                If My.Settings.WindowedMode Then
                    ' With a sizable border, the user can drag the window to another size after it
                    ' opens. The results strip further down reads ClientSize during this
                    ' constructor, so its width and position come from the value set in this
                    ' branch.
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    ' Manual start position together with the working area location puts the
                    ' window on the chosen monitor. Maximising then fills that monitor rather than
                    ' the default one.
                    Me.StartPosition = FormStartPosition.Manual
                    ' WorkingArea leaves out the taskbar and any docked bars, so its top-left
                    ' corner is where the window's top-left corner goes. With a taskbar along the
                    ' top of the monitor, that corner lies just below the bar rather than at the
                    ' screen's edge.
                    Me.Location = scr.WorkingArea.Location
                    ' A WindowState set before the form is shown takes effect when the form is
                    ' shown. Until then the form reports the ClientSize set next, and the rest of
                    ' this constructor measures against that size.
                    Me.WindowState = FormWindowState.Maximized
                    ' In windowed mode the primary caller takes the main form's client size and
                    ' keeps a sizable border.
                    Me.ClientSize = MainForm.ClientSize
                Else
                    ' Without a border the window has no title bar and no resize edge, so the user
                    ' cannot move or resize it by dragging. Placement on the monitor follows the
                    ' same three steps as the windowed path above.
                    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                    Me.StartPosition = FormStartPosition.Manual
                    Me.Location = scr.WorkingArea.Location
                    Me.WindowState = FormWindowState.Maximized
                    ' With no border, the client size is the monitor's full bounds, not just its
                    ' working area.
                    Me.ClientSize = New Size(scr.Bounds.Width, scr.Bounds.Height)
                End If
            Else
                ' A secondary window is always borderless and maximised on its monitor. It never
                ' follows the windowed mode setting.
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                Me.StartPosition = FormStartPosition.Manual
                ' The secondary window is placed at the working area's corner, like both primary
                ' paths. Its client size on the lines below comes from the monitor's full Bounds
                ' instead.
                Me.Location = scr.WorkingArea.Location
                Me.WindowState = FormWindowState.Maximized
                ' For a secondary monitor of 1280 × 1024, the client area is set to 1280 × 1024
                ' even if a taskbar covers part of it. YHeight later takes this height, 1024, and
                ' keeps it, because the results strip exists only on the primary window.
                Me.ClientSize = New Size(scr.Bounds.Width, scr.Bounds.Height)
            End If

            ' CallerToolTip is created for both kinds of window, because the display labels below
            ' register their tips with it on either screen.
            CallerToolTip = New Windows.Forms.ToolTip()
            With CallerToolTip
                ' AutoPopDelay is in milliseconds, so 25000 keeps a tip on screen for 25 seconds
                ' before the balloon closes on its own. That leaves time to read the
                ' multi-paragraph help texts attached to the buttons and labels below.
                .AutoPopDelay = 25000
                ' The help tips start switched off. The tips attached to CallerToolTip stay silent
                ' until something sets Active to True.
                .Active = False
                .BackColor = Color.White
                .ForeColor = Color.Black
                ' An InitialDelay of 50 ms shows a tip almost as soon as the pointer rests on a
                ' control. A ReshowDelay of 100 ms is the wait before the next tip appears when
                ' the pointer moves from one control with a tip to another.
                .InitialDelay = 50
                ' IsBalloon draws each tip as a speech bubble. The title and information icon set
                ' below appear at the top of every balloon, so each tip from this object reads as
                ' Help.
                .IsBalloon = True
                .ReshowDelay = 100
                .ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
                .ToolTipTitle = "Help"
            End With

            ' HelpToolTip is separate and left active, so the ? button can show its own tip while
            ' all the other help tips are switched off.
            HelpToolTip = New Windows.Forms.ToolTip()
            ' HelpToolTip gets every CallerToolTip value except Active, which keeps its default of
            ' True. The two are separate objects, so changing a delay or colour on one has no
            ' effect on the other.
            With HelpToolTip
                .AutoPopDelay = 25000
                .BackColor = Color.White
                .ForeColor = Color.Black
                .InitialDelay = 50
                .IsBalloon = True
                .ReshowDelay = 100
                .ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
                .ToolTipTitle = "Help"
            End With

            ' Timers, dialogs, calling buttons, the speed box, the ticket check panel, the layout
            ' editor and the results strip are created only for the primary window. On a secondary
            ' window these members are not assigned by this constructor.
            If scr.Primary Then
                ' No interval is given to AutoCallTimer here, and it is switched off near the end
                ' of the primary setup, so calling never starts on its own.
                AutoCallTimer = New Timer
                ' A new Timer starts disabled, with the default Interval of 100 ms. This
                ' constructor leaves AutoCallTimer at that default. Each timer below is given its
                ' own interval straight after it is created, and none of them is enabled in this
                ' block.
                CountDownTimer = New Timer
                ' CountDownTimer ticks every half second.
                CountDownTimer.Interval = 500
                CurrentNumberFlasher = New Timer
                ' CurrentNumberFlasher runs at 550 ms and GridFlashTimer below runs at 500 ms, so
                ' once both are running their ticks drift apart. After 5.5 seconds the flasher has
                ' ticked 10 times and the grid timer 11. They only line up again every 5.5
                ' seconds.
                CurrentNumberFlasher.Interval = 550
                GridFlashTimer = New Timer
                GridFlashTimer.Interval = 500
                ' 15000 ms is 15 seconds. The timer is switched on near the end only when
                ' RegistrationVerified is False.
                DisplayNagScreen_Timer = New Timer
                DisplayNagScreen_Timer.Interval = 15000
                SpeedBoxVanishTimer = New Timer
                ' SpeedBoxVanishTimer waits 2.5 seconds.
                SpeedBoxVanishTimer.Interval = 2500
                StopDoubleClickTimer = New Timer
                ' At 1000 ms, StopDoubleClickTimer ticks once a second once something enables it.
                ' Its interval is twice that of the 500 ms flash timers.
                StopDoubleClickTimer.Interval = 1000
                WinningLineFlashTimer = New Timer
                ' WinningLineFlashTimer uses the same 500 ms interval as GridFlashTimer, so both
                ' flash at the same half-second rate.
                WinningLineFlashTimer.Interval = 500
                GameLabelInfoChangeTimer = New Timer
                ' GameLabelInfoChangeTimer switches every 2.25 seconds.
                GameLabelInfoChangeTimer.Interval = 2250
                ColorPaletteDialog = New System.Windows.Forms.ColorDialog
                ' The colour palette opens on white until another colour is chosen.
                ColorPaletteDialog.Color = Color.White

                AutomaticCallingButton = New System.Windows.Forms.Button
                ' AutomaticCallingButton is added first, so it is at index 0 of the form's
                ' Controls collection. That is the front of the z-order, ahead of every control
                ' added after it in this constructor.
                Me.Controls.Add(AutomaticCallingButton)
                CheckSNButton = New System.Windows.Forms.Button
                ' CheckSNButton is not added to the form. It is placed inside SerialNoInputPanel
                ' below, so its location is relative to that panel.
                ClaimBingoButton = New System.Windows.Forms.Button
                Me.Controls.Add(ClaimBingoButton)
                ExitButton = New System.Windows.Forms.Button
                Me.Controls.Add(ExitButton)
                FalseCallButton = New System.Windows.Forms.Button
                Me.Controls.Add(FalseCallButton)
                GoodCallButton = New System.Windows.Forms.Button
                Me.Controls.Add(GoodCallButton)
                NextGameButton = New System.Windows.Forms.Button
                Me.Controls.Add(NextGameButton)
                RedoButton = New System.Windows.Forms.Button
                Me.Controls.Add(RedoButton)
                ' The speed buttons are placed inside SpeedGroupBox, not on the form, so their
                ' locations are relative to that box.
                SpeedPlusButton = New Windows.Forms.Button
                SpeedMinusButton = New Windows.Forms.Button
                UndoButton = New System.Windows.Forms.Button
                Me.Controls.Add(UndoButton)
                ' The four editor buttons, the global font box and the information text box all
                ' belong to LayoutEditorControlPanelGroupBox and move with it.
                LayoutEditorResetButton = New System.Windows.Forms.Button
                LayoutEditorInfoButton = New System.Windows.Forms.Button
                LayoutEditorSaveButton = New System.Windows.Forms.Button
                LayoutEditorExitButton = New System.Windows.Forms.Button
                ' SerialNoInputPanel, FawnResultsPanel, SpeedGroupBox,
                ' LayoutEditorControlPanelGroupBox and HistoryRibbonRichTextBox are all added
                ' after the eight calling buttons. Each of them therefore sits behind those
                ' buttons wherever their areas cross.
                SerialNoInputPanel = New System.Windows.Forms.Panel
                Me.Controls.Add(SerialNoInputPanel)
                FawnResultsPanel = New System.Windows.Forms.Panel
                Me.Controls.Add(FawnResultsPanel)
                SpeedGroupBox = New Windows.Forms.GroupBox
                Me.Controls.Add(SpeedGroupBox)
                LayoutEditorControlPanelGroupBox = New Windows.Forms.GroupBox
                Me.Controls.Add(LayoutEditorControlPanelGroupBox)
                HistoryRibbonRichTextBox = New Windows.Forms.RichTextBox
                Me.Controls.Add(HistoryRibbonRichTextBox)
                ' CountdownTimerLabel, SerialInputPanelLabel, SpeedTextLabel, SerialNoInputTextbox
                ' and LayoutEditorInformationTextBox are not added to the form here. Each is added
                ' to a panel or group box further down. Its Location is therefore measured from
                ' that container's client area, not from the form's.
                CountdownTimerLabel = New Windows.Forms.Label
                SerialInputPanelLabel = New System.Windows.Forms.Label
                SpeedTextLabel = New Windows.Forms.Label
                SerialNoInputTextbox = New Windows.Forms.TextBox
                LayoutEditorInformationTextBox = New Windows.Forms.TextBox
                ' CallerHelpCheckBox goes straight onto the form. LayoutEditorGlobalFontCheckbox,
                ' created next, joins the layout editor group box instead and is never a direct
                ' child of the form.
                CallerHelpCheckBox = New Windows.Forms.CheckBox
                Me.Controls.Add(CallerHelpCheckBox)
                LayoutEditorGlobalFontCheckbox = New Windows.Forms.CheckBox
                ' These three containers are suspended only on the primary window, because only
                ' there do they exist. The matching resumes near the end are guarded by the same
                ' primary screen test. The two tests must stay in step.
                SerialNoInputPanel.SuspendLayout()
                SpeedGroupBox.SuspendLayout()
                LayoutEditorControlPanelGroupBox.SuspendLayout()

                With AutomaticCallingButton
                    ' The binding is two way. With OnPropertyChanged, any later change to this
                    ' button's Text is written back into the strAutomaticCalling setting. Text is
                    ' also set directly so CalculateButtonSize below measures the setting's
                    ' string, whenever the binding first pushes its value. The same pattern
                    ' repeats for the other bound buttons and labels.
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strAutomaticCalling", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strAutomaticCalling
                    ' Every calling button gets X = FlashBoardBorderWidth, so they form one
                    ' column. That column shares its left edge with the serial number panel, the
                    ' speed box, the history strip, the information labels and the flashboard
                    ' panel. This button starts at the top, at Y = 0.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 0)
                    ' The size is computed after Text and Font are set, because
                    ' CalculateButtonSize receives both. Moving this line above either assignment
                    ' would size the button from the previous text or font rather than from the
                    ' setting string and defaultButtonFont1. The same order holds in every block
                    ' below that calls CalculateButtonSize.
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "AutomaticCallingButton"
                    .TabIndex = 2
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    ' Each pair of ControlChars.CrLf in the tip text leaves a blank line, which
                    ' splits the tip into separate paragraphs. A single CrLf only starts a new
                    ' line.
                    CallerToolTip.SetToolTip(AutomaticCallingButton, "Click here to start automatic calling." + ControlChars.CrLf + ControlChars.CrLf + "The speed is shown in the 'Speed' box." + ControlChars.CrLf + "(Press '+' or '-' keys if you cannot see the speed box)" + ControlChars.CrLf + ControlChars.CrLf + "Press 'S' on your keyboard to toggle speech on or off.")
                    ' The visibility changes at the end of this constructor cover only the
                    ' information labels. This button is therefore still hidden when the
                    ' constructor returns.
                    .Visible = False
                End With

                With ClaimBingoButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strClaimBingo", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strClaimBingo
                    ' Y = 25 places this button directly below AutomaticCallingButton at Y = 0, as
                    ' long as that button's computed height is 25 or less. A taller computed size
                    ' would make the two overlap, with AutomaticCallingButton in front because it
                    ' was added first.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 25)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "ClaimBingoButton"
                    .TabIndex = 1
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(ClaimBingoButton, "Click here (or press Space/Enter) to stop the game when somebody claims Bingo.")
                    .Visible = False
                End With

                ' ExitButton is the only calling button not hidden here, so it is the one visible
                ' on a fresh primary window.
                With ExitButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strExit", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strExit
                    ' Exit sits at Y = 75, so the slot at 50, between Claim Bingo at 25 and Exit,
                    ' is empty in this starting layout.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 75)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "ExitButton"
                    ' The tab order runs Exit 0, Claim Bingo 1, Automatic Calling 2, Next Game 3,
                    ' Good Call 4, False Call 5, Undo 7 and Redo 8, with the help button at 11.
                    .TabIndex = 0
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(ExitButton, "Click here to return to the Game tab." + ControlChars.CrLf + "NOTE: The current game will end.")
                End With

                With FalseCallButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strFalseCall", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strFalseCall
                    ' From Exit at 75, the calling buttons step down 25 pixels each: False Call at
                    ' 100, Good Call at 125, Next Game at 150, Redo at 175 and Undo at 200. These
                    ' are starting positions, set before SetupBingoScreen_DefaultLayout receives
                    ' the window.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 100)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "FalseCallButton"
                    .TabIndex = 5
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(FalseCallButton, "Click here (if it's a false call) to continue the game.")
                    .Visible = False
                End With

                With GoodCallButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strGoodCall", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strGoodCall
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 125)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "GoodCallButton"
                    .TabIndex = 4
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(GoodCallButton, "Click here to move to the next part of the game.")
                    .Visible = False
                End With

                With NextGameButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strNextGame", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    .Text = My.MySettings.Default.strNextGame
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 150)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "NextGameButton"
                    .TabIndex = 3
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(NextGameButton, "Click here to start the next game in the sequence." + ControlChars.CrLf + "NOTE: The current game will end.")
                    .Visible = False
                End With

                With RedoButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strRedo", True, DataSourceUpdateMode.OnPropertyChanged))
                    ' Redo and Undo use defaultButtonFont3, while the other calling buttons use
                    ' defaultButtonFont1. Their computed sizes therefore come from a different
                    ' font, even though the padding arguments are the same.
                    .Font = defaultButtonFont3
                    .Text = My.MySettings.Default.strRedo
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 175)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "RedoButton"
                    .TabIndex = 8
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(RedoButton, "Click here to 'Redo' any numbers that have been undone." + ControlChars.CrLf + "You can redo all the numbers that have been undone")
                    .Visible = False
                End With

                With UndoButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strUndo", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont3
                    .Text = My.MySettings.Default.strUndo
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 200)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "UndoButton"
                    .TabIndex = 7
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(UndoButton, "Click here to 'Undo' the previously called numbers." + ControlChars.CrLf + "You can undo all the numbers called since the start of the game or since the last win.")
                    .Visible = False
                End With

                With SerialInputPanelLabel
                    ' FromArgb with three arguments gives an opaque colour. A blue component of
                    ' 128 makes this label a stronger yellow than the (255, 255, 192) used by the
                    ' text box beside it and by CountdownTimerLabel and CurrentGameLabel.
                    .BackColor = Color.FromArgb(255, 255, 128)
                    .BorderStyle = BorderStyle.FixedSingle
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strSerialNumber", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultFont2
                    .Text = My.MySettings.Default.strSerialNumber
                    ' Inside the panel, (4, 4) is four pixels from the panel's top and left client
                    ' edges, not from the form's.
                    .Location = New Point(4, 4)
                    ' The two extra arguments here are 2 and 2, not FlashBoardBorderWidth as for
                    ' the calling buttons. This label is therefore sized with the small values
                    ' used inside the panel.
                    .Size = CalculateButtonSize(.Text, .Font, 2, 2)
                    .Name = "SerialInputPanelLabel"
                    .TextAlign = ContentAlignment.MiddleCenter
                End With

                With SerialNoInputTextbox
                    .BackColor = Color.FromArgb(255, 255, 192)
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = defaultFont2
                    ' The text box starts at X = 100, so the label at X = 4 has up to 96 pixels
                    ' before reaching it. A computed label wider than 96 would overlap the box.
                    ' Because the label is added to the panel first, it would be drawn in front of
                    ' the box.
                    .Location = New Point(100, 2)
                    ' The box has a fixed 50 × 22 size, not one measured from text. It keeps that
                    ' size whatever the serial number caption beside it says.
                    .Size = New Size(50, 22)
                    ' With shortcuts off, the box offers no Ctrl+V and no context menu, so a
                    ' serial number can only be typed in. MaxLength limits it to 5 characters.
                    .ShortcutsEnabled = False
                    ' MaxLength limits only what the user types. A Text value assigned from code
                    ' is not cut down to five characters, so code that fills this box must keep
                    ' its own value short.
                    .MaxLength = 5
                    .Name = "SerialNoInputTextbox"
                    ' TabIndex 0 inside the panel puts focus on the text box before CheckSNButton,
                    ' at 1, when the user tabs into the panel.
                    .TabIndex = 0
                    .TabStop = True
                    CallerToolTip.SetToolTip(SerialNoInputTextbox, "Type in the Serial Number of the winning ticket." + ControlChars.CrLf + "Press Enter (or click 'Check S/N') and the ticket will be displayed and automatically checked for a win." + ControlChars.CrLf + "NOTE: Can only be used with tickets that have been printed by this software, purchased from www.ticket-shop.example or entered manually.")
                End With

                With CheckSNButton
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strCheckSN", True, DataSourceUpdateMode.OnPropertyChanged))
                    ' CheckSNButton is sized from defaultButtonFont4, a different font from the
                    ' calling buttons. The 82 pixels left in the panel must therefore hold the
                    ' button as measured in that font.
                    .Font = defaultButtonFont4
                    .Text = My.MySettings.Default.strCheckSN
                    .Location = New System.Drawing.Point(158, 1)
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    .Name = "CheckSNButton"
                    .TabIndex = 1
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(CheckSNButton, "Click here when you have input a ticket number.")
                End With

                ' Inside this 240 pixel panel, the text box covers X 100 to 150 and the Check S/N
                ' button starts at 158. That leaves 82 pixels for the button before the panel's
                ' right edge.
                With SerialNoInputPanel
                    .BackColor = Color.White
                    .BorderStyle = BorderStyle.FixedSingle
                    ' Y = 230 puts the panel 30 pixels below Undo's Y of 200. With its 28-pixel
                    ' height, the panel runs from 230 to 258.
                    .Location = New Point(FlashBoardBorderWidth, 230)
                    ' A height of 28 holds the text box from Y = 2 to 24 and the button placed at
                    ' Y = 1.
                    .Size = New Size(240, 28)
                    .Name = "SerialNoInputPanel"
                    ' The three children are added after their own properties are set, in the
                    ' order label, text box, button. That order puts the label at the front of the
                    ' panel's z-order and the button at the back.
                    .Controls.Add(SerialInputPanelLabel)
                    .Controls.Add(SerialNoInputTextbox)
                    .Controls.Add(CheckSNButton)
                    ' Hidden at creation, like the calling buttons. No line in this constructor
                    ' makes the serial number panel visible.
                    .Visible = False
                End With

                With SpeedMinusButton
                    .Font = defaultButtonFont2
                    .Text = "-"
                    .Location = New System.Drawing.Point(5, 16)
                    ' At (5, 16) with a 28 × 28 size, the minus button spans X 5 to 33. That
                    ' leaves 6 pixels before SpeedTextLabel at X = 39.
                    .Size = New System.Drawing.Size(28, 28)
                    .Name = "SpeedMinusButton"
                    .TabIndex = 0
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(SpeedMinusButton, "Click here to reduce the time between numbers (speed up the calling).")
                End With

                With SpeedTextLabel
                    ' AutoSize is set to False before Text, so assigning the sample text below
                    ' does not resize the label. Its size comes only from the CalculateButtonSize
                    ' call, with the same 2, 2 arguments used for SerialInputPanelLabel.
                    .AutoSize = False
                    .BackColor = Color.Transparent
                    .Font = defaultButtonFont2
                    ' The label is sized from this sample value and AutoSize is off. A later speed
                    ' text wider than the sample would be clipped.
                    .Text = "29.5 Secs"
                    ' At X = 39 the label sits between the minus button, which ends at 33, and the
                    ' plus button, which starts at 125. That gives the label up to 86 pixels of
                    ' width before it reaches the plus button.
                    .Location = New Point(39, 21)
                    .Size = CalculateButtonSize(.Text, .Font, 2, 2)
                    .Name = "SpeedTextLabel"
                    .TextAlign = ContentAlignment.MiddleCenter
                    CallerToolTip.SetToolTip(SpeedTextLabel, "The time between numbers.")
                End With

                With SpeedPlusButton
                    .Font = defaultButtonFont2
                    .Text = "+"
                    ' The plus button spans X 125 to 153. It is the same 28 × 28 square as the
                    ' minus button, at the same Y = 16, so the two line up across the box.
                    .Location = New Point(125, 16)
                    .Size = New Size(28, 28)
                    .Name = "SpeedPlusButton"
                    .TabIndex = 1
                    .TabStop = True
                    .UseVisualStyleBackColor = True
                    CallerToolTip.SetToolTip(SpeedPlusButton, "Click here to increase the time between numbers (slow down the calling).")
                End With

                With CountdownTimerLabel
                    .BackColor = Color.FromArgb(255, 255, 192)
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = defaultButtonFont2
                    ' The countdown starts at 0. Its size is fixed at 50 × 26 rather than measured
                    ' from text, so a longer countdown text would not widen it.
                    .Text = "0"
                    ' X = 159 puts the countdown label 6 pixels to the right of the plus button's
                    ' edge at 153. That matches the gap after the minus button.
                    .Location = New Point(159, 17)
                    .Size = New Size(50, 26)
                    .Name = "CountdownTimerLabel"
                    .TextAlign = ContentAlignment.MiddleCenter
                    CallerToolTip.SetToolTip(CountdownTimerLabel, "The time before the next number is called.")
                End With

                With SpeedGroupBox
                    ' SystemColors.Control gives the speed box a solid system face colour rather
                    ' than a transparent one. Its contents therefore keep a plain background even
                    ' over a picture on the form.
                    .BackColor = SystemColors.Control
                    ' The binding is two way, so any code that changes the box's caption also
                    ' rewrites the strSpeed setting. The caption appears along the box's top edge.
                    .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strSpeed", True, DataSourceUpdateMode.OnPropertyChanged))
                    .Font = defaultButtonFont1
                    ' Y = 265 puts the speed box below SerialNoInputPanel, which runs from 230 to
                    ' 258. With its 48-pixel height, the box runs down to 313.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 265)
                    .Name = "SpeedGroupbox"
                    .Size = New System.Drawing.Size(193, 48)
                    .Text = My.MySettings.Default.strSpeed
                    CallerToolTip.SetToolTip(SpeedGroupBox, "Control the speed of automatic calling." + ControlChars.CrLf + "Click the '+' or '-' buttons, or press the '+' or '-' keys on your keyboard to adjust the speed.")
                    ' CountdownTimerLabel, SpeedTextLabel, SpeedPlusButton and SpeedMinusButton
                    ' join the box in that order. The countdown label is therefore at the front of
                    ' the box's z-order and the minus button at the back.
                    .Controls.Add(CountdownTimerLabel)
                    .Controls.Add(SpeedTextLabel)
                    .Controls.Add(SpeedPlusButton)
                    .Controls.Add(SpeedMinusButton)
                    .Visible = False
                End With

                With LayoutEditorExitButton
                    ' With AutoSize on, a Button keeps its default GrowOnly mode, so the 42 × 24
                    ' given below is a minimum. The button may widen to fit its text but never
                    ' shrinks below that size. The same applies to the Save, Reset and i buttons.
                    .AutoSize = True
                    ' Each editor control gets its own new Font object with the same Verdana
                    ' 9-point bold values, so disposing one leaves the others usable. The last
                    ' argument is character set 0, passed as a Byte.
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .Text = "Exit"
                    ' The editor buttons share one row at Y = 21. With their starting widths, Exit
                    ' spans 6 to 48, Save 54 to 120, Global Font 126 to 227, Reset 233 to 299 and
                    ' i 316 to 337. Each is separated from the next by 6 pixels or more.
                    .Location = New System.Drawing.Point(6, 21)
                    .Size = New System.Drawing.Size(42, 24)
                    .Name = "LayoutEditorExitButton"
                    .TabIndex = 1
                    ' TabStop False on this and every other editor control keeps the Tab key from
                    ' landing on them. Tabbing only moves among controls whose TabStop is True.
                    .TabStop = False
                    .UseVisualStyleBackColor = True
                End With

                With LayoutEditorSaveButton
                    .AutoSize = True
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .Image = My.Resources.saveHS
                    ' ImageAlign MiddleLeft with TextAlign MiddleRight puts the save icon at the
                    ' left of the 66-pixel face and the caption at the right, so the two do not
                    ' sit on top of each other.
                    .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                    .Text = "Save"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleRight
                    .Location = New System.Drawing.Point(54, 21)
                    .Size = New System.Drawing.Size(66, 24)
                    .Name = "LayoutEditorSaveButton"
                    .TabIndex = 1
                    .TabStop = False
                    .UseVisualStyleBackColor = True
                End With

                With LayoutEditorGlobalFontCheckbox
                    .AutoSize = True
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .Location = New System.Drawing.Point(126, 25)
                    .Size = New System.Drawing.Size(101, 18)
                    .Name = "LayoutEditorGlobalFontCheckbox"
                    ' With AutoSize on, the check box can resize itself to fit its text and check
                    ' mark, so the 101 × 18 given above is only a starting size. The box starts
                    ' unchecked, which is the CheckBox default.
                    .Text = "Global Font"
                    .TabIndex = 1
                    .TabStop = False
                    .UseVisualStyleBackColor = True
                End With

                With LayoutEditorResetButton
                    .AutoSize = True
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    ' The Reset button follows the Save pattern: a resource image on the left and
                    ' its caption on the right, in a 66 × 24 starting size.
                    .Image = My.Resources.DeleteHS
                    .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                    .Text = "Reset"
                    .TextAlign = System.Drawing.ContentAlignment.MiddleRight
                    .Location = New System.Drawing.Point(233, 21)
                    .Size = New System.Drawing.Size(66, 24)
                    .Name = "LayoutEditorResetButton"
                    .TabIndex = 1
                    .TabStop = False
                    .UseVisualStyleBackColor = True
                End With

                With LayoutEditorInfoButton
                    ' Anchoring to the top and right keeps the i button the same distance from the
                    ' right edge when the control panel is resized. The instructions tell the user
                    ' that resizing is allowed. The other editor buttons keep the default top-left
                    ' anchor.
                    .Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
                    .AutoSize = True
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .Text = "i"
                    ' The i button ends at 316 + 21 = 337. In an 800-wide group box its gap to the
                    ' right edge is 800 - 337 = 463 pixels. The top-right anchor keeps that gap
                    ' when the box is resized.
                    .Location = New System.Drawing.Point(316, 21)
                    .Size = New System.Drawing.Size(21, 24)
                    .Name = "LayoutEditorInfoButton"
                    .TabIndex = 1
                    .TabStop = False
                    .UseVisualStyleBackColor = True
                End With

                With LayoutEditorControlPanelGroupBox
                    .BackColor = Color.White
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    ' The editor panel starts at (120, 200) on the form, with the 800 × 400 size
                    ' taken from LayoutEditorControlPanel_WindowSize. It is hidden until something
                    ' shows it.
                    .Location = New System.Drawing.Point(120, 200)
                    .Name = "LayoutEditorControlPanelGroupBox"
                    .Size = LayoutEditorControlPanel_WindowSize
                    .TabIndex = 7
                    .TabStop = False
                    ' The caption is drawn along the group box's top edge, above the row of editor
                    ' buttons at Y = 21.
                    .Text = "Layout Editor Control Panel"
                    ' The editor controls are added in left-to-right order, followed by the
                    ' information text box. The text box therefore comes last in the group box's
                    ' z-order.
                    .Controls.Add(LayoutEditorExitButton)
                    .Controls.Add(LayoutEditorSaveButton)
                    .Controls.Add(LayoutEditorGlobalFontCheckbox)
                    .Controls.Add(LayoutEditorResetButton)
                    .Controls.Add(LayoutEditorInfoButton)
                    .Controls.Add(LayoutEditorInformationTextBox)
                    .Visible = False
                End With

                With LayoutEditorInformationTextBox
                    ' Color.FromName with a known system colour name gives that system colour, so
                    ' the box follows the current Windows colours. A misspelt name would not raise
                    ' an error. It would give a colour with all four ARGB components at 0.
                    .BackColor = Color.FromName("ControlLightLight")
                    .Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    ' Padding(6) sets all four sides to 6. Margin.Horizontal is therefore 12 and
                    ' Margin.Bottom is 6, the values used in the location and size below.
                    .Margin = New System.Windows.Forms.Padding(6)
                    ' The editor buttons sit at Y = 21 and are 24 high, so they end at 45.
                    ' Starting the text box at 50 leaves a 5 pixel gap beneath them. The left edge
                    ' matches the 6 pixel margin used in the size calculation.
                    .Location = New System.Drawing.Point(.Margin.Left, 50)
                    ' Multiline lets the vertical scroll bar work and lets CrLf breaks in the
                    ' box's text start new lines. A single-line box would run all of its text
                    ' along one line.
                    .Multiline = True
                    .Name = "LayoutEditorInformationTextBox"
                    ' ReadOnly stops the user typing into the box. With ShortcutsEnabled also off,
                    ' the box offers neither Ctrl+V nor a context menu.
                    .ReadOnly = True
                    .ScrollBars = System.Windows.Forms.ScrollBars.Vertical
                    .ShortcutsEnabled = False
                    ' This reads the group box's client size, so it depends on the group box block
                    ' above having already set the size to LayoutEditorControlPanel_WindowSize. If
                    ' it ran before that block, the text box would be sized from the default group
                    ' box size. The width subtracts both side margins and the height subtracts the
                    ' bottom margin plus the 50 pixel top offset. For example, a client area of
                    ' 800 × 400 gives 800 - 12 = 788 wide and 400 - 6 - 50 = 344 high.
                    .Size = New System.Drawing.Size(LayoutEditorControlPanelGroupBox.ClientSize.Width - .Margin.Horizontal, LayoutEditorControlPanelGroupBox.ClientSize.Height - .Margin.Bottom - 50)
                    .TabIndex = 5
                    .TabStop = False
                End With

                With HistoryRibbonRichTextBox
                    .BackColor = Color.White
                    .Font = defaultFont2
                    .ForeColor = Color.Black
                    ' Y = 320 places the history strip below the speed box, which runs from 265 to
                    ' 313.
                    .Location = New System.Drawing.Point(FlashBoardBorderWidth, 320)
                    .Name = "HistoryRibbonRichTextBox"
                    ' ReadOnly keeps the called-number history from being typed over by the user.
                    .ReadOnly = True
                    ' WordWrap is off and only a horizontal scroll bar is allowed, so the called
                    ' numbers stay on one line and scroll sideways as the game grows.
                    .ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
                    ' The strip starts small, at 100 × 40. With WordWrap off, numbers beyond its
                    ' width are reached with the horizontal scroll bar.
                    .Size = New System.Drawing.Size(100, 40)
                    ' TabIndex 82 has no effect on tabbing while TabStop is False, because the Tab
                    ' key skips controls with TabStop off.
                    .TabIndex = 82
                    .TabStop = False
                    ' The strip starts with no text, so it holds no called numbers when the window
                    ' is first built.
                    .Text = ""
                    CallerToolTip.SetToolTip(HistoryRibbonRichTextBox, "Shows all the called numbers in the order they were called." + ControlChars.CrLf + "Winning numbers are highlighted.")
                    .WordWrap = False
                    .Visible = False
                End With

                With CallerHelpCheckBox
                    ' Button appearance makes the check box a toggle that stays pressed while the
                    ' help tips are on.
                    .Appearance = System.Windows.Forms.Appearance.Button
                    ' SystemColors.Control gives the toggle the standard button face colour.
                    .BackColor = System.Drawing.SystemColors.Control
                    .Checked = False
                    ' Checked False already leaves CheckState at Unchecked, so the two lines
                    ' agree. The toggle therefore starts up, matching CallerToolTip.Active being
                    ' False.
                    .CheckState = System.Windows.Forms.CheckState.Unchecked
                    ' Cursors.Help shows the arrow-with-question-mark pointer while the mouse is
                    ' over the toggle.
                    .Cursor = System.Windows.Forms.Cursors.Help
                    .Font = defaultButtonFont1
                    .Text = "?"
                    .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                    ' At (200, 0) the toggle sits on the top row, to the right of the calling
                    ' buttons' column. Its size is computed from the single "?" character before
                    ' the location is set. The order of these two lines does not matter, because
                    ' the size does not depend on the location.
                    .Location = New Point(200, 0)
                    .Name = "CallerHelpCheckBox"
                    .TabIndex = 11
                    .TabStop = True
                    .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    HelpToolTip.SetToolTip(CallerHelpCheckBox, "Shows the ToolTips for this page." + ControlChars.CrLf + "Click here (or press F1) to toggle the ToolTips on and off." + ControlChars.CrLf + "Move the mouse pointer over the item you would like to learn about.")
                    .Visible = False
                End With

                With FawnResultsPanel
                    ' These size and location values are placeholders. The primary branch further
                    ' down replaces both before layout resumes, stretching the panel across the
                    ' bottom of the client area.
                    .Location = New System.Drawing.Point(160, 50)
                    .Name = "FawnResultsPanel"
                    .Size = New System.Drawing.Size(100, 20)
                    .TabStop = False
                    .Visible = False
                End With
            End If 'If scr.primary

            ' From here on, every label is created for both kinds of window. On a primary window
            ' they join the form after the buttons and panels above. On a secondary window they
            ' are the first controls the form receives.
            BingoLingoLabel = New Windows.Forms.Label
            With BingoLingoLabel
                .BackColor = Color.Transparent
                .Font = defaultFont1
                ' The bingo lingo label starts at (12, 480) with a fixed 120 × 24 size rather than
                ' one measured from text.
                .Location = New System.Drawing.Point(12, 480)
                .Size = New System.Drawing.Size(120, 24)
                .Name = "BingoLingoLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(BingoLingoLabel, "Show the rhyming bingo lingo." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the text.")
                .Visible = False
                ' UseMnemonic False shows an ampersand as a literal character instead of turning
                ' the next letter into an underlined access key. A phrase containing & is
                ' therefore displayed as written.
                .UseMnemonic = False
            End With

            CurrentCalledNumberLabel = New Windows.Forms.Label
            With CurrentCalledNumberLabel
                .BackColor = Color.Transparent
                ' CurrentCalledNumberLabel uses defaultFont3, while the other display labels use
                ' defaultFont1.
                .Font = defaultFont3
                ' The label sits at (200, 120) with a 100 × 100 size. WelcomeLabel below is placed
                ' at X = 300, exactly where this label ends.
                .Location = New System.Drawing.Point(200, 120)
                .Size = New System.Drawing.Size(100, 100)
                .Name = "CurrentCalledNumberLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(CurrentCalledNumberLabel, "Left-click to pause automatic calling." + ControlChars.CrLf + "If automatic calling is paused, left-clicking here will cause a new number to be displayed (manual calling)." + ControlChars.CrLf + "Right-click to bring up a colour palette where you can change the colour of the current number." + ControlChars.CrLf + "Press 'S' on your keyboard to toggle speech on or off.")
                .Visible = False
            End With

            WelcomeLabel = New Windows.Forms.Label
            With WelcomeLabel
                .BackColor = Color.Transparent
                .Font = defaultFont1
                ' This label has a fixed 200 × 200 size and is never measured, so it takes its
                ' text only from the binding. No direct Text assignment is needed for sizing.
                .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strANewGameStarting", True, DataSourceUpdateMode.OnPropertyChanged))
                .Location = New System.Drawing.Point(300, 120)
                .Size = New System.Drawing.Size(200, 200)
                .Name = "WelcomeLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(WelcomeLabel, "Left-click to pause automatic calling." + ControlChars.CrLf + "If automatic calling is paused, left-clicking here will cause a new number to be displayed (manual calling)." + ControlChars.CrLf + "Right-click to bring up a colour palette where you can change the colour of the current number." + ControlChars.CrLf + "Press 'S' on your keyboard to toggle speech on or off.")
                .Visible = False
                ' As with BingoLingoLabel, an ampersand in the welcome text appears literally.
                .UseMnemonic = False
            End With

            PreviousNumberTextLabel = New Windows.Forms.Label
            With PreviousNumberTextLabel
                .BackColor = Color.Transparent
                .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strPreviousNumber", True, DataSourceUpdateMode.OnPropertyChanged))
                .Font = defaultFont1
                .Text = My.MySettings.Default.strPreviousNumber
                ' Y = 365 starts the information column. On the primary window that is just below
                ' the history strip, which runs from 320 to 360.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 365)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "PreviousNumberTextLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(PreviousNumberTextLabel, "Shows the previously called number." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the text.")
                .Visible = False
            End With

            PreviousNumberLabel = New Windows.Forms.Label
            With PreviousNumberLabel
                .BackColor = Color.Transparent
                .Font = defaultFont1
                ' The Red set here does not last. Each colour path further down assigns
                ' PreviousNumberLabel.ForeColor again: primary, secondary with its own colours,
                ' and secondary copying the primary ones.
                .ForeColor = Color.Red
                .Text = "" 'Never set this text here or it will be added to the previous numbers text in the refresh function !!!
                ' Tag starts at 0, which is distinct from every flashboard number from 1 to 90.
                .Tag = 0
                ' Y = 395 puts the previous number under its caption at 365.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 395)
                ' This label is sized from an empty Text. The caption labels above it are measured
                ' from their setting strings instead.
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "PreviousNumberLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(PreviousNumberLabel, "Shows the previously called number." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the previous number.")
                .Visible = False
            End With

            CurrentGameLabel = New Windows.Forms.Label
            With CurrentGameLabel
                .BackColor = Color.FromArgb(255, 255, 192)
                .BorderStyle = BorderStyle.FixedSingle
                .Font = defaultFont1
                ' Text comes from My.MySettings.Default and Tag from My.Settings. My.Settings
                ' returns the same MySettings.Default object, so both start with the same Any Line
                ' Across string. This label has no data binding, so changing its text later does
                ' not write back to the setting.
                .Text = My.MySettings.Default.strAnyLineAcross
                .Location = New System.Drawing.Point(100, 1)
                ' The size is measured from the Any Line Across text. The pattern checks further
                ' down may change the text, but they do not recompute this size.
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "CurrentGameLabel"
                ' Tag and Text both start with the Any Line Across setting. Tag holds the game's
                ' pattern and Text holds what is shown. The pattern checks further down in this
                ' constructor compare Tag, not Text.
                .Tag = My.Settings.strAnyLineAcross
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(CurrentGameLabel, "Shows the current game type (and prize money if enabled).")
                .Visible = False
                ' With mnemonics off, a game name or prize text containing & is shown as written.
                .UseMnemonic = False
            End With

            TotalNumbersTextLabel = New Windows.Forms.Label
            With TotalNumbersTextLabel
                .BackColor = Color.Transparent
                .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strNumbersCalled", True, DataSourceUpdateMode.OnPropertyChanged))
                .Font = defaultFont1
                .Text = My.MySettings.Default.strNumbersCalled
                ' Y = 455 places the called-count caption, with the count itself at 485 below it.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 455)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "TotalNumbersTextLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(TotalNumbersTextLabel, "Shows how many numbers have been called out." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the text.")
                .Visible = False
            End With

            TotalNumbersLabel = New Windows.Forms.Label
            With TotalNumbersLabel
                .BackColor = Color.Transparent
                .Font = defaultFont1
                ' Likewise, the Blue set here is replaced by each of the three colour paths
                ' further down.
                .ForeColor = Color.Blue
                ' The count starts at "0", and the label's size is measured from that single
                ' character.
                .Text = "0"
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 485)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "TotalNumbersLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(TotalNumbersLabel, "Shows how many numbers have been called out." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the total numbers called.")
                .Visible = False
            End With

            TicketLabel = New Windows.Forms.Label
            With TicketLabel
                .BackColor = Color.White
                .BorderStyle = BorderStyle.FixedSingle
                .Font = defaultFont1
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 515)
                ' The ticket label has a fixed 100 × 23 size and no starting text. Once shown, it
                ' is an empty white box with a single-line border.
                .Size = New System.Drawing.Size(100, 23)
                .Name = "TicketLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(TicketLabel, "Shows the ticket currently being checked.")
                .Visible = False
            End With

            TicketColourTextLabel = New Windows.Forms.Label
            With TicketColourTextLabel
                .BackColor = Color.Transparent
                .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strTicketColour", True, DataSourceUpdateMode.OnPropertyChanged))
                .Font = defaultFont1
                .Text = My.MySettings.Default.strTicketColour
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 540)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "TicketColourTextLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(TicketColourTextLabel, "Shows the colour of ticket currently in play." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the text.")
                .Visible = False
            End With

            TicketColourLabel = New Windows.Forms.Label
            With TicketColourLabel
                ' Turquoise is both the back colour and the sample text, so the label starts out
                ' showing a colour named by its own text.
                .BackColor = Color.Turquoise
                .BorderStyle = BorderStyle.FixedSingle
                .Font = defaultFont1
                ' The sample colour name only gives the label a starting size and colour for
                ' measurement.
                .Text = "Turquoise"
                ' Y = 570 puts the colour swatch below its caption at 540.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 570)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "TicketColourLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(TicketColourLabel, "Shows the current ticket colour.")
                .Visible = False
            End With

            GameNumberTextLabel = New Windows.Forms.Label

            With GameNumberTextLabel
                .BackColor = Color.Transparent
                .DataBindings.Add(New Binding("Text", My.MySettings.Default, "strGameNumber", True, DataSourceUpdateMode.OnPropertyChanged))
                .Font = defaultFont1
                .Text = My.MySettings.Default.strGameNumber
                ' The game number caption at 600 and the number at 630 are the last pair in the
                ' column, just above the flashboard at 660.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 600)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "GameNumberTextLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(GameNumberTextLabel, "Shows the current game number." + ControlChars.CrLf + "Right-click here to bring up a colour palette where you can change the colour of the text.")
                .Visible = False
            End With

            GameNumberLabel = New Windows.Forms.Label
            With GameNumberLabel
                ' GameNumberLabel shares TicketColourLabel's Turquoise back colour and single-line
                ' border.
                .BackColor = Color.Turquoise
                .BorderStyle = BorderStyle.FixedSingle
                .Font = defaultFont1
                ' The sample value only sizes the label from a two digit number.
                .Text = "88"
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 630)
                .Size = CalculateButtonSize(.Text, .Font, FlashBoardBorderWidth, FlashBoardBorderWidth)
                .Name = "GameNumberLabel"
                .TextAlign = ContentAlignment.MiddleCenter
                CallerToolTip.SetToolTip(GameNumberLabel, "Shows the current game number.")
                .Visible = False
            End With

            ' Each run of this constructor creates a new panel and 90 new labels, whichever kind
            ' of window is being built. Every window therefore carries a complete flashboard of
            ' its own.
            FlashBoardPanel = New Windows.Forms.Panel
            ' All 90 cells exist before configuration starts. The placing code reads
            ' FlashBoard1.Width for every later cell, so FlashBoard1 is always the first one
            ' configured.
            FlashBoard1 = New Windows.Forms.Label
            FlashBoard2 = New Windows.Forms.Label
            FlashBoard3 = New Windows.Forms.Label
            FlashBoard4 = New Windows.Forms.Label
            FlashBoard5 = New Windows.Forms.Label
            FlashBoard6 = New Windows.Forms.Label
            FlashBoard7 = New Windows.Forms.Label
            FlashBoard8 = New Windows.Forms.Label
            FlashBoard9 = New Windows.Forms.Label
            FlashBoard10 = New Windows.Forms.Label

            ' FlashBoard11 to 20 straddle the first row break. Cells 11 to 15 finish the first row
            ' and cells 16 to 20 begin the second.
            FlashBoard11 = New Windows.Forms.Label
            FlashBoard12 = New Windows.Forms.Label
            FlashBoard13 = New Windows.Forms.Label
            FlashBoard14 = New Windows.Forms.Label
            FlashBoard15 = New Windows.Forms.Label
            FlashBoard16 = New Windows.Forms.Label
            FlashBoard17 = New Windows.Forms.Label
            FlashBoard18 = New Windows.Forms.Label
            FlashBoard19 = New Windows.Forms.Label
            FlashBoard20 = New Windows.Forms.Label

            ' Cells 21 to 30 all fall in the second row, which ends at 30.
            FlashBoard21 = New Windows.Forms.Label
            FlashBoard22 = New Windows.Forms.Label
            FlashBoard23 = New Windows.Forms.Label
            FlashBoard24 = New Windows.Forms.Label
            FlashBoard25 = New Windows.Forms.Label
            FlashBoard26 = New Windows.Forms.Label
            FlashBoard27 = New Windows.Forms.Label
            FlashBoard28 = New Windows.Forms.Label
            FlashBoard29 = New Windows.Forms.Label
            FlashBoard30 = New Windows.Forms.Label

            ' Cells 31 to 40 start the third row, which runs to 45.
            FlashBoard31 = New Windows.Forms.Label
            FlashBoard32 = New Windows.Forms.Label
            FlashBoard33 = New Windows.Forms.Label
            FlashBoard34 = New Windows.Forms.Label
            FlashBoard35 = New Windows.Forms.Label
            FlashBoard36 = New Windows.Forms.Label
            FlashBoard37 = New Windows.Forms.Label
            FlashBoard38 = New Windows.Forms.Label
            FlashBoard39 = New Windows.Forms.Label
            FlashBoard40 = New Windows.Forms.Label

            ' Cells 41 to 45 end the third row, and cells 46 to 50 start the fourth.
            FlashBoard41 = New Windows.Forms.Label
            FlashBoard42 = New Windows.Forms.Label
            FlashBoard43 = New Windows.Forms.Label
            FlashBoard44 = New Windows.Forms.Label
            FlashBoard45 = New Windows.Forms.Label
            FlashBoard46 = New Windows.Forms.Label
            FlashBoard47 = New Windows.Forms.Label
            FlashBoard48 = New Windows.Forms.Label
            FlashBoard49 = New Windows.Forms.Label
            FlashBoard50 = New Windows.Forms.Label

            ' Cells 51 to 60 complete the fourth row.
            FlashBoard51 = New Windows.Forms.Label
            FlashBoard52 = New Windows.Forms.Label
            FlashBoard53 = New Windows.Forms.Label
            FlashBoard54 = New Windows.Forms.Label
            FlashBoard55 = New Windows.Forms.Label
            FlashBoard56 = New Windows.Forms.Label
            FlashBoard57 = New Windows.Forms.Label
            FlashBoard58 = New Windows.Forms.Label
            FlashBoard59 = New Windows.Forms.Label
            FlashBoard60 = New Windows.Forms.Label

            ' Cells 61 to 70 start the fifth row. Cells 71 to 75, created next, also belong to it.
            FlashBoard61 = New Windows.Forms.Label
            FlashBoard62 = New Windows.Forms.Label
            FlashBoard63 = New Windows.Forms.Label
            FlashBoard64 = New Windows.Forms.Label
            FlashBoard65 = New Windows.Forms.Label
            FlashBoard66 = New Windows.Forms.Label
            FlashBoard67 = New Windows.Forms.Label
            FlashBoard68 = New Windows.Forms.Label
            FlashBoard69 = New Windows.Forms.Label
            FlashBoard70 = New Windows.Forms.Label

            ' Cells 71 to 75 finish the fifth row, and cells 76 to 80 open the sixth.
            FlashBoard71 = New Windows.Forms.Label
            FlashBoard72 = New Windows.Forms.Label
            FlashBoard73 = New Windows.Forms.Label
            FlashBoard74 = New Windows.Forms.Label
            FlashBoard75 = New Windows.Forms.Label
            FlashBoard76 = New Windows.Forms.Label
            FlashBoard77 = New Windows.Forms.Label
            FlashBoard78 = New Windows.Forms.Label
            FlashBoard79 = New Windows.Forms.Label
            FlashBoard80 = New Windows.Forms.Label

            ' Cells 81 to 90 finish the sixth and last row.
            FlashBoard81 = New Windows.Forms.Label
            FlashBoard82 = New Windows.Forms.Label
            FlashBoard83 = New Windows.Forms.Label
            FlashBoard84 = New Windows.Forms.Label
            FlashBoard85 = New Windows.Forms.Label
            FlashBoard86 = New Windows.Forms.Label
            FlashBoard87 = New Windows.Forms.Label
            FlashBoard88 = New Windows.Forms.Label
            FlashBoard89 = New Windows.Forms.Label
            FlashBoard90 = New Windows.Forms.Label

            ' Both dialogs are created for every window, outside the primary test.
            ' ColorPaletteDialog, by contrast, is created only for the primary window.
            CallerFontDialog = New FontDialog
            ' The save dialog gets no filter, title or file name in this constructor. It is only
            ' created here.
            LayoutEditorSaveFileDialog = New SaveFileDialog

            ' One tooltip text is shared by all 90 cells and by the panel itself.
            Dim MessageString As String = "Red (default colour) numbers have been called out." + ControlChars.CrLf +
                "Grey (default colour) numbers have not been called out." + ControlChars.CrLf +
                "The current or previous number (depending on preferences) is flashing." + ControlChars.CrLf +
                "Right-click here to bring up a colour palette where you can change the background colour of the flashboard."
            ' X and Y hold the top-left corner for the next cell, in the panel's client
            ' coordinates. Starting at 1, 1 puts cell 1 one pixel in from the panel's top and left
            ' client edges.
            Dim X As Integer = 1            'We will create the flash board programatically   ( a bit like a row of EtchAsketch dials broken down into rows and columns.
            Dim Y As Integer = 1

            With FlashBoard1
                .Name = "FlashBoard1"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "1"
                ' Tag carries the same number as an Integer, so it can be read without parsing
                ' Text.
                .Tag = 1
                ' FixedSingle gives each 30 × 30 cell a one-pixel outline. The next cell starts
                ' exactly 30 pixels on, so neighbouring outlines touch with no gap between cells.
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                ' Each cell sets its own Font, so the Font given to FlashBoardPanel later does not
                ' reach the cells. Changing the board's text style means changing this value on
                ' the cells.
                .Font = PublicVariablesModule.defaultButtonFont1
                ' MiddleCenter centres both one-digit and two-digit numbers inside the square.
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            ' MessageString is one string used for every cell's tip. Editing it changes the help
            ' shown over all 90 cells and over the panel at once.
            CallerToolTip.SetToolTip(FlashBoard1, MessageString)
            ' Every step uses FlashBoard1.Width rather than the width of the cell just placed. All
            ' 90 cells must therefore keep the same width as FlashBoard1. Resizing one cell alone
            ' would leave gaps or overlaps instead of moving its neighbours. In the first row,
            ' cell n sits at X = 1 + (n - 1) × 30, so cell 15 sits at X = 421.
            X = X + FlashBoard1.Width
            With FlashBoard2
                .Name = "FlashBoard2"
                .Size = New System.Drawing.Size(30, 30)
                ' With X advanced once, cell 2 sits at (31, 1), exactly one cell width to the
                ' right of cell 1.
                .Location = New System.Drawing.Point(X, Y)
                .Text = "2"
                .Tag = 2
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard2, MessageString)
            ' X moves from 31 to 61 here, which is the left edge for cell 3.
            X = X + FlashBoard1.Width
            With FlashBoard3
                .Name = "FlashBoard3"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "3"
                .Tag = 3
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard3, MessageString)
            ' 61 + 30 = 91, the left edge for cell 4.
            X = X + FlashBoard1.Width
            With FlashBoard4
                .Name = "FlashBoard4"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "4"
                .Tag = 4
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard4, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard5
                .Name = "FlashBoard5"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "5"
                .Tag = 5
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard5, MessageString)
            ' X becomes 151 for cell 6, which is 1 + 5 × 30.
            X = X + FlashBoard1.Width
            With FlashBoard6
                .Name = "FlashBoard6"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "6"
                .Tag = 6
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard6, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard7
                .Name = "FlashBoard7"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "7"
                .Tag = 7
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard7, MessageString)
            ' X reaches 211 for cell 8, the middle cell of the first row.
            X = X + FlashBoard1.Width
            With FlashBoard8
                .Name = "FlashBoard8"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "8"
                .Tag = 8
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard8, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard9
                .Name = "FlashBoard9"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "9"
                ' Tag is stored as an Object holding an Integer. Under Option Strict On, reading
                ' it back into an Integer needs an explicit conversion, such as
                ' CInt(FlashBoard9.Tag).
                .Tag = 9
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard9, MessageString)
            ' X becomes 271 for cell 10, the first two-digit number on the board.
            X = X + FlashBoard1.Width
            With FlashBoard10
                .Name = "FlashBoard10"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "10"
                .Tag = 10
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard10, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard11
                .Name = "FlashBoard11"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                ' Text and Tag must name the same number on every cell. A cell showing 11 while
                ' its Tag held another value would display one number and carry a different one.
                .Text = "11"
                .Tag = 11
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard11, MessageString)
            ' X becomes 331 for cell 12.
            X = X + FlashBoard1.Width
            With FlashBoard12
                .Name = "FlashBoard12"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "12"
                .Tag = 12
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard12, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard13
                .Name = "FlashBoard13"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "13"
                .Tag = 13
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard13, MessageString)
            ' X becomes 391 for cell 14, the second-to-last cell of the first row.
            X = X + FlashBoard1.Width
            With FlashBoard14
                .Name = "FlashBoard14"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "14"
                .Tag = 14
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard14, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard15
                .Name = "FlashBoard15"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "15"
                .Tag = 15
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard15, MessageString)

            ' A new row starts every fifteen numbers and moves down one cell height. The six rows
            ' hold 1-15, 16-30, 31-45, 46-60, 61-75 and 76-90, at Y = 1, 31, 61, 91, 121 and 151.
            ' The last row therefore ends at 181, inside the 300 pixel panel height set below.
            X = FlashBoard1.Width
            ' With Y at 31 and X at 30, cell 16 sits at (30, 31). Each cell in this row is at X =
            ' 30 + (n - 16) × 30, so cell 30 lands at 450.
            Y = Y + FlashBoard1.Height
            With FlashBoard16
                .Name = "FlashBoard16"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "16"
                .Tag = 16
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard16, MessageString)
            ' X becomes 60 for cell 17.
            X = X + FlashBoard1.Width
            With FlashBoard17
                .Name = "FlashBoard17"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "17"
                .Tag = 17
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard17, MessageString)
            ' X becomes 90 for cell 18.
            X = X + FlashBoard1.Width
            With FlashBoard18
                .Name = "FlashBoard18"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "18"
                .Tag = 18
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard18, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard19
                .Name = "FlashBoard19"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "19"
                .Tag = 19
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard19, MessageString)
            ' X becomes 150 for cell 20, which is 30 + 4 × 30.
            X = X + FlashBoard1.Width
            With FlashBoard20
                .Name = "FlashBoard20"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "20"
                .Tag = 20
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard20, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard21
                .Name = "FlashBoard21"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "21"
                .Tag = 21
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard21, MessageString)
            ' X becomes 210 for cell 22, which is 30 + 6 × 30.
            X = X + FlashBoard1.Width
            With FlashBoard22
                .Name = "FlashBoard22"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "22"
                .Tag = 22
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard22, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard23
                .Name = "FlashBoard23"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "23"
                .Tag = 23
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard23, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard24
                .Name = "FlashBoard24"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "24"
                .Tag = 24
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard24, MessageString)
            ' X becomes 300 for cell 25, the middle of the second row.
            X = X + FlashBoard1.Width
            With FlashBoard25
                .Name = "FlashBoard25"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "25"
                .Tag = 25
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard25, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard26
                .Name = "FlashBoard26"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "26"
                .Tag = 26
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard26, MessageString)
            ' X becomes 360 for cell 27.
            X = X + FlashBoard1.Width
            With FlashBoard27
                .Name = "FlashBoard27"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "27"
                .Tag = 27
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard27, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard28
                .Name = "FlashBoard28"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "28"
                .Tag = 28
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard28, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard29
                .Name = "FlashBoard29"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "29"
                .Tag = 29
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard29, MessageString)
            ' X becomes 450 for cell 30, the last cell of the second row. Its right edge is at
            ' 480.
            X = X + FlashBoard1.Width
            With FlashBoard30
                .Name = "FlashBoard30"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "30"
                .Tag = 30
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard30, MessageString)

            ' This is the same reset as before cell 16. X returns to 30 and Y moves to 61, so cell
            ' 31 sits at (30, 61).
            X = FlashBoard1.Width
            Y = Y + FlashBoard1.Height
            With FlashBoard31
                .Name = "FlashBoard31"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "31"
                .Tag = 31
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard31, MessageString)
            ' X becomes 60 for cell 32.
            X = X + FlashBoard1.Width
            With FlashBoard32
                .Name = "FlashBoard32"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "32"
                .Tag = 32
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard32, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard33
                .Name = "FlashBoard33"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "33"
                .Tag = 33
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard33, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard34
                .Name = "FlashBoard34"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "34"
                .Tag = 34
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard34, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard35
                .Name = "FlashBoard35"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "35"
                .Tag = 35
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard35, MessageString)
            ' X becomes 180 for cell 36.
            X = X + FlashBoard1.Width
            With FlashBoard36
                .Name = "FlashBoard36"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "36"
                .Tag = 36
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard36, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard37
                .Name = "FlashBoard37"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "37"
                .Tag = 37
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard37, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard38
                .Name = "FlashBoard38"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "38"
                .Tag = 38
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard38, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard39
                .Name = "FlashBoard39"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "39"
                .Tag = 39
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard39, MessageString)
            ' X becomes 300 for cell 40.
            X = X + FlashBoard1.Width
            With FlashBoard40
                .Name = "FlashBoard40"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "40"
                .Tag = 40
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard40, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard41
                .Name = "FlashBoard41"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "41"
                .Tag = 41
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard41, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard42
                .Name = "FlashBoard42"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "42"
                .Tag = 42
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard42, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard43
                .Name = "FlashBoard43"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "43"
                .Tag = 43
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard43, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard44
                .Name = "FlashBoard44"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "44"
                .Tag = 44
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard44, MessageString)
            ' X becomes 450 for cell 45, which closes the third row.
            X = X + FlashBoard1.Width
            With FlashBoard45
                .Name = "FlashBoard45"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "45"
                .Tag = 45
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard45, MessageString)

            ' X returns to 30 and Y moves to 91. Cell 46 sits at (30, 91), and cell 60 will sit at
            ' (450, 91).
            X = FlashBoard1.Width
            Y = Y + FlashBoard1.Height
            With FlashBoard46
                .Name = "FlashBoard46"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "46"
                .Tag = 46
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard46, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard47
                .Name = "FlashBoard47"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "47"
                .Tag = 47
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard47, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard48
                .Name = "FlashBoard48"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "48"
                .Tag = 48
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard48, MessageString)
            ' X becomes 120 for cell 49.
            X = X + FlashBoard1.Width
            With FlashBoard49
                .Name = "FlashBoard49"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "49"
                .Tag = 49
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard49, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard50
                .Name = "FlashBoard50"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "50"
                .Tag = 50
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard50, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard51
                .Name = "FlashBoard51"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "51"
                .Tag = 51
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard51, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard52
                .Name = "FlashBoard52"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "52"
                .Tag = 52
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard52, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard53
                .Name = "FlashBoard53"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "53"
                .Tag = 53
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard53, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard54
                .Name = "FlashBoard54"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "54"
                .Tag = 54
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard54, MessageString)
            ' X becomes 300 for cell 55.
            X = X + FlashBoard1.Width
            With FlashBoard55
                .Name = "FlashBoard55"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "55"
                .Tag = 55
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard55, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard56
                .Name = "FlashBoard56"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "56"
                .Tag = 56
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard56, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard57
                .Name = "FlashBoard57"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "57"
                .Tag = 57
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard57, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard58
                .Name = "FlashBoard58"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "58"
                .Tag = 58
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard58, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard59
                .Name = "FlashBoard59"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "59"
                .Tag = 59
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard59, MessageString)
            ' X becomes 450 for cell 60, the last cell of the fourth row.
            X = X + FlashBoard1.Width
            With FlashBoard60
                .Name = "FlashBoard60"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "60"
                .Tag = 60
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard60, MessageString)

            ' X returns to 30 and Y moves to 121, so cell 61 sits at (30, 121).
            X = FlashBoard1.Width
            Y = Y + FlashBoard1.Height
            With FlashBoard61
                .Name = "FlashBoard61"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "61"
                .Tag = 61
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard61, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard62
                .Name = "FlashBoard62"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "62"
                .Tag = 62
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard62, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard63
                .Name = "FlashBoard63"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "63"
                .Tag = 63
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard63, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard64
                .Name = "FlashBoard64"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "64"
                .Tag = 64
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard64, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard65
                .Name = "FlashBoard65"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "65"
                .Tag = 65
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard65, MessageString)
            ' X becomes 180 for cell 66.
            X = X + FlashBoard1.Width
            With FlashBoard66
                .Name = "FlashBoard66"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "66"
                .Tag = 66
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard66, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard67
                .Name = "FlashBoard67"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "67"
                .Tag = 67
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard67, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard68
                .Name = "FlashBoard68"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "68"
                .Tag = 68
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard68, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard69
                .Name = "FlashBoard69"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "69"
                .Tag = 69
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard69, MessageString)
            ' X becomes 300 for cell 70.
            X = X + FlashBoard1.Width
            With FlashBoard70
                .Name = "FlashBoard70"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "70"
                .Tag = 70
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard70, MessageString)

            ' X only advances here and is not reset, so 71 to 75 continue the row that began at
            ' 61. The next reset and move down comes before 76.
            X = X + FlashBoard1.Width
            With FlashBoard71
                .Name = "FlashBoard71"
                .Size = New System.Drawing.Size(30, 30)
                ' Cell 71 sits at (330, 121), directly after cell 70 at 300 on the same row.
                .Location = New System.Drawing.Point(X, Y)
                .Text = "71"
                .Tag = 71
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard71, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard72
                .Name = "FlashBoard72"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "72"
                .Tag = 72
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard72, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard73
                .Name = "FlashBoard73"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "73"
                .Tag = 73
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard73, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard74
                .Name = "FlashBoard74"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "74"
                .Tag = 74
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard74, MessageString)
            ' X becomes 450 for cell 75, the last cell of the fifth row.
            X = X + FlashBoard1.Width
            With FlashBoard75
                .Name = "FlashBoard75"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "75"
                .Tag = 75
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard75, MessageString)

            ' X returns to 30 and Y moves to 151, so cell 76 sits at (30, 151).
            X = FlashBoard1.Width
            Y = Y + FlashBoard1.Height
            With FlashBoard76
                .Name = "FlashBoard76"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "76"
                .Tag = 76
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard76, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard77
                .Name = "FlashBoard77"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "77"
                .Tag = 77
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard77, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard78
                .Name = "FlashBoard78"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "78"
                .Tag = 78
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard78, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard79
                .Name = "FlashBoard79"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "79"
                .Tag = 79
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard79, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard80
                .Name = "FlashBoard80"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "80"
                .Tag = 80
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard80, MessageString)
            ' X becomes 180 for cell 81.
            X = X + FlashBoard1.Width
            With FlashBoard81
                .Name = "FlashBoard81"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "81"
                .Tag = 81
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard81, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard82
                .Name = "FlashBoard82"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "82"
                .Tag = 82
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard82, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard83
                .Name = "FlashBoard83"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "83"
                .Tag = 83
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard83, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard84
                .Name = "FlashBoard84"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "84"
                .Tag = 84
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard84, MessageString)
            ' X becomes 300 for cell 85.
            X = X + FlashBoard1.Width
            With FlashBoard85
                .Name = "FlashBoard85"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "85"
                .Tag = 85
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard85, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard86
                .Name = "FlashBoard86"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "86"
                .Tag = 86
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard86, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard87
                .Name = "FlashBoard87"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "87"
                .Tag = 87
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard87, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard88
                .Name = "FlashBoard88"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "88"
                .Tag = 88
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard88, MessageString)
            X = X + FlashBoard1.Width
            With FlashBoard89
                .Name = "FlashBoard89"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "89"
                .Tag = 89
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard89, MessageString)
            ' X becomes 450 for cell 90. Its bottom-right corner, at (480, 181), is the furthest
            ' point any cell reaches.
            X = X + FlashBoard1.Width
            With FlashBoard90
                .Name = "FlashBoard90"
                .Size = New System.Drawing.Size(30, 30)
                .Location = New System.Drawing.Point(X, Y)
                .Text = "90"
                .Tag = 90
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Font = PublicVariablesModule.defaultButtonFont1
                .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End With
            CallerToolTip.SetToolTip(FlashBoard90, MessageString)

            ' This back colour is replaced with Transparent in the primary branch and in both
            ' secondary branches. The panel therefore always ends up transparent.
            With FlashBoardPanel
                .BackColor = System.Drawing.SystemColors.Control
                ' FixedSingle draws a one-pixel outline round the whole board, separate from the
                ' outlines on the cells.
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                ' Cursor is an ambient property, so every cell that does not set its own cursor
                ' also shows the hand.
                .Cursor = System.Windows.Forms.Cursors.Hand
                ' Only a child control that sets no font of its own would take this one. Every
                ' cell sets its own font above.
                .Font = PublicVariablesModule.defaultFont1
                ' Y = 660 places the board below GameNumberLabel at 630.
                .Location = New System.Drawing.Point(FlashBoardBorderWidth, 660)
                ' 800 × 300 is larger than the area the cells cover, which ends at X = 480 and Y =
                ' 181. Empty panel space therefore lies to the right of the cells and below them.
                .Size = New System.Drawing.Size(800, 300)
                .Name = "FlashBoardPanel"
                ' The panel gets the same tip text as the cells, so the help appears over the
                ' panel's empty space as well as over a cell.
                CallerToolTip.SetToolTip(FlashBoardPanel, MessageString)
                ' AddRange keeps the order given, so the panel's Controls collection holds the
                ' cells in number order. The cell for number n is at index n - 1, from 0 for
                ' FlashBoard1 to 89 for FlashBoard90. Anything that walks the panel by index
                ' relies on this order.
                .Controls.AddRange(New System.Windows.Forms.Control() {Me.FlashBoard1, Me.FlashBoard2, Me.FlashBoard3, Me.FlashBoard4, Me.FlashBoard5, Me.FlashBoard6, Me.FlashBoard7, Me.FlashBoard8, Me.FlashBoard9, Me.FlashBoard10,
                Me.FlashBoard11, Me.FlashBoard12, Me.FlashBoard13, Me.FlashBoard14, Me.FlashBoard15, Me.FlashBoard16, Me.FlashBoard17, Me.FlashBoard18, Me.FlashBoard19, Me.FlashBoard20,
                Me.FlashBoard21, Me.FlashBoard22, Me.FlashBoard23, Me.FlashBoard24, Me.FlashBoard25, Me.FlashBoard26, Me.FlashBoard27, Me.FlashBoard28, Me.FlashBoard29, Me.FlashBoard30,
                Me.FlashBoard31, Me.FlashBoard32, Me.FlashBoard33, Me.FlashBoard34, Me.FlashBoard35, Me.FlashBoard36, Me.FlashBoard37, Me.FlashBoard38, Me.FlashBoard39, Me.FlashBoard40,
                Me.FlashBoard41, Me.FlashBoard42, Me.FlashBoard43, Me.FlashBoard44, Me.FlashBoard45, Me.FlashBoard46, Me.FlashBoard47, Me.FlashBoard48, Me.FlashBoard49, Me.FlashBoard50,
                Me.FlashBoard51, Me.FlashBoard52, Me.FlashBoard53, Me.FlashBoard54, Me.FlashBoard55, Me.FlashBoard56, Me.FlashBoard57, Me.FlashBoard58, Me.FlashBoard59, Me.FlashBoard60,
                Me.FlashBoard61, Me.FlashBoard62, Me.FlashBoard63, Me.FlashBoard64, Me.FlashBoard65, Me.FlashBoard66, Me.FlashBoard67, Me.FlashBoard68, Me.FlashBoard69, Me.FlashBoard70,
                Me.FlashBoard71, Me.FlashBoard72, Me.FlashBoard73, Me.FlashBoard74, Me.FlashBoard75, Me.FlashBoard76, Me.FlashBoard77, Me.FlashBoard78, Me.FlashBoard79, Me.FlashBoard80,
                Me.FlashBoard81, Me.FlashBoard82, Me.FlashBoard83, Me.FlashBoard84, Me.FlashBoard85, Me.FlashBoard86, Me.FlashBoard87, Me.FlashBoard88, Me.FlashBoard89, Me.FlashBoard90
                                          })
                ' The panel is hidden, but the 90 cells inside keep their own default Visible of
                ' True. Showing the panel therefore shows the whole board at once.
                .Visible = False
            End With

            ' Controls added to a collection later sit lower in the z-order. The buttons and
            ' panels already added for the primary window therefore stay in front of these labels
            ' where they overlap. WelcomeLabel, added last, sits behind everything else on the
            ' form.
            Me.Controls.Add(BingoLingoLabel)
            Me.Controls.Add(PreviousNumberTextLabel)
            Me.Controls.Add(PreviousNumberLabel)
            Me.Controls.Add(CurrentGameLabel)
            Me.Controls.Add(TotalNumbersTextLabel)
            Me.Controls.Add(TotalNumbersLabel)

            ' TicketLabel, the ticket colour pair and the game number pair are added in the same
            ' top-to-bottom order as their Y positions in the left column.
            Me.Controls.Add(TicketLabel)
            Me.Controls.Add(TicketColourTextLabel)
            Me.Controls.Add(TicketColourLabel)
            Me.Controls.Add(GameNumberTextLabel)
            Me.Controls.Add(GameNumberLabel)

            ' FlashBoardPanel joins after every information label, so those labels are drawn in
            ' front of the board wherever they overlap it.
            Me.Controls.Add(FlashBoardPanel)
            ' CurrentCalledNumberLabel comes after the board, so the board is drawn in front of it
            ' wherever the two cross.
            Me.Controls.Add(CurrentCalledNumberLabel)
            Me.Controls.Add(WelcomeLabel)

            ' YHeight starts as the full client height of this window. On the primary window it is
            ' lowered below to the top of the results strip when that strip applies. On a
            ' secondary window it always stays at the full height.
            YHeight = Me.ClientSize.Height

            ' If no first pattern has been set, the label keeps the Any Line Across default.
            If Not FirstPatternToPlay Is Nothing Then              'if a first pattern to play has been set then
                ' Tag takes the FirstPatternToPlay object itself and Text takes its string form,
                ' so for a string pattern both hold the same characters.
                CurrentGameLabel.Tag = FirstPatternToPlay         'use it to initialise the CurrentGameLabel
                CurrentGameLabel.Text = CurrentGameLabel.Tag.ToString
            End If

            ' This check must stay after the FirstPatternToPlay block. It compares the Tag that is
            ' finally in place, which may be the chosen first pattern rather than the Any Line
            ' Across default. If it moved above that block, a Full House first pattern would keep
            ' the GameModesModule string instead of the user's setting text.
            If CurrentGameLabel.Tag.ToString = GameModesModule.strFullHouse Then  'If the game is Full House then reset Tag and
                CurrentGameLabel.Tag = My.Settings.strFullHouse               'Text becasue the controls are not available when
                CurrentGameLabel.Text = CurrentGameLabel.Tag.ToString         'the game view is selected.
            End If

            If scr.Primary Then
                ' Only text colours are applied to the labels in this branch. Each label's back
                ' colour stays as its creation block set it, such as Transparent for the caption
                ' labels.
                BingoLingoLabel.ForeColor = My.Settings.PrimaryScreen_BingoLingoLabel_FontColour
                ' On the primary window only the text colours and the flashboard colour are
                ' applied here. No background colour or picture is set for it in this constructor.
                CurrentCalledNumberLabel.ForeColor = My.Settings.PrimaryScreen_FontColour
                ' WelcomeLabel and CurrentCalledNumberLabel share PrimaryScreen_FontColour, so one
                ' setting colours both.
                WelcomeLabel.ForeColor = My.Settings.PrimaryScreen_FontColour
                PreviousNumberTextLabel.ForeColor = My.Settings.PrimaryScreen_PreviousNumberText_FontColour
                PreviousNumberLabel.ForeColor = My.Settings.PrimaryScreen_PreviousNumber_FontColour
                TotalNumbersTextLabel.ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalledText_FontColour
                TotalNumbersLabel.ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalled_FontColour
                ' A transparent panel lets the form's background colour or picture show between
                ' the cells.
                FlashBoardPanel.BackColor = Color.Transparent
                TicketColourTextLabel.ForeColor = My.Settings.PrimaryScreen_TicketColourText_FontColour
                GameNumberTextLabel.ForeColor = My.Settings.PrimaryScreen_GameNumberText_FontColour
                ' The not-called colour read here is the RegularBingo setting, whichever game type
                ' is being played. The game type test that follows only chooses the flashboard
                ' layout.
                FlashingGridColour = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo        'ready for when we start calling numbers.

                ' The primary window picks its flashboard layout from the setting for the game
                ' type being played, regular or quick bingo.
                If My.Settings.PlayingRegularBingo Then
                    flashboard_Layout = My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout
                Else
                    flashboard_Layout = My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout
                End If

                ' This call is made only for the primary window. It runs after every control for
                ' that window exists, but before SetupBingoScreen_DefaultLayout and before any
                ' information label is made visible. The constructor never makes it for a
                ' secondary window.
                ResetVariablesForNewGame()

                ' A newly created timer is already disabled, so this line keeps automatic calling
                ' stopped rather than changing its state.
                Me.AutoCallTimer.Enabled = False
                ' The nag timer runs only for an unverified registration. A verified one leaves it
                ' off.
                If RegistrationVerified Then
                    Me.DisplayNagScreen_Timer.Enabled = False
                Else
                    ' With an unverified registration, the nag timer starts counting during
                    ' construction. Its first tick can come about 15 seconds after this line, not
                    ' 15 seconds after the window appears.
                    Me.DisplayNagScreen_Timer.Enabled = True
                End If

                ' This one Font object is shared by all five results labels. It must stay alive
                ' for as long as those labels are shown.
                Dim DrawFont As New Font("Arial", 9)
                ' The sample string only sets the line height used for the strip. Its width is not
                ' used, so changing the wording does not change the column widths.
                Dim TheSize As SizeF = TextRenderer.MeasureText("Tickets needing 4+ numbers = 30000", DrawFont)
                With FawnResultsPanel
                    ' The DimGray back colour shows through all five results labels, because each
                    ' gets a transparent back colour below.
                    .BackColor = Color.DimGray
                    ' The strip is made tall enough for four lines of the sample text, plus 2
                    ' pixels. If the measured line height is 15, the strip is 15 × 4 + 2 = 62 high
                    ' and sits 62 pixels above the bottom of the client area. It always spans the
                    ' full client width.
                    .Size = New Size(ClientSize.Width, CInt(TheSize.Height * 4) + 2)
                    ' This line reads FawnResultsPanel.Height, set on the line above, so the two
                    ' lines must stay in this order. On a 1920 × 1080 borderless client with a
                    ' 62-pixel strip, the strip's Top is 1080 - 62 = 1018.
                    .Location = New Point(0, ClientSize.Height - FawnResultsPanel.Height)
                End With

                ' The value 5 is the number of results labels across the strip. Changing the label
                ' count means changing this divisor.
                Dim HalfOfFawnResultsPanel As Integer = 5
                ' The strip is split into five equal columns, one for each results label added
                ' below. Floor keeps the five widths from adding up to more than the panel. For a
                ' 1920 pixel wide client each label is 384 wide. For 1366 each is 273, and the
                ' five together cover 1365 pixels.
                Dim ResultsLabelsSize As New Size(CInt(Math.Floor(FawnResultsPanel.Width / HalfOfFawnResultsPanel)), FawnResultsPanel.Height - 0)
                ' Each label spans the strip's full height, since Height - 0 leaves it unchanged,
                ' so with a 62-pixel strip every label is 62 high. The shared transparent back
                ' colour and the single border style below give all five the same look.
                Dim Label_BackColour As Color = Color.Transparent
                Dim Label_FontColor_White As Color = Color.White
                Dim Label_FontColor_Yellow As Color = Color.Yellow
                Dim Label_FontColor_Gold As Color = Color.Khaki
                Dim Label_BorderStyle As BorderStyle = BorderStyle.FixedSingle

                ' LoadLabel gets no Text here, unlike the other four labels, so its column starts
                ' blank.
                LoadLabel = New Label
                With LoadLabel
                    .BackColor = Label_BackColour
                    .Size = ResultsLabelsSize
                    .Name = "LoadLabel"
                    ' At (0, 0) the first label starts at the strip's left edge. The others are
                    ' placed to its right in turn.
                    .Location = New Point(0, 0)
                    .BorderStyle = Label_BorderStyle
                    .ForeColor = Label_FontColor_Gold
                    .Font = DrawFont
                End With

                AnalyzeLabel = New Label
                With AnalyzeLabel
                    .BackColor = Label_BackColour
                    .Size = ResultsLabelsSize
                    .Name = "AnalyzeLabel"
                    ' Each results label is placed at the right edge of the one before it. The
                    ' labels must therefore be created in this order: Load, Analyze, Winning, One
                    ' number, Two numbers. Reordering the blocks would read the Right of a label
                    ' that has no position yet.
                    .Location = New Point(LoadLabel.Right, 0)
                    .BorderStyle = Label_BorderStyle
                    .ForeColor = Label_FontColor_Yellow
                    .Font = DrawFont
                    ' Analyze starts with placeholder text, so its column is labelled before any
                    ' analysis has run.
                    .Text = "Nothing to analyze yet"
                End With

                WinningTicketsLabel = New Label
                With WinningTicketsLabel
                    .BackColor = Label_BackColour
                    .Size = ResultsLabelsSize
                    .Name = "WinningTicketsLabel"
                    ' With 384-pixel columns on a 1920-pixel client, Winning tickets starts at
                    ' 768, after Load at 0 and Analyze at 384.
                    .Location = New Point(AnalyzeLabel.Right, 0)
                    .BorderStyle = Label_BorderStyle
                    .ForeColor = Label_FontColor_White
                    .Text = "Winning tickets appear here"
                    .Font = DrawFont
                End With

                OneNumberLabel = New Label
                With OneNumberLabel
                    .BackColor = Label_BackColour
                    .Size = ResultsLabelsSize
                    .Name = "OneNumberLabel"
                    ' In the same example, One number starts at 1152.
                    .Location = New Point(WinningTicketsLabel.Right, 0)
                    .BorderStyle = Label_BorderStyle
                    .ForeColor = Label_FontColor_Yellow
                    .Text = "Tickets needing 1 number appear here"
                    .Font = DrawFont
                End With

                TwoNumbersLabel = New Label
                With TwoNumbersLabel
                    .BackColor = Label_BackColour
                    .Size = ResultsLabelsSize
                    .Name = "TwoNumbersLabel"
                    ' In the same example, Two numbers starts at 1536 and ends at 1920, the
                    ' strip's right edge.
                    .Location = New Point(OneNumberLabel.Right, 0)
                    .BorderStyle = Label_BorderStyle
                    .ForeColor = Label_FontColor_Gold
                    .Text = "Tickets needing more than 1 number appear here"
                    .Font = DrawFont
                End With

                ' The labels are positioned before they join the strip. Adding them from left to
                ' right also gives them indexes 0 to 4 in the strip's Controls collection, in the
                ' same order.
                FawnResultsPanel.Controls.Add(LoadLabel)
                FawnResultsPanel.Controls.Add(AnalyzeLabel)
                FawnResultsPanel.Controls.Add(WinningTicketsLabel)
                FawnResultsPanel.Controls.Add(OneNumberLabel)
                FawnResultsPanel.Controls.Add(TwoNumbersLabel)

                ' The two branches differ only in which ticket type setting is tested, regular or
                ' quick bingo. Both still require FAWN_Enabled and at least one of the two lowest
                ' serial numbers in play to be above zero.
                If My.Settings.PlayingRegularBingo Then
                    ' And and Or evaluate every operand, unlike AndAlso and OrElse, so every
                    ' setting here is read on each run. With FAWN_Enabled True,
                    ' LowestSerialNumberInPlay 0, LowestSerialNumber2InPlay 120 and a ticket type
                    ' other than 4, the test passes. With a ticket type of 4, it fails and YHeight
                    ' keeps the full client height.
                    If My.Settings.FAWN_Enabled And ((PublicVariablesModule.LowestSerialNumberInPlay > 0) Or
                             (LowestSerialNumber2InPlay > 0)) And (My.Settings.TicketType_RegularBingo <> 4) Then
                        ' When results are enabled, a serial number range is in play and the
                        ' ticket type is not 4, YHeight stops where the results strip begins. This
                        ' happens whether or not the strip is visible yet.
                        YHeight = FawnResultsPanel.Top
                    End If
                Else
                    ' The quick bingo branch runs the same test, reading TicketType_QuickBingo
                    ' instead.
                    If My.Settings.FAWN_Enabled And ((PublicVariablesModule.LowestSerialNumberInPlay > 0) Or
                             (LowestSerialNumber2InPlay > 0)) And (My.Settings.TicketType_QuickBingo <> 4) Then
                        ' In the 1920 × 1080 example, the strip's Top is 1018, so YHeight becomes
                        ' 1018 instead of 1080.
                        YHeight = FawnResultsPanel.Top
                    End If
                End If

            Else            '******* It's a Secondary Screen *******"
                ' On a secondary window the previous number label stays transparent, so it shows
                ' the background behind it.
                PreviousNumberLabel.BackColor = Color.Transparent

                ' When SetSameColours is False, the secondary window uses its own colour and
                ' picture settings. When it is True, the secondary window copies the primary
                ' settings in the Else branch.
                If My.Settings.SetSameColours = False Then
                    ' With SetSameColours False, the secondary window reads only SecondaryScreen
                    ' settings for its label colours, flashboard colour, background colour and
                    ' picture.
                    BingoLingoLabel.ForeColor = My.Settings.SecondaryScreen_BingoLingoLabel_FontColour
                    ' The current number and the welcome text share SecondaryScreen_FontColour, so
                    ' one setting colours both.
                    CurrentCalledNumberLabel.ForeColor = My.Settings.SecondaryScreen_FontColour
                    WelcomeLabel.ForeColor = My.Settings.SecondaryScreen_FontColour

                    PreviousNumberTextLabel.ForeColor = My.Settings.SecondaryScreen_PreviousNumberText_FontColour
                    PreviousNumberLabel.ForeColor = My.Settings.SecondaryScreen_PreviousNumber_FontColour
                    TotalNumbersTextLabel.ForeColor = My.Settings.SecondaryScreen_TotalNumbersCalledText_FontColour
                    TotalNumbersLabel.ForeColor = My.Settings.SecondaryScreen_TotalNumbersCalled_FontColour
                    TicketColourTextLabel.ForeColor = My.Settings.SecondaryScreen_TicketColourText_FontColour
                    GameNumberTextLabel.ForeColor = My.Settings.SecondaryScreen_GameNumberText_FontColour
                    ' The flashboard panel is made transparent here, as in the other two colour
                    ' paths.
                    FlashBoardPanel.BackColor = Color.Transparent
                    ' As on the primary window, the not-called colour comes from the RegularBingo
                    ' setting whichever game type is being played.
                    FlashingGridColour = My.Settings.SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo         'ready for when we start calling numbers.

                    ' The background colour shows wherever no picture covers the client area, and
                    ' everywhere when no picture is used.
                    Me.BackColor = My.Settings.SecondaryScreen_Background_Colour
                    ' The picture is cleared first, so a window with the picture option off shows
                    ' only the background colour.
                    Me.BackgroundImage = Nothing
                    ' Style 1 is Tile, 2 is Center and 3 is Stretch. Any other value, including 0,
                    ' falls through to Zoom.
                    If My.Settings.SecondaryScreen_BackgroundImage_Style = 1 Then
                        ' Tile repeats the picture across the client area at its natural size.
                        Me.BackgroundImageLayout = ImageLayout.Tile
                    ElseIf My.Settings.SecondaryScreen_BackgroundImage_Style = 2 Then
                        ' Center shows one copy of the picture at its natural size in the middle
                        ' of the client area, with the background colour around it.
                        Me.BackgroundImageLayout = ImageLayout.Center
                    ElseIf My.Settings.SecondaryScreen_BackgroundImage_Style = 3 Then
                        ' Stretch fills the whole client area, changing the picture's proportions
                        ' if they differ from the window's.
                        Me.BackgroundImageLayout = ImageLayout.Stretch
                    Else
                        ' Zoom scales the picture to fit the client area while keeping its
                        ' proportions, so bands of the background colour may show along two edges.
                        Me.BackgroundImageLayout = ImageLayout.Zoom
                    End If
                    ' With UseBackgroundPictureCaller2 False, no picture is loaded and
                    ' BackgroundImage stays Nothing from the clearing line above.
                    If My.Settings.UseBackgroundPictureCaller2 Then
                        ' The path is read only when the picture switch is on. A non-empty path
                        ' goes to GetBackgroundPicture, and an empty one uses the built-in
                        ' resource.
                        If My.Settings.SecondaryScreen_PathToBackground <> "" Then
                            ' A path that no longer names a readable image gives the built-in
                            ' Background picture. The file stays open for as long as the loaded
                            ' image is in use.
                            Me.BackgroundImage = GetBackgroundPicture(My.Settings.SecondaryScreen_PathToBackground)
                        Else
                            ' An empty path uses the built-in Background resource rather than a
                            ' file.
                            Me.BackgroundImage = My.Resources.Background
                        End If
                    End If
                Else
                    ' With SetSameColours True, the secondary window copies every PrimaryScreen
                    ' colour and picture setting, so both windows look alike.
                    BingoLingoLabel.ForeColor = My.Settings.PrimaryScreen_BingoLingoLabel_FontColour
                    CurrentCalledNumberLabel.ForeColor = My.Settings.PrimaryScreen_FontColour
                    WelcomeLabel.ForeColor = My.Settings.PrimaryScreen_FontColour

                    PreviousNumberTextLabel.ForeColor = My.Settings.PrimaryScreen_PreviousNumberText_FontColour
                    PreviousNumberLabel.ForeColor = My.Settings.PrimaryScreen_PreviousNumber_FontColour
                    TotalNumbersTextLabel.ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalledText_FontColour
                    TotalNumbersLabel.ForeColor = My.Settings.PrimaryScreen_TotalNumbersCalled_FontColour
                    TicketColourTextLabel.ForeColor = My.Settings.PrimaryScreen_TicketColourText_FontColour
                    GameNumberTextLabel.ForeColor = My.Settings.PrimaryScreen_GameNumberText_FontColour
                    ' As in the other two paths, the flashboard panel is made transparent.
                    FlashBoardPanel.BackColor = Color.Transparent
                    FlashingGridColour = My.Settings.PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo         'ready for when we start calling numbers.

                    ' The primary background colour is set before the picture test, so it still
                    ' shows around a picture that does not fill the window.
                    Me.BackColor = My.Settings.PrimaryScreen_Background_Colour
                    ' The style numbers mean the same as for the secondary settings above, but are
                    ' read from the primary setting.
                    If My.Settings.PrimaryScreen_BackgroundImage_Style = 1 Then
                        Me.BackgroundImageLayout = ImageLayout.Tile
                    ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 2 Then
                        Me.BackgroundImageLayout = ImageLayout.Center
                    ElseIf My.Settings.PrimaryScreen_BackgroundImage_Style = 3 Then
                        Me.BackgroundImageLayout = ImageLayout.Stretch
                    Else
                        Me.BackgroundImageLayout = ImageLayout.Zoom
                    End If
                    ' UseBackgroundPictureCaller1 is the primary window's picture switch. It is
                    ' used here for the secondary window because the primary look is being copied.
                    If My.Settings.UseBackgroundPictureCaller1 Then
                        ' The same path test as in the secondary branch, reading the primary path
                        ' instead.
                        If My.Settings.PrimaryScreen_PathToBackground <> "" Then
                            ' The same rule applies as for the secondary picture. The image keeps
                            ' its file open while in use.
                            Me.BackgroundImage = GetBackgroundPicture(My.Settings.PrimaryScreen_PathToBackground)
                        Else
                            ' With the picture switch on but an empty path, the copied look uses
                            ' the built-in Background resource.
                            Me.BackgroundImage = My.Resources.Background
                        End If
                    Else
                        ' With no picture, the window shows the primary background colour only and
                        ' any image is cleared.
                        Me.BackColor = My.Settings.PrimaryScreen_Background_Colour
                        Me.BackgroundImage = Nothing
                    End If

                End If

                ' SetSameOptions makes the secondary window use the primary flashboard layout for
                ' the current game type. Otherwise it uses its own stored layout.
                If My.Settings.SetSameOptions = True Then               'use the same flash board for both callers
                    If My.Settings.PlayingRegularBingo Then
                        ' The primary layout for the current game type is copied, so both windows
                        ' arrange the board the same way.
                        flashboard_Layout = My.Settings.PrimaryScreen_RegularBingo_FlashBoardLayout
                    Else
                        flashboard_Layout = My.Settings.PrimaryScreen_QuickBingo_FlashBoardLayout
                    End If
                Else                                                      'use a different layout for each caller
                    If My.Settings.PlayingRegularBingo Then
                        ' Each window keeps its own stored layout, one for regular bingo and one
                        ' for quick bingo.
                        flashboard_Layout = My.Settings.SecondaryScreen_RegularBingo_FlashBoardLayout
                    Else
                        flashboard_Layout = My.Settings.SecondaryScreen_QuickBingo_FlashBoardLayout
                    End If
                End If

            End If

            ' The layout runs once every control exists and once the colours and flashboard_Layout
            ' for this window are set. It runs before any of the labels below are made visible.
            SetupBingoScreen_DefaultLayout(Me)

            ' Only the information labels are shown here. The flashboard, the current number, the
            ' welcome text, the bingo lingo and the ticket label stay hidden after this
            ' constructor.
            TicketColourTextLabel.Visible = True
            ' The ticket colour and game number labels are made visible after
            ' SetupBingoScreen_DefaultLayout has run. They first appear at whatever positions that
            ' call leaves.
            TicketColourLabel.Visible = True
            GameNumberTextLabel.Visible = True
            GameNumberLabel.Visible = True

            ' The previous number caption is shown with the text from its strPreviousNumber
            ' binding.
            PreviousNumberTextLabel.Visible = True
            ' PreviousNumberLabel is shown with empty text, because its text is never set in this
            ' constructor.
            PreviousNumberLabel.Visible = True
            ' Refresh invalidates the label and repaints it at once.
            PreviousNumberLabel.Refresh()

            ' CurrentGameLabel shows whatever pattern text the checks above left in it, which is
            ' Any Line Across by default.
            CurrentGameLabel.Visible = True
            TotalNumbersTextLabel.Visible = True              'Show the text 'TOTAL' in the game screen
            TotalNumbersLabel.Visible = True
            ' This must use the same primary screen test as the SuspendLayout calls. On a
            ' secondary window these panels were never created.
            If scr.Primary Then
                SerialNoInputPanel.ResumeLayout(False)
                ' PerformLayout then runs one layout pass over the panel's label, text box and
                ' button.
                SerialNoInputPanel.PerformLayout()
                SpeedGroupBox.ResumeLayout(False)
                ' Likewise, one pass runs over the four controls inside the speed box.
                SpeedGroupBox.PerformLayout()
            End If
            FlashBoardPanel.ResumeLayout(False)
            ' The 90 cells have no Dock and keep the default Top, Left anchoring, so this pass
            ' leaves them at the Location values set above.
            FlashBoardPanel.PerformLayout()
            ' ResumeLayout(False) ends the suspension without an immediate layout pass.
            ' PerformLayout then runs a single pass with every control already in place.
            Me.ResumeLayout(False)
            Me.PerformLayout()

        Catch ex As Exception
            ' The message names this constructor, so a failure can be traced to window setup.
            MessageBox.Show(ex.Message, "CallerScreenClass New", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
