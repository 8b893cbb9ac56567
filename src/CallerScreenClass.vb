' Declares the state of a Windows Forms caller screen: WithEvents controls (numbered FlashBoard
' labels, text boxes, tool tips, check boxes, a font dialog, a save dialog and a picture box) and
' the private fields that every member of the class can share. Layout state is kept as plain
' fields. There are Integer positions for the flash board and ticket drawing, a Size per control,
' and for most controls a pair of locations: one for a layout without the flash board and one with
' it. Colours, fonts and font sizes are stored per element. Ticket drawing keeps its Bitmap,
' Graphics, measured SizeF values and fonts as class fields rather than locals. No methods appear
' here, so each field holds its type's default until another member assigns it.
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing.Text
Imports System.Collections.ObjectModel
Imports DalreLio.ArrayMethods
Imports System.Linq
Imports CallerSettingsModule
Imports System.Deployment.Application
Imports DalreLio.SubsModule
Imports System.Runtime.InteropServices
Partial Public Class CallerScreenClass
    Inherits Form

#Region "Timers"
#End Region

#Region "Buttons"
#End Region

#Region "Panels"
#End Region

#Region "GroupBoxes"
#End Region

#Region "RichTextBoxes"
#End Region

#Region "Labels"

    ''' <summary>
    ''' Seventy-seven labels, FlashBoard14 through FlashBoard90, each declared WithEvents so that a
    ''' Handles clause in the class can name it. Assigning a different Label to one of these fields
    ''' moves those handlers to the new object. Being Friend, any code in the same assembly can read
    ''' or replace them, and each is Nothing until assigned.
    ''' </summary>
    Friend WithEvents FlashBoard14 As Label
    Friend WithEvents FlashBoard15 As Label
    Friend WithEvents FlashBoard16 As Label
    Friend WithEvents FlashBoard17 As Label
    Friend WithEvents FlashBoard18 As Label
    Friend WithEvents FlashBoard19 As Label
    Friend WithEvents FlashBoard20 As Label
    Friend WithEvents FlashBoard21 As Label
    Friend WithEvents FlashBoard22 As Label
    Friend WithEvents FlashBoard23 As Label
    Friend WithEvents FlashBoard24 As Label
    Friend WithEvents FlashBoard25 As Label
    Friend WithEvents FlashBoard26 As Label
    Friend WithEvents FlashBoard27 As Label
    Friend WithEvents FlashBoard28 As Label
    Friend WithEvents FlashBoard29 As Label
    Friend WithEvents FlashBoard30 As Label
    Friend WithEvents FlashBoard31 As Label
    Friend WithEvents FlashBoard32 As Label
    Friend WithEvents FlashBoard33 As Label
    Friend WithEvents FlashBoard34 As Label
    Friend WithEvents FlashBoard35 As Label
    Friend WithEvents FlashBoard36 As Label
    Friend WithEvents FlashBoard37 As Label
    Friend WithEvents FlashBoard38 As Label
    Friend WithEvents FlashBoard39 As Label
    Friend WithEvents FlashBoard40 As Label
    Friend WithEvents FlashBoard41 As Label
    Friend WithEvents FlashBoard42 As Label
    Friend WithEvents FlashBoard43 As Label
    Friend WithEvents FlashBoard44 As Label
    Friend WithEvents FlashBoard45 As Label
    Friend WithEvents FlashBoard46 As Label
    Friend WithEvents FlashBoard47 As Label
    Friend WithEvents FlashBoard48 As Label
    Friend WithEvents FlashBoard49 As Label
    Friend WithEvents FlashBoard50 As Label
    Friend WithEvents FlashBoard51 As Label
    Friend WithEvents FlashBoard52 As Label
    Friend WithEvents FlashBoard53 As Label
    Friend WithEvents FlashBoard54 As Label
    Friend WithEvents FlashBoard55 As Label
    Friend WithEvents FlashBoard56 As Label
    Friend WithEvents FlashBoard57 As Label
    Friend WithEvents FlashBoard58 As Label
    Friend WithEvents FlashBoard59 As Label
    Friend WithEvents FlashBoard60 As Label
    Friend WithEvents FlashBoard61 As Label
    Friend WithEvents FlashBoard62 As Label
    Friend WithEvents FlashBoard63 As Label
    Friend WithEvents FlashBoard64 As Label
    Friend WithEvents FlashBoard65 As Label
    Friend WithEvents FlashBoard66 As Label
    Friend WithEvents FlashBoard67 As Label
    Friend WithEvents FlashBoard68 As Label
    Friend WithEvents FlashBoard69 As Label
    Friend WithEvents FlashBoard70 As Label
    Friend WithEvents FlashBoard71 As Label
    Friend WithEvents FlashBoard72 As Label
    Friend WithEvents FlashBoard73 As Label
    Friend WithEvents FlashBoard74 As Label
    Friend WithEvents FlashBoard75 As Label
    Friend WithEvents FlashBoard76 As Label
    Friend WithEvents FlashBoard77 As Label
    Friend WithEvents FlashBoard78 As Label
    Friend WithEvents FlashBoard79 As Label
    Friend WithEvents FlashBoard80 As Label
    Friend WithEvents FlashBoard81 As Label
    Friend WithEvents FlashBoard82 As Label
    Friend WithEvents FlashBoard83 As Label
    Friend WithEvents FlashBoard84 As Label
    Friend WithEvents FlashBoard85 As Label
    Friend WithEvents FlashBoard86 As Label
    Friend WithEvents FlashBoard87 As Label
    Friend WithEvents FlashBoard88 As Label
    Friend WithEvents FlashBoard89 As Label
    Friend WithEvents FlashBoard90 As Label
    ''' <summary>
    ''' These two labels sit outside the numbered series. Each has its own size, font and pair of
    ''' locations declared further down, and BingoLingoLabel also has its own fore colour field.
    ''' </summary>
    Friend WithEvents WelcomeLabel As Label
    Friend WithEvents BingoLingoLabel As Label
#End Region

#Region "TextBoxes"
    ''' <summary>
    ''' SerialNoInputTextbox has matching size, font and location fields below;
    ''' LayoutEditorInformationTextBox has none of these declared here.
    ''' </summary>
    Friend WithEvents SerialNoInputTextbox As TextBox
    Friend WithEvents LayoutEditorInformationTextBox As TextBox
#End Region

#Region "ToolTips"
    ''' <summary>
    ''' Two independent ToolTip components, so text set for a control on CallerToolTip does not
    ''' change what HelpToolTip shows for it.
    ''' </summary>
    Friend WithEvents CallerToolTip As ToolTip
    Friend WithEvents HelpToolTip As ToolTip
#End Region

#Region "CheckBoxes"
    ''' <summary>
    ''' CallerHelpCheckBox has its own size, font and location pair below, while
    ''' LayoutEditorGlobalFontCheckbox does not.
    ''' </summary>
    Friend WithEvents CallerHelpCheckBox As CheckBox
    Friend WithEvents LayoutEditorGlobalFontCheckbox As CheckBox
#End Region

#Region "Dialogs"
    ''' <summary>
    ''' A FontDialog only yields a new choice through its Font property when ShowDialog returns OK.
    ''' After a cancel, Font still holds whatever it had before.
    ''' </summary>
    Friend WithEvents CallerFontDialog As FontDialog
#End Region


#Region "SaveFileDialogs"
    ''' <summary>
    ''' A SaveFileDialog only picks a path through FileName and writes nothing itself, so opening
    ''' and writing the file is left to the code that shows it.
    ''' </summary>
    Friend WithEvents LayoutEditorSaveFileDialog As SaveFileDialog
#End Region

    ''' <summary>
    ''' Declared WithEvents like the controls above, but outside any region.
    ''' </summary>
    Friend WithEvents QRCodePictureBox As PictureBox

    ''' <summary>
    ''' Integer flash board positions. Integers are value types, so the _Copy fields are independent
    ''' storage: changing FlashBoard_XVar does not change FlashBoard_XVar_Copy, and the reverse
    ''' holds too.
    ''' </summary>
    Private FlashBoard_XVar As Integer
    Private FlashBoard_YVar As Integer
    Private FlashBoard_XVar_Copy As Integer
    Private FlashBoard_YVar_Copy As Integer
    ''' <summary>
    ''' Being a class-level field, Counter_2 keeps its value between calls of any method that uses
    ''' it; leaving a method does not reset it.
    ''' </summary>
    Private Counter_2 As Integer
    Private TicketCellWidth As Integer

    ''' <summary>
    ''' Height of a cell on the Ticket (Variable is defined in this form as VERY few forms have a Ticket Panel at all, much less a Ticket Panel with variable cell height)
    ''' </summary>
    Private TicketCellHeight As Integer
    ''' <summary>
    ''' Integer copies of the cell dimensions, independent of TicketCellWidth and TicketCellHeight
    ''' once assigned.
    ''' </summary>
    Private TicketCellWidth_Copy As Integer
    Private TicketCellHeight_Copy As Integer
    ''' <summary>
    ''' Serial number position on the ticket, kept alongside TicketLabelSerialNumber_Font and
    ''' TicketLabelSerialNumber_FontSize.
    ''' </summary>
    Private TicketLabelSerialNumberXpos As Integer
    Private TicketLabelSerialNumberYpos As Integer
    ''' <summary>
    ''' Only one Y value is declared for the good and false positions, paired with the two separate
    ''' X values that follow.
    ''' </summary>
    Private GoodFalseYpos As Integer
    Private GoodXpos As Integer
    Private FalseXpos As Integer
    ''' <summary>
    ''' Snowball text position, declared alongside SnowballText_Font, SnowballText_FontSize and
    ''' SnowballString_SizeF.
    ''' </summary>
    Private SnowballTextXpos As Integer
    Private SnowballTextYpos As Integer
    ''' <summary>
    ''' Integer geometry values. A Single assigned here has to be converted, and VB's Integer
    ''' conversion rounds halves to even: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private YHeight As Integer
    Private LineThickness As Integer
    Private TopLeft As Integer
    Private TopRight As Integer
    Private BottomLeft As Integer
    Private BottomRight As Integer
    Private MidLeft As Integer
    Private MidRight As Integer
    ''' <summary>
    ''' Compile-time constants are fixed into every use. Changing the border width from 10 or the
    ''' packing from 2 therefore needs a rebuild and cannot come from settings at run time.
    ''' </summary>
    Private Const FlashBoardBorderWidth As Integer = 10
    Private Const Packing As Integer = 2

    ''' <summary>
    ''' These labels lack WithEvents, so no Handles clause can attach to them and any event handling
    ''' needs AddHandler. Each is Nothing until a Label is created for it.
    ''' </summary>
    Private LoadLabel As Label
    Private AnalyzeLabel As Label
    Private WinningTicketsLabel As Label
    Private OneNumberLabel As Label
    Private TwoNumbersLabel As Label

    '********** DO NOT SERIALIZE THIS SECTION ********

    ''' <summary>
    ''' Start time of this session
    ''' </summary>
    Private SessionStartTime As DateTime

    ''' <summary>
    ''' Start time of this game
    ''' </summary>
    Private GameStartTime As DateTime


    ''' <summary>
    ''' Fawn Analysis time
    ''' </summary>
    Private totalFawnAnalysisTime As Long

    ''' <summary>
    ''' Average FAWN Analysis time
    ''' </summary>
    Private averageFawnAnalysisTime As Long

    '********** END DO NOT SERIALIZE THIS SECTION ********


    Private FiveOrMoreNeeded As Integer
    ''' <summary>
    ''' Integer tallies from FourNeeded down to ZeroNeeded, following FiveOrMoreNeeded above, all
    ''' starting at 0.
    ''' </summary>
    Private FourNeeded As Integer
    Private ThreeNeeded As Integer
    Private TwoNeeded As Integer
    Private OneNeeded As Integer
    Private ZeroNeeded As Integer

#Region "Colours"
    ''' <summary>
    ''' Color is a structure, so each colour field equals Color.Empty rather than Nothing until
    ''' assigned. System.Drawing.Color and Color name the same type here.
    ''' </summary>
    Private FlashingGridColour As System.Drawing.Color
    Private Flash As System.Drawing.Color   'to store selected flash colour for selected number
    Private Screen_BackColor As Color
    Private CurrentCalledNumber_ForeColor As Color
    ''' <summary>
    ''' The current number has both a fore colour and a flashing colour, separate from
    ''' FlashingGridColour and Flash above.
    ''' </summary>
    Private CurrentCalledNumber_FlashingColor As Color
    Private GameNumber_Text_Forecolor As Color
    Private TicketColor_Text_ForeColor As Color
    Private PreviousNumber_ForeColor As Color
    Private PreviousNumber_Text_ForeColor As Color
    Private TotalNumbersCalled_ForeColor As Color
    Private TotalNumbersCalled_Text_ForeColor As Color
    ''' <summary>
    ''' Flash board background plus separate colours for the called and not-called states.
    ''' </summary>
    Private FlashBoard_BackColor As Color
    Private FlashBoard_NotCalled_Color As Color
    Private FlashBoard_Called_Color As Color
    Private BingoLingo_ForeColour As Color

#End Region

    ''' <summary>
    ''' WinningPattern is a Byte and can only hold 0 to 255. Under VB's default overflow checking,
    ''' assigning 256 raises an OverflowException.
    ''' </summary>
    Private LogFileNameString As String
    Private Cell_String As String
    Private WinningPattern As Byte

    'THIS WILL CONTAIN ONLY THE 15 NUMBERS ON THIS TICKET AND WHETHER THEY HAVE ALREADY BEEN CALLED (ONLY IF WE NEED TO KEEP A RUNNING TOTAL - SO NOT PYRAMID)
    ' Put names of Arrays from here to maybe avoid confusion

    ' TicketArrayVar(100, 10) As Byte      This is the main tickets array - the index number will be taken from the TicketNumberLabel.Text 
    ' PyramidArray
    ' PlayerTicketArray(1000) As Integer = {} - cloned in BingoTicketPrintingSubs
    ' GroupedOccurrencesCountArray() - contains the serial numbers of all the tickets that have the current analysis count (AnalysisCountArray() contains the count of times that each ticket appears)
    ' AnalysisCountArray           stores the count from one number fitting to 15 numbers fitting (0 - 14 variables / indexes 0 to 14)
    ' VictoryCountArray            Counts every time a ticket wins (wraps round when all tickets have won)

    ''' Separate Arrays for each ticket size (um - that's why it's named that way) because index values would vary - avoids duplication.
    ''' <summary> Array for the 90 ball Ticket Collection (large pool of tickets that this TicketNumberLabel.Text relates to) </summary>
    Private AllTickets90Array() As Ticket90Structure

    ''' <summary> Array for the 80 ball Ticket Collection (large pool of tickets that this TicketNumberLabel.Text relates to) </summary>
    Private AllTickets80Array() As Ticket80Structure

    ''' <summary>
    ''' Two arrays with no size given, so both are Nothing until allocated. Arrays are reference
    ''' types, so assigning one field to the other makes both name the same array rather than a
    ''' copy.
    ''' </summary>
    Private AllEditedControlValues() As EditedControlValues
    Private PriorEditingControlValues() As EditedControlValues

#Region "Printing variables - Make as many GLOBAL as possible for efficiency"

    ''' <summary>
    ''' Used to store completed Ticket BitMap
    ''' </summary>
    Private TicketBitmap As Bitmap

    ''' <summary>
    ''' Used to store Ticket Graphics
    ''' </summary>
    Private TicketGraphics As Graphics

    ''' <summary>
    ''' Snowball string
    ''' </summary>
    Private SnowballString_SizeF As SizeF

    ''' <summary>
    ''' Winner String
    ''' </summary>
    Private Winnerstring_SizeF As SizeF

    ''' <summary>
    ''' Looser String
    ''' </summary>
    Private LoserString_SizeF As SizeF

    ''' <summary>
    ''' TicketLabelSerialNumber_Font
    ''' </summary>
    Private TicketLabelSerialNumber_Font As Font

    ''' <summary>
    ''' TicketLabelGoodFalse_Font
    ''' </summary>
    Private TicketLabelGoodFalse_Font As Font

    ''' <summary>
    ''' SnowballText_Font
    ''' </summary>
    Private SnowballText_Font As Font

    ''' <summary>
    ''' GridLabel_Font
    ''' </summary>
    Private Cell_Font As Font

    ''' <summary>
    ''' WinningCell_Font
    ''' </summary>
    Private WinningCell_Font As Font

#End Region

    ''' <summary>
    ''' The only Public field here, so code outside the form can read or set it directly; it is
    ''' False until assigned.
    ''' </summary>
    Public isPrimaryScreen As Boolean

    ''' <summary>
    ''' Display flags, all False until assigned.
    ''' </summary>
    Private ShowFlashBoard As Boolean
    Private ShowBingoLingo As Boolean
    Private ShowPreviousNumber As Boolean
    Private ShowTotalNumbersCalled As Boolean
    Private ShowTicketColor As Boolean
    Private ShowGameNumber As Boolean
    Private UseBackgroundPicture As Boolean

#Region "Progressive Jackpot fields"
    ''' <summary>
    ''' Boolean flag, False until assigned.
    ''' </summary>
    Private ProgressiveJackpotGameBeingPlayed As Boolean
#End Region

    ''' <summary>
    ''' A Byte, so only values 0 to 255 fit.
    ''' </summary>
    Private flashboard_Layout As Byte

    ''' <summary>
    ''' Point structure, (0,0) until assigned.
    ''' </summary>
    Private Edit_FlashBoardCellOffset As Point

#Region "Form editor variables"
    Private ResizeCtrl As Boolean   'so we only resize some controls (used in CallerMouseMove event) and NOT the maximise and close buttons.
    ''' <summary>
    ''' Boolean state flag for the form editor, False until set.
    ''' </summary>
    Private Dragging As Boolean
    Private WasTransparent As Boolean 'Holds state before "changing to edit mode"
    ''' <summary>
    ''' A Pen holds a GDI+ handle and is IDisposable. Replacing currentPen without disposing the old
    ''' Pen leaves that handle for the finalizer to release.
    ''' </summary>
    Private currentPen As Pen

    ''' <summary>
    ''' Size structure, 0 by 0 until assigned.
    ''' </summary>
    Private LayoutEditorControlPanel_WindowSizeSmall As Size

    Private Editor_FlashBoard_CellSize As Size  'so LayoutEditorResetButton_Click works and sets the FlashBoard control cell sizes correctly.

    Private Editor_OldTicket_CellSize As Size 'so LayoutEditorResetButton_Click works and sets the Ticket cell sizes correctly.

#End Region

#Region "Fonts"
    ''' <summary>
    ''' Font sizes are Single, the type Font's constructor takes for em size, so they can hold
    ''' fractional sizes such as 10.5.
    ''' </summary>
    Private WelcomeMessage_FontSize As Single

    Private LargeCurrentNumber_FontSize As Single

    Private SmallCurrentNumber_FontSize As Single

    Private TicketLabelSerialNumber_FontSize As Single

    Private TicketLabelGoodFalse_FontSize As Single

    Private SnowballText_FontSize As Single

    Private BingoBoardCurrentNumber_FontSize As Single

    Private BingoBoardNonCurrentNumber_FontSize As Single

    ''' <summary>
    ''' TicketLabel_XVar and TicketLabel_YVar sit in this region but are named as positions. Being
    ''' Single, they keep fractional values, unlike the Integer positions above.
    ''' </summary>
    Private TicketLabel_XVar As Single

    Private TicketLabel_YVar As Single

    Private Cell_FontSize As Single

    ''' <summary>
    ''' Size structures, 0 by 0 until assigned.
    ''' </summary>
    Private SpaceAvailableForSmallCurrentNumber As Size

    Private SpaceAvailableForLargeCurrentNumber As Size

#End Region

#Region "Control sizes"
    ''' <summary>
    ''' One Size per control. Size is a structure, so assigning a field to a control's Size copies
    ''' it, and later changes to the field do not resize the control.
    ''' </summary>
    Private AutomaticCallingButton_Size As Size
    Private CallerHelpCheckBox_Size As Size
    Private CheckSNButton_Size As Size
    Private ClaimBingoButton_Size As Size
    Private CountdownTimerLabel_Size As Size
    ''' <summary>
    ''' CurrentCalledNumberLabel gets three sizes (welcome, small and large) where other controls
    ''' get one, matching the three fonts and three locations declared for it below.
    ''' </summary>
    Private CurrentCalledNumberLabel_SizeWelcome As Size
    Private CurrentCalledNumberLabel_SizeSmall As Size
    Private CurrentCalledNumberLabel_SizeLarge As Size
    Private CurrentGameLabel_Size As Size
    Private ExitButton_Size As Size
    Private FalseCallButton_Size As Size
    Private FlashBoardPanel_Size As Size
    Private GameNumberLabel_Size As Size
    Private GameNumberTextLabel_Size As Size
    Private GoodCallButton_Size As Size
    Private HistoryRibbonRichTextBox_Size As Size
    Private NextGameButton_Size As Size
    Private PreviousNumberLabel_Size As Size
    Private PreviousNumberTextLabel_Size As Size
    Private RedoButton_Size As Size
    Private SerialNoInputPanel_Size As Size
    Private SerialNoInputPanelSerialNumberLabel_Size As Size
    Private SerialNoInputTextbox_Size As Size
    Private SpeedGroupbox_Size As Size
    Private SpeedMinusButton_Size As Size
    Private SpeedPlusButton_Size As Size
    Private SpeedTextLabel_Size As Size
    Private TicketColourLabel_Size As Size
    Private TicketColourTextLabel_Size As Size
    Private TicketLabel_Size As Size
    Private TotalNumbersLabel_Size As Size
    Private TotalNumbersTextLabel_Size As Size
    Private UndoButton_Size As Size
    Private BingoLingoLabel_Size As Size
    Private WelcomeLabel_Size As Size
#End Region

#Region "Control Locations"
    ''' <summary>
    ''' Most controls get two locations, NoFlashboard and WithFlashboard. All are Point structures
    ''' at (0,0) until assigned.
    ''' </summary>
    Private AutomaticCallingButton_NoFlashboardLocation As Point
    Private AutomaticCallingButton_WithFlashboardLocation As Point

    Private CallerHelpCheckBox_NoFlashboardLocation As Point
    Private CallerHelpCheckBox_WithFlashboardLocation As Point

    Private CheckSNButton_NoFlashboardLocation As Point
    Private CheckSNButton_WithFlashboardLocation As Point

    Private ClaimBingoButton_NoFlashboardLocation As Point
    Private ClaimBingoButton_WithFlashboardLocation As Point

    Private CountdownTimerLabel_NoFlashboardLocation As Point
    Private CountdownTimerLabel_WithFlashboardLocation As Point

    ''' <summary>
    ''' CurrentCalledNumberLabel again has a third, Welcome, variant beside the with- and
    ''' without-flash-board locations.
    ''' </summary>
    Private CurrentCalledNumberLabel_WelcomeLocation As Point
    Private CurrentCalledNumberLabel_WithFlashboardLocation As Point
    Private CurrentCalledNumberLabel_NoFlashboardLocation As Point

    ''' <summary>
    ''' This pair, TicketColourLabel's and BingoLingoLabel's carry the TopCentre suffix instead of
    ''' the plain form used by other controls.
    ''' </summary>
    Private CurrentGameLabel_NoFlashboardLocationTopCentre As Point
    Private CurrentGameLabel_WithFlashboardLocationTopCentre As Point

    Private ExitButton_NoFlashboardLocation As Point
    Private ExitButton_WithFlashboardLocation As Point

    Private FalseCallButton_NoFlashboardLocation As Point
    Private FalseCallButton_WithFlashboardLocation As Point

    ''' <summary>
    ''' FlashBoardPanel has a single location, with no NoFlashboard variant.
    ''' </summary>
    Private FlashBoardPanel_Location As Point

    Private GameNumberLabel_NoFlashboardLocation As Point
    Private GameNumberLabel_WithFlashboardLocation As Point

    Private GameNumberTextLabel_NoFlashboardLocation As Point
    Private GameNumberTextLabel_WithFlashboardLocation As Point

    Private GoodCallButton_NoFlashboardLocation As Point
    Private GoodCallButton_WithFlashboardLocation As Point

    Private HistoryRibbonRichTextBox_NoFlashboardLocation As Point
    Private HistoryRibbonRichTextBox_WithFlashboardLocation As Point

    Private NextGameButton_NoFlashboardLocation As Point
    Private NextGameButton_WithFlashboardLocation As Point

    Private PreviousNumberLabel_NoFlashboardLocation As Point
    Private PreviousNumberLabel_WithFlashboardLocation As Point

    Private PreviousNumberTextLabel_NoFlashboardLocation As Point
    Private PreviousNumberTextLabel_WithFlashboardLocation As Point

    Private RedoButton_NoFlashboardLocation As Point
    Private RedoButton_WithFlashboardLocation As Point

    Private SerialNoInputPanel_NoFlashboardLocation As Point
    Private SerialNoInputPanel_WithFlashboardLocation As Point

    Private SerialNoInputPanelSerialNumberLabel_NoFlashboardLocation As Point
    Private SerialNoInputPanelSerialNumberLabel_WithFlashboardLocation As Point

    Private SerialNoInputTextbox_NoFlashboardLocation As Point
    Private SerialNoInputTextbox_WithFlashboardLocation As Point

    Private SpeedGroupbox_NoFlashboardLocation As Point
    Private SpeedGroupbox_WithFlashboardLocation As Point

    Private SpeedMinusButton_NoFlashboardLocation As Point
    Private SpeedMinusButton_WithFlashboardLocation As Point

    Private SpeedPlusButton_NoFlashboardLocation As Point
    Private SpeedPlusButton_WithFlashboardLocation As Point

    Private SpeedTextLabel_NoFlashboardLocation As Point
    Private SpeedTextLabel_WithFlashboardLocation As Point

    Private TicketColourLabel_NoFlashboardLocationTopCentre As Point
    Private TicketColourLabel_WithFlashboardLocationTopCentre As Point

    Private TicketColourTextLabel_NoFlashboardLocation As Point
    Private TicketColourTextLabel_WithFlashboardLocation As Point

    Private TicketLabel_NoFlashboardLocation As Point
    Private TicketLabel_WithFlashboardLocation As Point

    Private TotalNumbersLabel_NoFlashboardLocation As Point
    Private TotalNumbersLabel_WithFlashboardLocation As Point

    Private TotalNumbersTextLabel_NoFlashboardLocation As Point
    Private TotalNumbersTextLabel_WithFlashboardLocation As Point

    Private UndoButton_NoFlashboardLocation As Point
    Private UndoButton_WithFlashboardLocation As Point

    Private BingoLingoLabel_NoFlashboardLocationTopCentre As Point
    Private BingoLingoLabel_WithFlashboardLocationTopCentre As Point

    Private WelcomeLabel_NoFlashboardLocation As Point
    Private WelcomeLabel_WithFlashboardLocation As Point
#End Region

#Region "Control Fonts"
    ''' <summary>
    ''' Font objects hold GDI+ handles and are IDisposable. Each field is Nothing until a Font is
    ''' assigned.
    ''' </summary>
    Private AutomaticCallingButton_Font As Font
    Private CallerHelpCheckBox_Font As Font
    Private CheckSNButton_Font As Font
    Private ClaimBingoButton_Font As Font
    Private CountdownTimerLabel_Font As Font
    ''' <summary>
    ''' Three fonts for CurrentCalledNumberLabel, matching its welcome, small and large sizes above.
    ''' </summary>
    Private CurrentCalledNumberLabel_WelcomeFont As Font
    Private CurrentCalledNumberLabel_SmallFont As Font
    Private CurrentCalledNumberLabel_LargeFont As Font
    Private CurrentGameLabel_Font As Font
    Private ExitButton_Font As Font
    Private FalseCallButton_Font As Font
    Private FlashBoardPanel_Font As Font
    Private GameNumberLabel_Font As Font
    Private GameNumberTextLabel_Font As Font
    Private GoodCallButton_Font As Font
    Private HistoryRibbonRichTextBox_Font As Font
    Private NextGameButton_Font As Font
    Private PreviousNumberLabel_Font As Font
    Private PreviousNumberTextLabel_Font As Font
    Private RedoButton_Font As Font
    Private SerialNoInputPanel_Font As Font
    Private SerialNoInputPanelSerialNumberLabel_Font As Font
    Private SerialNoInputTextbox_Font As Font
    Private SpeedGroupbox_Font As Font
    Private SpeedMinusButton_Font As Font
    Private SpeedPlusButton_Font As Font
    Private SpeedTextLabel_Font As Font
    Private TicketColourLabel_Font As Font
    Private TicketColourTextLabel_Font As Font
    Private TicketLabel_Font As Font
    Private TotalNumbersLabel_Font As Font
    Private TotalNumbersTextLabel_Font As Font
    Private UndoButton_Font As Font
    Private BingoLingoLabel_Font As Font
    Private WelcomeLabel_Font As Font
#End Region

End Class
