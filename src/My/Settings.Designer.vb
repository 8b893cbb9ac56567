Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.1.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseSpeech() As Boolean
            Get
                Return CType(Me("UseSpeech"),Boolean)
            End Get
            Set
                Me("UseSpeech") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property GameType() As Byte
            Get
                Return CType(Me("GameType"),Byte)
            End Get
            Set
                Me("GameType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowFlashBoard() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowFlashBoard"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowFlashBoard") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property PrimaryScreen_RegularBingo_FlashBoardLayout() As Byte
            Get
                Return CType(Me("PrimaryScreen_RegularBingo_FlashBoardLayout"),Byte)
            End Get
            Set
                Me("PrimaryScreen_RegularBingo_FlashBoardLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property HideCallingSpeedSelector() As Boolean
            Get
                Return CType(Me("HideCallingSpeedSelector"),Boolean)
            End Get
            Set
                Me("HideCallingSpeedSelector") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegularVoice() As String
            Get
                Return CType(Me("RegularVoice"),String)
            End Get
            Set
                Me("RegularVoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegularPrintColouredBorders() As Boolean
            Get
                Return CType(Me("RegularPrintColouredBorders"),Boolean)
            End Get
            Set
                Me("RegularPrintColouredBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RegularColourChoice() As Byte
            Get
                Return CType(Me("RegularColourChoice"),Byte)
            End Get
            Set
                Me("RegularColourChoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegularPrintTopHeaders() As Boolean
            Get
                Return CType(Me("RegularPrintTopHeaders"),Boolean)
            End Get
            Set
                Me("RegularPrintTopHeaders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RegularCopies() As Decimal
            Get
                Return CType(Me("RegularCopies"),Decimal)
            End Get
            Set
                Me("RegularCopies") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegularPrintURL() As Boolean
            Get
                Return CType(Me("RegularPrintURL"),Boolean)
            End Get
            Set
                Me("RegularPrintURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegistrationCode() As String
            Get
                Return CType(Me("RegistrationCode"),String)
            End Get
            Set
                Me("RegistrationCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegistrationName() As String
            Get
                Return CType(Me("RegistrationName"),String)
            End Get
            Set
                Me("RegistrationName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property RegularCallingSpeed() As Double
            Get
                Return CType(Me("RegularCallingSpeed"),Double)
            End Get
            Set
                Me("RegularCallingSpeed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property RegularTopLeftHeaderString() As String
            Get
                Return CType(Me("RegularTopLeftHeaderString"),String)
            End Get
            Set
                Me("RegularTopLeftHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property RegularTopLeftBorderTextString() As String
            Get
                Return CType(Me("RegularTopLeftBorderTextString"),String)
            End Get
            Set
                Me("RegularTopLeftBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property RegularTopRightHeaderString() As String
            Get
                Return CType(Me("RegularTopRightHeaderString"),String)
            End Get
            Set
                Me("RegularTopRightHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property RegularTopRightBorderTextString() As String
            Get
                Return CType(Me("RegularTopRightBorderTextString"),String)
            End Get
            Set
                Me("RegularTopRightBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RegularFontStyle() As Byte
            Get
                Return CType(Me("RegularFontStyle"),Byte)
            End Get
            Set
                Me("RegularFontStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Previous Number")>  _
        Public Property strPreviousNumber() As String
            Get
                Return CType(Me("strPreviousNumber"),String)
            End Get
            Set
                Me("strPreviousNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Any Line Across")>  _
        Public Property strAnyLineAcross() As String
            Get
                Return CType(Me("strAnyLineAcross"),String)
            End Get
            Set
                Me("strAnyLineAcross") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Any 2 Lines Across")>  _
        Public Property strAny2LinesAcross() As String
            Get
                Return CType(Me("strAny2LinesAcross"),String)
            End Get
            Set
                Me("strAny2LinesAcross") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Full House")>  _
        Public Property strFullHouse() As String
            Get
                Return CType(Me("strFullHouse"),String)
            End Get
            Set
                Me("strFullHouse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Numbers Called")>  _
        Public Property strNumbersCalled() As String
            Get
                Return CType(Me("strNumbersCalled"),String)
            End Get
            Set
                Me("strNumbersCalled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("We have a winner !")>  _
        Public Property strWeHaveAWinner() As String
            Get
                Return CType(Me("strWeHaveAWinner"),String)
            End Get
            Set
                Me("strWeHaveAWinner") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False Claim !")>  _
        Public Property strFalseClaim() As String
            Get
                Return CType(Me("strFalseClaim"),String)
            End Get
            Set
                Me("strFalseClaim") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Serial Number")>  _
        Public Property strSerialNumber() As String
            Get
                Return CType(Me("strSerialNumber"),String)
            End Get
            Set
                Me("strSerialNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Check S/N")>  _
        Public Property strCheckSN() As String
            Get
                Return CType(Me("strCheckSN"),String)
            End Get
            Set
                Me("strCheckSN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("A new game will be starting shortly")>  _
        Public Property strANewGameStarting() As String
            Get
                Return CType(Me("strANewGameStarting"),String)
            End Get
            Set
                Me("strANewGameStarting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Speed (2 to 30 secs)")>  _
        Public Property strSpeed() As String
            Get
                Return CType(Me("strSpeed"),String)
            End Get
            Set
                Me("strSpeed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Secs")>  _
        Public Property strSecs() As String
            Get
                Return CType(Me("strSecs"),String)
            End Get
            Set
                Me("strSecs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Good Call")>  _
        Public Property strGoodCall() As String
            Get
                Return CType(Me("strGoodCall"),String)
            End Get
            Set
                Me("strGoodCall") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False Call")>  _
        Public Property strFalseCall() As String
            Get
                Return CType(Me("strFalseCall"),String)
            End Get
            Set
                Me("strFalseCall") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Claim Bingo !")>  _
        Public Property strClaimBingo() As String
            Get
                Return CType(Me("strClaimBingo"),String)
            End Get
            Set
                Me("strClaimBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Automatic Calling")>  _
        Public Property strAutomaticCalling() As String
            Get
                Return CType(Me("strAutomaticCalling"),String)
            End Get
            Set
                Me("strAutomaticCalling") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Next Game")>  _
        Public Property strNextGame() As String
            Get
                Return CType(Me("strNextGame"),String)
            End Get
            Set
                Me("strNextGame") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Exit")>  _
        Public Property strExit() As String
            Get
                Return CType(Me("strExit"),String)
            End Get
            Set
                Me("strExit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property strRed() As String
            Get
                Return CType(Me("strRed"),String)
            End Get
            Set
                Me("strRed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Orange")>  _
        Public Property strOrange() As String
            Get
                Return CType(Me("strOrange"),String)
            End Get
            Set
                Me("strOrange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property strYellow() As String
            Get
                Return CType(Me("strYellow"),String)
            End Get
            Set
                Me("strYellow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Green")>  _
        Public Property strGreen() As String
            Get
                Return CType(Me("strGreen"),String)
            End Get
            Set
                Me("strGreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property strBlue() As String
            Get
                Return CType(Me("strBlue"),String)
            End Get
            Set
                Me("strBlue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Pink")>  _
        Public Property strPink() As String
            Get
                Return CType(Me("strPink"),String)
            End Get
            Set
                Me("strPink") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Brown")>  _
        Public Property strBrown() As String
            Get
                Return CType(Me("strBrown"),String)
            End Get
            Set
                Me("strBrown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Lilac")>  _
        Public Property strLilac() As String
            Get
                Return CType(Me("strLilac"),String)
            End Get
            Set
                Me("strLilac") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gold")>  _
        Public Property strGold() As String
            Get
                Return CType(Me("strGold"),String)
            End Get
            Set
                Me("strGold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Grey")>  _
        Public Property strGrey() As String
            Get
                Return CType(Me("strGrey"),String)
            End Get
            Set
                Me("strGrey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Turquoise")>  _
        Public Property strTurquoise() As String
            Get
                Return CType(Me("strTurquoise"),String)
            End Get
            Set
                Me("strTurquoise") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purple")>  _
        Public Property strPurple() As String
            Get
                Return CType(Me("strPurple"),String)
            End Get
            Set
                Me("strPurple") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AllowLateClaims() As Boolean
            Get
                Return CType(Me("AllowLateClaims"),Boolean)
            End Get
            Set
                Me("AllowLateClaims") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property PrimaryScreen_Background_Colour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_Background_Colour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_Background_Colour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property PrimaryScreen_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property PrimaryScreen_PreviousNumberText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_PreviousNumberText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_PreviousNumberText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property PrimaryScreen_PreviousNumber_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_PreviousNumber_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_PreviousNumber_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property PrimaryScreen_TotalNumbersCalledText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_TotalNumbersCalledText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_TotalNumbersCalledText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property PrimaryScreen_TotalNumbersCalled_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_TotalNumbersCalled_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_TotalNumbersCalled_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WhiteSmoke")>  _
        Public Property PrimaryScreen_FlashBoardBackground_Colour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FlashBoardBackground_Colour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FlashBoardBackground_Colour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FlashBoardNotCalled_Colour_RegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property PrimaryScreen_FlashBoardCalled_Colour_RegularBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FlashBoardCalled_Colour_RegularBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FlashBoardCalled_Colour_RegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowBingoLingo() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowBingoLingo"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowBingoLingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property PrimaryScreen_BingoLingoLabel_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_BingoLingoLabel_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_BingoLingoLabel_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property SecondaryScreen_Background_Colour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_Background_Colour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_Background_Colour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property SecondaryScreen_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property SecondaryScreen_PreviousNumberText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_PreviousNumberText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_PreviousNumberText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property SecondaryScreen_PreviousNumber_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_PreviousNumber_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_PreviousNumber_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property SecondaryScreen_TotalNumbersCalledText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_TotalNumbersCalledText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_TotalNumbersCalledText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property SecondaryScreen_TotalNumbersCalled_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_TotalNumbersCalled_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_TotalNumbersCalled_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WhiteSmoke")>  _
        Public Property SecondaryScreen_FlashBoardBackground_Colour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FlashBoardBackground_Colour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FlashBoardBackground_Colour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FlashBoardNotCalled_Colour_RegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property SecondaryScreen_FlashBoardCalled_Colour_RegularBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FlashBoardCalled_Colour_RegularBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FlashBoardCalled_Colour_RegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowBingoLingo() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowBingoLingo"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowBingoLingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property SecondaryScreen_BingoLingoLabel_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_BingoLingoLabel_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_BingoLingoLabel_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowFlashBoard() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowFlashBoard"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowFlashBoard") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SecondaryScreen_RegularBingo_FlashBoardLayout() As Byte
            Get
                Return CType(Me("SecondaryScreen_RegularBingo_FlashBoardLayout"),Byte)
            End Get
            Set
                Me("SecondaryScreen_RegularBingo_FlashBoardLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowPreviousNumber() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowPreviousNumber"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowPreviousNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowTotalNumbersCalled() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowTotalNumbersCalled"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowTotalNumbersCalled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RecorderChannels() As Integer
            Get
                Return CType(Me("RecorderChannels"),Integer)
            End Get
            Set
                Me("RecorderChannels") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property RecorderBitsPerSample() As Integer
            Get
                Return CType(Me("RecorderBitsPerSample"),Integer)
            End Get
            Set
                Me("RecorderBitsPerSample") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11025")>  _
        Public Property RecorderSampleRate() As Integer
            Get
                Return CType(Me("RecorderSampleRate"),Integer)
            End Get
            Set
                Me("RecorderSampleRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SetSameOptions() As Boolean
            Get
                Return CType(Me("SetSameOptions"),Boolean)
            End Get
            Set
                Me("SetSameOptions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SetSameColours() As Boolean
            Get
                Return CType(Me("SetSameColours"),Boolean)
            End Get
            Set
                Me("SetSameColours") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Undo")>  _
        Public Property strUndo() As String
            Get
                Return CType(Me("strUndo"),String)
            End Get
            Set
                Me("strUndo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Redo")>  _
        Public Property strRedo() As String
            Get
                Return CType(Me("strRedo"),String)
            End Get
            Set
                Me("strRedo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseBlower() As Boolean
            Get
                Return CType(Me("UseBlower"),Boolean)
            End Get
            Set
                Me("UseBlower") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property RegularURLText() As String
            Get
                Return CType(Me("RegularURLText"),String)
            End Get
            Set
                Me("RegularURLText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property QuickPrintColouredBorders() As Boolean
            Get
                Return CType(Me("QuickPrintColouredBorders"),Boolean)
            End Get
            Set
                Me("QuickPrintColouredBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property QuickPrintTopHeaders() As Boolean
            Get
                Return CType(Me("QuickPrintTopHeaders"),Boolean)
            End Get
            Set
                Me("QuickPrintTopHeaders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property QuickColourChoice() As Byte
            Get
                Return CType(Me("QuickColourChoice"),Byte)
            End Get
            Set
                Me("QuickColourChoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property QuickCopies() As Decimal
            Get
                Return CType(Me("QuickCopies"),Decimal)
            End Get
            Set
                Me("QuickCopies") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property QuickLeftBorderTextString() As String
            Get
                Return CType(Me("QuickLeftBorderTextString"),String)
            End Get
            Set
                Me("QuickLeftBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property QuickLeftHeaderString() As String
            Get
                Return CType(Me("QuickLeftHeaderString"),String)
            End Get
            Set
                Me("QuickLeftHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property QuickRightBorderTextString() As String
            Get
                Return CType(Me("QuickRightBorderTextString"),String)
            End Get
            Set
                Me("QuickRightBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property QuickRightHeaderString() As String
            Get
                Return CType(Me("QuickRightHeaderString"),String)
            End Get
            Set
                Me("QuickRightHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlayingRegularBingo() As Boolean
            Get
                Return CType(Me("PlayingRegularBingo"),Boolean)
            End Get
            Set
                Me("PlayingRegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Any Line, 4 Corners or 4 Inner Squares")>  _
        Public Property strAnyLineFourCornersOrFourInnerSquares() As String
            Get
                Return CType(Me("strAnyLineFourCornersOrFourInnerSquares"),String)
            End Get
            Set
                Me("strAnyLineFourCornersOrFourInnerSquares") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property QuickTicketSize() As Byte
            Get
                Return CType(Me("QuickTicketSize"),Byte)
            End Get
            Set
                Me("QuickTicketSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RegularTicketSize() As Byte
            Get
                Return CType(Me("RegularTicketSize"),Byte)
            End Get
            Set
                Me("RegularTicketSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property QuickFontStyle() As Byte
            Get
                Return CType(Me("QuickFontStyle"),Byte)
            End Get
            Set
                Me("QuickFontStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseBackgroundPictureCaller1() As Boolean
            Get
                Return CType(Me("UseBackgroundPictureCaller1"),Boolean)
            End Get
            Set
                Me("UseBackgroundPictureCaller1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseBackgroundPictureCaller2() As Boolean
            Get
                Return CType(Me("UseBackgroundPictureCaller2"),Boolean)
            End Get
            Set
                Me("UseBackgroundPictureCaller2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PrimaryScreen_PathToBackground() As String
            Get
                Return CType(Me("PrimaryScreen_PathToBackground"),String)
            End Get
            Set
                Me("PrimaryScreen_PathToBackground") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SecondaryScreen_PathToBackground() As String
            Get
                Return CType(Me("SecondaryScreen_PathToBackground"),String)
            End Get
            Set
                Me("SecondaryScreen_PathToBackground") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property QuickPrintURL() As Boolean
            Get
                Return CType(Me("QuickPrintURL"),Boolean)
            End Get
            Set
                Me("QuickPrintURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property QuickURLText() As String
            Get
                Return CType(Me("QuickURLText"),String)
            End Get
            Set
                Me("QuickURLText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property QuickCallingSpeed() As Double
            Get
                Return CType(Me("QuickCallingSpeed"),Double)
            End Get
            Set
                Me("QuickCallingSpeed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Regular")>  _
        Public Property RecorderRecordingType() As String
            Get
                Return CType(Me("RecorderRecordingType"),String)
            End Get
            Set
                Me("RecorderRecordingType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property QuickVoice() As String
            Get
                Return CType(Me("QuickVoice"),String)
            End Get
            Set
                Me("QuickVoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SnowballGame() As Boolean
            Get
                Return CType(Me("SnowballGame"),Boolean)
            End Get
            Set
                Me("SnowballGame") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("45")>  _
        Public Property RegularSnowballNumber() As Decimal
            Get
                Return CType(Me("RegularSnowballNumber"),Decimal)
            End Get
            Set
                Me("RegularSnowballNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("40")>  _
        Public Property QuickSnowballNumber() As Decimal
            Get
                Return CType(Me("QuickSnowballNumber"),Decimal)
            End Get
            Set
                Me("QuickSnowballNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("You've won the snowball !!")>  _
        Public Property strYouveWonTheSnowball() As String
            Get
                Return CType(Me("strYouveWonTheSnowball"),String)
            End Get
            Set
                Me("strYouveWonTheSnowball") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purple")>  _
        Public Property PrimaryScreen_FlashBoardCalled_Colour_QuickBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FlashBoardCalled_Colour_QuickBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FlashBoardCalled_Colour_QuickBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_FlashBoardNotCalled_Colour_QuickBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purple")>  _
        Public Property SecondaryScreen_FlashBoardCalled_Colour_QuickBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FlashBoardCalled_Colour_QuickBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FlashBoardCalled_Colour_QuickBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_FlashBoardNotCalled_Colour_QuickBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlaySnowballWonWav() As Boolean
            Get
                Return CType(Me("PlaySnowballWonWav"),Boolean)
            End Get
            Set
                Me("PlaySnowballWonWav") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property WindowedMode() As Boolean
            Get
                Return CType(Me("WindowedMode"),Boolean)
            End Get
            Set
                Me("WindowedMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RegularPrintBottomHeaders() As Boolean
            Get
                Return CType(Me("RegularPrintBottomHeaders"),Boolean)
            End Get
            Set
                Me("RegularPrintBottomHeaders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegularPrintTopBorderText() As Boolean
            Get
                Return CType(Me("RegularPrintTopBorderText"),Boolean)
            End Get
            Set
                Me("RegularPrintTopBorderText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RegularPrintBotBorderText() As Boolean
            Get
                Return CType(Me("RegularPrintBotBorderText"),Boolean)
            End Get
            Set
                Me("RegularPrintBotBorderText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property RegularBotLeftHeaderString() As String
            Get
                Return CType(Me("RegularBotLeftHeaderString"),String)
            End Get
            Set
                Me("RegularBotLeftHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property RegularBotRightHeaderString() As String
            Get
                Return CType(Me("RegularBotRightHeaderString"),String)
            End Get
            Set
                Me("RegularBotRightHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property RegularBotLeftBorderTextString() As String
            Get
                Return CType(Me("RegularBotLeftBorderTextString"),String)
            End Get
            Set
                Me("RegularBotLeftBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property RegularBotRightBorderTextString() As String
            Get
                Return CType(Me("RegularBotRightBorderTextString"),String)
            End Get
            Set
                Me("RegularBotRightBorderTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property QuickPrintBorderText() As Boolean
            Get
                Return CType(Me("QuickPrintBorderText"),Boolean)
            End Get
            Set
                Me("QuickPrintBorderText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlayFinalSnowballWav() As Boolean
            Get
                Return CType(Me("PlayFinalSnowballWav"),Boolean)
            End Get
            Set
                Me("PlayFinalSnowballWav") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Ticket Colour")>  _
        Public Property strTicketColour() As String
            Get
                Return CType(Me("strTicketColour"),String)
            End Get
            Set
                Me("strTicketColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Game Number")>  _
        Public Property strGameNumber() As String
            Get
                Return CType(Me("strGameNumber"),String)
            End Get
            Set
                Me("strGameNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property SecondaryScreen_TicketColourText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_TicketColourText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_TicketColourText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property SecondaryScreen_GameNumberText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryScreen_GameNumberText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("SecondaryScreen_GameNumberText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property PrimaryScreen_TicketColourText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_TicketColourText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_TicketColourText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property PrimaryScreen_GameNumberText_FontColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryScreen_GameNumberText_FontColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("PrimaryScreen_GameNumberText_FontColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property strWhite() As String
            Get
                Return CType(Me("strWhite"),String)
            End Get
            Set
                Me("strWhite") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property TicketColourRed() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourRed"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourRed") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Orange")>  _
        Public Property TicketColourOrange() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourOrange"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourOrange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property TicketColourYellow() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourYellow"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourYellow") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Green")>  _
        Public Property TicketColourGreen() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourGreen"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourGreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property TicketColourBlue() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourBlue"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourBlue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Pink")>  _
        Public Property TicketColourPink() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourPink"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourPink") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SaddleBrown")>  _
        Public Property TicketColourBrown() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourBrown"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourBrown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Plum")>  _
        Public Property TicketColourLilac() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourLilac"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourLilac") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gold")>  _
        Public Property TicketColourGold() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourGold"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourGold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Silver")>  _
        Public Property TicketColourGrey() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourGrey"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourGrey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Turquoise")>  _
        Public Property TicketColourTurquoise() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourTurquoise"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourTurquoise") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purple")>  _
        Public Property TicketColourPurple() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourPurple"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourPurple") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FlashCurrentNumber() As Boolean
            Get
                Return CType(Me("FlashCurrentNumber"),Boolean)
            End Get
            Set
                Me("FlashCurrentNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Last Person Standing")>  _
        Public Property strLastPersonStanding() As String
            Get
                Return CType(Me("strLastPersonStanding"),String)
            End Get
            Set
                Me("strLastPersonStanding") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseRegularDefaultLayout() As Boolean
            Get
                Return CType(Me("UseRegularDefaultLayout"),Boolean)
            End Get
            Set
                Me("UseRegularDefaultLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseQuickDefaultLayout() As Boolean
            Get
                Return CType(Me("UseQuickDefaultLayout"),Boolean)
            End Get
            Set
                Me("UseQuickDefaultLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CustomLayoutWarningShown() As Boolean
            Get
                Return CType(Me("CustomLayoutWarningShown"),Boolean)
            End Get
            Set
                Me("CustomLayoutWarningShown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastUsedRegularLayout() As String
            Get
                Return CType(Me("LastUsedRegularLayout"),String)
            End Get
            Set
                Me("LastUsedRegularLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastUsedQuickLayout() As String
            Get
                Return CType(Me("LastUsedQuickLayout"),String)
            End Get
            Set
                Me("LastUsedQuickLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowHistoryRibbon() As Boolean
            Get
                Return CType(Me("ShowHistoryRibbon"),Boolean)
            End Get
            Set
                Me("ShowHistoryRibbon") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumberOfRegularTicketsPrintedCounter() As Decimal
            Get
                Return CType(Me("NumberOfRegularTicketsPrintedCounter"),Decimal)
            End Get
            Set
                Me("NumberOfRegularTicketsPrintedCounter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumberOfQuickTicketsPrintedCounter() As Decimal
            Get
                Return CType(Me("NumberOfQuickTicketsPrintedCounter"),Decimal)
            End Get
            Set
                Me("NumberOfQuickTicketsPrintedCounter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoIncrementRegularSnowball() As Boolean
            Get
                Return CType(Me("AutoIncrementRegularSnowball"),Boolean)
            End Get
            Set
                Me("AutoIncrementRegularSnowball") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RegularSnowball_AutoIncrementValue() As Decimal
            Get
                Return CType(Me("RegularSnowball_AutoIncrementValue"),Decimal)
            End Get
            Set
                Me("RegularSnowball_AutoIncrementValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AutoIncrementQuickSnowball() As Boolean
            Get
                Return CType(Me("AutoIncrementQuickSnowball"),Boolean)
            End Get
            Set
                Me("AutoIncrementQuickSnowball") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property QuickSnowball_AutoIncrementValue() As Decimal
            Get
                Return CType(Me("QuickSnowball_AutoIncrementValue"),Decimal)
            End Get
            Set
                Me("QuickSnowball_AutoIncrementValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplaySnowballUpdate() As Boolean
            Get
                Return CType(Me("DisplaySnowballUpdate"),Boolean)
            End Get
            Set
                Me("DisplaySnowballUpdate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Olive")>  _
        Public Property TicketColourOlive() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourOlive"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourOlive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PeachPuff")>  _
        Public Property TicketColourPeach() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourPeach"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourPeach") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tan")>  _
        Public Property TicketColourTan() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourTan"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourTan") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property StorageLocation() As String
            Get
                Return CType(Me("StorageLocation"),String)
            End Get
            Set
                Me("StorageLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Olive")>  _
        Public Property strOlive() As String
            Get
                Return CType(Me("strOlive"),String)
            End Get
            Set
                Me("strOlive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Peach")>  _
        Public Property strPeach() As String
            Get
                Return CType(Me("strPeach"),String)
            End Get
            Set
                Me("strPeach") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tan")>  _
        Public Property strTan() As String
            Get
                Return CType(Me("strTan"),String)
            End Get
            Set
                Me("strTan") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowContinueCallingButton() As Boolean
            Get
                Return CType(Me("ShowContinueCallingButton"),Boolean)
            End Get
            Set
                Me("ShowContinueCallingButton") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property StandardCurrentNumberSize() As Boolean
            Get
                Return CType(Me("StandardCurrentNumberSize"),Boolean)
            End Get
            Set
                Me("StandardCurrentNumberSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrintRegularTicketBackgroundImage() As Boolean
            Get
                Return CType(Me("PrintRegularTicketBackgroundImage"),Boolean)
            End Get
            Set
                Me("PrintRegularTicketBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrintQuickTicketBackgroundImage() As Boolean
            Get
                Return CType(Me("PrintQuickTicketBackgroundImage"),Boolean)
            End Get
            Set
                Me("PrintQuickTicketBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property LastRegularCustomTicketNumber() As Decimal
            Get
                Return CType(Me("LastRegularCustomTicketNumber"),Decimal)
            End Get
            Set
                Me("LastRegularCustomTicketNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property LastQuickCustomTicketNumber() As Decimal
            Get
                Return CType(Me("LastQuickCustomTicketNumber"),Decimal)
            End Get
            Set
                Me("LastQuickCustomTicketNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property LastCustomTicketTypeIsRegular() As Boolean
            Get
                Return CType(Me("LastCustomTicketTypeIsRegular"),Boolean)
            End Get
            Set
                Me("LastCustomTicketTypeIsRegular") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property TicketType_RegularBingo() As Byte
            Get
                Return CType(Me("TicketType_RegularBingo"),Byte)
            End Get
            Set
                Me("TicketType_RegularBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property PrimaryScreen_BackgroundImage_Style() As Byte
            Get
                Return CType(Me("PrimaryScreen_BackgroundImage_Style"),Byte)
            End Get
            Set
                Me("PrimaryScreen_BackgroundImage_Style") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SecondaryScreen_BackgroundImage_Style() As Byte
            Get
                Return CType(Me("SecondaryScreen_BackgroundImage_Style"),Byte)
            End Get
            Set
                Me("SecondaryScreen_BackgroundImage_Style") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red & White Lines")>  _
        Public Property strRedWhiteLines() As String
            Get
                Return CType(Me("strRedWhiteLines"),String)
            End Get
            Set
                Me("strRedWhiteLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow & Blue Lines")>  _
        Public Property strYellowBlueLines() As String
            Get
                Return CType(Me("strYellowBlueLines"),String)
            End Get
            Set
                Me("strYellowBlueLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Top & Bottom Lines")>  _
        Public Property strTopBottomLines() As String
            Get
                Return CType(Me("strTopBottomLines"),String)
            End Get
            Set
                Me("strTopBottomLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Middle Two Lines")>  _
        Public Property strMiddleLines() As String
            Get
                Return CType(Me("strMiddleLines"),String)
            End Get
            Set
                Me("strMiddleLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red Line Only")>  _
        Public Property strRedLineOnly() As String
            Get
                Return CType(Me("strRedLineOnly"),String)
            End Get
            Set
                Me("strRedLineOnly") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red Line (Free Square Top Left)")>  _
        Public Property strRedLineFullHouseFreeSquare() As String
            Get
                Return CType(Me("strRedLineFullHouseFreeSquare"),String)
            End Get
            Set
                Me("strRedLineFullHouseFreeSquare") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Full House (Free Square Top Left)")>  _
        Public Property strFullHouseFreeSquare() As String
            Get
                Return CType(Me("strFullHouseFreeSquare"),String)
            End Get
            Set
                Me("strFullHouseFreeSquare") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Four Corners")>  _
        Public Property strFourCorners() As String
            Get
                Return CType(Me("strFourCorners"),String)
            End Get
            Set
                Me("strFourCorners") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Pyramid")>  _
        Public Property strPyramid() As String
            Get
                Return CType(Me("strPyramid"),String)
            End Get
            Set
                Me("strPyramid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Upside Down Pyramid")>  _
        Public Property strUpsideDownPyramid() As String
            Get
                Return CType(Me("strUpsideDownPyramid"),String)
            End Get
            Set
                Me("strUpsideDownPyramid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Any 10 Numbers")>  _
        Public Property strAnyTenNumbers() As String
            Get
                Return CType(Me("strAnyTenNumbers"),String)
            End Get
            Set
                Me("strAnyTenNumbers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AlwaysShowGoodCallButton() As Boolean
            Get
                Return CType(Me("AlwaysShowGoodCallButton"),Boolean)
            End Get
            Set
                Me("AlwaysShowGoodCallButton") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersionNumber() As Integer
            Get
                Return CType(Me("VersionNumber"),Integer)
            End Get
            Set
                Me("VersionNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FAWN_Enabled() As Boolean
            Get
                Return CType(Me("FAWN_Enabled"),Boolean)
            End Get
            Set
                Me("FAWN_Enabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoStop_Enabled() As Boolean
            Get
                Return CType(Me("AutoStop_Enabled"),Boolean)
            End Get
            Set
                Me("AutoStop_Enabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrintRegularTicketsBarcode() As Boolean
            Get
                Return CType(Me("PrintRegularTicketsBarcode"),Boolean)
            End Get
            Set
                Me("PrintRegularTicketsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RegularTicketsBarcodeType() As Byte
            Get
                Return CType(Me("RegularTicketsBarcodeType"),Byte)
            End Get
            Set
                Me("RegularTicketsBarcodeType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrintQuickTicketsBarcode() As Boolean
            Get
                Return CType(Me("PrintQuickTicketsBarcode"),Boolean)
            End Get
            Set
                Me("PrintQuickTicketsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property QuickTicketsBarcodeType() As Byte
            Get
                Return CType(Me("QuickTicketsBarcodeType"),Byte)
            End Get
            Set
                Me("QuickTicketsBarcodeType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property PrimaryScreen_QuickBingo_FlashBoardLayout() As Byte
            Get
                Return CType(Me("PrimaryScreen_QuickBingo_FlashBoardLayout"),Byte)
            End Get
            Set
                Me("PrimaryScreen_QuickBingo_FlashBoardLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property SecondaryScreen_QuickBingo_FlashBoardLayout() As Byte
            Get
                Return CType(Me("SecondaryScreen_QuickBingo_FlashBoardLayout"),Byte)
            End Get
            Set
                Me("SecondaryScreen_QuickBingo_FlashBoardLayout") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrintBatchTicketsBarcode() As Boolean
            Get
                Return CType(Me("PrintBatchTicketsBarcode"),Boolean)
            End Get
            Set
                Me("PrintBatchTicketsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BatchTicketsBarcodeType() As Byte
            Get
                Return CType(Me("BatchTicketsBarcodeType"),Byte)
            End Get
            Set
                Me("BatchTicketsBarcodeType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowToolTips() As Boolean
            Get
                Return CType(Me("ShowToolTips"),Boolean)
            End Get
            Set
                Me("ShowToolTips") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FAWN_Offset_Software_Tickets() As Decimal
            Get
                Return CType(Me("FAWN_Offset_Software_Tickets"),Decimal)
            End Get
            Set
                Me("FAWN_Offset_Software_Tickets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FAWN_Offset_EdThompson_Tickets() As Decimal
            Get
                Return CType(Me("FAWN_Offset_EdThompson_Tickets"),Decimal)
            End Get
            Set
                Me("FAWN_Offset_EdThompson_Tickets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FAWN_Offset_Custom_Tickets() As Decimal
            Get
                Return CType(Me("FAWN_Offset_Custom_Tickets"),Decimal)
            End Get
            Set
                Me("FAWN_Offset_Custom_Tickets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TicketSpacing() As Byte
            Get
                Return CType(Me("TicketSpacing"),Byte)
            End Get
            Set
                Me("TicketSpacing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Prize Amount")>  _
        Public Property strPrize() As String
            Get
                Return CType(Me("strPrize"),String)
            End Get
            Set
                Me("strPrize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property TicketColourWhite() As Global.System.Drawing.Color
            Get
                Return CType(Me("TicketColourWhite"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TicketColourWhite") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowPreviousNumber() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowPreviousNumber"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowPreviousNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowTotalNumbersCalled() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowTotalNumbersCalled"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowTotalNumbersCalled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowTicketColour() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowTicketColour"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowTicketColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrimaryScreen_ShowGameNumber() As Boolean
            Get
                Return CType(Me("PrimaryScreen_ShowGameNumber"),Boolean)
            End Get
            Set
                Me("PrimaryScreen_ShowGameNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowTicketColour() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowTicketColour"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowTicketColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SecondaryScreen_ShowGameNumber() As Boolean
            Get
                Return CType(Me("SecondaryScreen_ShowGameNumber"),Boolean)
            End Get
            Set
                Me("SecondaryScreen_ShowGameNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CreateLogs() As Boolean
            Get
                Return CType(Me("CreateLogs"),Boolean)
            End Get
            Set
                Me("CreateLogs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FAWN_Play_Sound_on_AutoStop() As Boolean
            Get
                Return CType(Me("FAWN_Play_Sound_on_AutoStop"),Boolean)
            End Get
            Set
                Me("FAWN_Play_Sound_on_AutoStop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrizeMoney_Enabled() As Boolean
            Get
                Return CType(Me("PrizeMoney_Enabled"),Boolean)
            End Get
            Set
                Me("PrizeMoney_Enabled") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrizeMoney_SaveWithSessionData() As Boolean
            Get
                Return CType(Me("PrizeMoney_SaveWithSessionData"),Boolean)
            End Get
            Set
                Me("PrizeMoney_SaveWithSessionData") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("£")>  _
        Public Property CurrencySymbol() As String
            Get
                Return CType(Me("CurrencySymbol"),String)
            End Get
            Set
                Me("CurrencySymbol") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9.99")>  _
        Public Property PrizeMoney_1PartGame_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_1PartGame_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_1PartGame_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7.99")>  _
        Public Property PrizeMoney_2PartGame_1stPart_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_2PartGame_1stPart_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_2PartGame_1stPart_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10.99")>  _
        Public Property PrizeMoney_2PartGame_2ndPart_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_2PartGame_2ndPart_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_2PartGame_2ndPart_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4.99")>  _
        Public Property PrizeMoney_3PartGame_1stPart_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_3PartGame_1stPart_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_3PartGame_1stPart_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6.99")>  _
        Public Property PrizeMoney_3PartGame_2ndPart_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_3PartGame_2ndPart_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_3PartGame_2ndPart_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12.99")>  _
        Public Property PrizeMoney_3PartGame_3rdPart_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_3PartGame_3rdPart_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_3PartGame_3rdPart_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("19.99")>  _
        Public Property PrizeMoney_Snowball_Amount() As Decimal
            Get
                Return CType(Me("PrizeMoney_Snowball_Amount"),Decimal)
            End Get
            Set
                Me("PrizeMoney_Snowball_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Snowball")>  _
        Public Property strSnowball() As String
            Get
                Return CType(Me("strSnowball"),String)
            End Get
            Set
                Me("strSnowball") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PlaySoundWhenGamePacerIsZero() As Boolean
            Get
                Return CType(Me("PlaySoundWhenGamePacerIsZero"),Boolean)
            End Get
            Set
                Me("PlaySoundWhenGamePacerIsZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow Line Only")>  _
        Public Property strYellowLineOnly() As String
            Get
                Return CType(Me("strYellowLineOnly"),String)
            End Get
            Set
                Me("strYellowLineOnly") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue Line Only")>  _
        Public Property strBlueLineOnly() As String
            Get
                Return CType(Me("strBlueLineOnly"),String)
            End Get
            Set
                Me("strBlueLineOnly") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White Line Only")>  _
        Public Property strWhiteLineOnly() As String
            Get
                Return CType(Me("strWhiteLineOnly"),String)
            End Get
            Set
                Me("strWhiteLineOnly") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Top Line")>  _
        Public Property strTopLine() As String
            Get
                Return CType(Me("strTopLine"),String)
            End Get
            Set
                Me("strTopLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Middle Line")>  _
        Public Property strMiddleLine() As String
            Get
                Return CType(Me("strMiddleLine"),String)
            End Get
            Set
                Me("strMiddleLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Bottom Line")>  _
        Public Property strBottomLine() As String
            Get
                Return CType(Me("strBottomLine"),String)
            End Get
            Set
                Me("strBottomLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Race Track")>  _
        Public Property strRaceTrack() As String
            Get
                Return CType(Me("strRaceTrack"),String)
            End Get
            Set
                Me("strRaceTrack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Any Line or 4 Corners")>  _
        Public Property strAnyLineAndOrFourCorners() As String
            Get
                Return CType(Me("strAnyLineAndOrFourCorners"),String)
            End Get
            Set
                Me("strAnyLineAndOrFourCorners") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property TicketType_QuickBingo() As Byte
            Get
                Return CType(Me("TicketType_QuickBingo"),Byte)
            End Get
            Set
                Me("TicketType_QuickBingo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Pyramid (1,3,5)")>  _
        Public Property strPyramid135() As String
            Get
                Return CType(Me("strPyramid135"),String)
            End Get
            Set
                Me("strPyramid135") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Upside Down Pyramid (5,3,1)")>  _
        Public Property strUpsideDownPyramid531() As String
            Get
                Return CType(Me("strUpsideDownPyramid531"),String)
            End Get
            Set
                Me("strUpsideDownPyramid531") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NewInstall() As Boolean
            Get
                Return CType(Me("NewInstall"),Boolean)
            End Get
            Set
                Me("NewInstall") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Print_Book_Type() As Byte
            Get
                Return CType(Me("Print_Book_Type"),Byte)
            End Get
            Set
                Me("Print_Book_Type") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookPrinting_Regular_BookSize() As Byte
            Get
                Return CType(Me("BookPrinting_Regular_BookSize"),Byte)
            End Get
            Set
                Me("BookPrinting_Regular_BookSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumberOfRegularBooksPrinted_Counter() As Decimal
            Get
                Return CType(Me("NumberOfRegularBooksPrinted_Counter"),Decimal)
            End Get
            Set
                Me("NumberOfRegularBooksPrinted_Counter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property NumberOfQuickBooksPrinted_Counter() As Decimal
            Get
                Return CType(Me("NumberOfQuickBooksPrinted_Counter"),Decimal)
            End Get
            Set
                Me("NumberOfQuickBooksPrinted_Counter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Regular_PrintFrontCover() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintFrontCover"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintFrontCover") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Regular_PrintFrontCoverBackgroundImage() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintFrontCoverBackgroundImage"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintFrontCoverBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Regular_PrintTicketsBackgroundImage() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintTicketsBackgroundImage"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintTicketsBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Regular_PrintFrontCoverText() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintFrontCoverText"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintFrontCoverText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property BookPrinting_Regular_FrontCoverTextString() As String
            Get
                Return CType(Me("BookPrinting_Regular_FrontCoverTextString"),String)
            End Get
            Set
                Me("BookPrinting_Regular_FrontCoverTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Regular_PrintFrontCoverURL() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintFrontCoverURL"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintFrontCoverURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property BookPrinting_Regular_FrontCoverURLString() As String
            Get
                Return CType(Me("BookPrinting_Regular_FrontCoverURLString"),String)
            End Get
            Set
                Me("BookPrinting_Regular_FrontCoverURLString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Regular_PrintFrontCoverBarcode() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintFrontCoverBarcode"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintFrontCoverBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Regular_PrintTicketsBarcode() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintTicketsBarcode"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintTicketsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property FlyerPrinting_Regular_LastUsedFlyerType() As Byte
            Get
                Return CType(Me("FlyerPrinting_Regular_LastUsedFlyerType"),Byte)
            End Get
            Set
                Me("FlyerPrinting_Regular_LastUsedFlyerType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property BookPrinting_RegularTicketSize() As Byte
            Get
                Return CType(Me("BookPrinting_RegularTicketSize"),Byte)
            End Get
            Set
                Me("BookPrinting_RegularTicketSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property BookPrinting_QuickTicketSize() As Byte
            Get
                Return CType(Me("BookPrinting_QuickTicketSize"),Byte)
            End Get
            Set
                Me("BookPrinting_QuickTicketSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property BookPrinting_RegularFontStyle() As Byte
            Get
                Return CType(Me("BookPrinting_RegularFontStyle"),Byte)
            End Get
            Set
                Me("BookPrinting_RegularFontStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property BookPrinting_QuickFontStyle() As Byte
            Get
                Return CType(Me("BookPrinting_QuickFontStyle"),Byte)
            End Get
            Set
                Me("BookPrinting_QuickFontStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Quick_PrintFrontCover() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintFrontCover"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintFrontCover") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Quick_PrintFrontCoverBackgroundImage() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintFrontCoverBackgroundImage"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintFrontCoverBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Quick_PrintTicketsBackgroundImage() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintTicketsBackgroundImage"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintTicketsBackgroundImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Quick_PrintFrontCoverText() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintFrontCoverText"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintFrontCoverText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property BookPrinting_Quick_FrontCoverTextString() As String
            Get
                Return CType(Me("BookPrinting_Quick_FrontCoverTextString"),String)
            End Get
            Set
                Me("BookPrinting_Quick_FrontCoverTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Quick_PrintFrontCoverURL() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintFrontCoverURL"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintFrontCoverURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property BookPrinting_Quick_FrontCoverURLString() As String
            Get
                Return CType(Me("BookPrinting_Quick_FrontCoverURLString"),String)
            End Get
            Set
                Me("BookPrinting_Quick_FrontCoverURLString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Quick_PrintFrontCoverBarcode() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintFrontCoverBarcode"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintFrontCoverBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Quick_PrintTicketsBarcode() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintTicketsBarcode"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintTicketsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property FlyerPrinting_Quick_LastUsedFlyerType() As Byte
            Get
                Return CType(Me("FlyerPrinting_Quick_LastUsedFlyerType"),Byte)
            End Get
            Set
                Me("FlyerPrinting_Quick_LastUsedFlyerType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property BookPrinting_RegularBook_Copies() As Decimal
            Get
                Return CType(Me("BookPrinting_RegularBook_Copies"),Decimal)
            End Get
            Set
                Me("BookPrinting_RegularBook_Copies") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property BookPrinting_QuickBook_Copies() As Decimal
            Get
                Return CType(Me("BookPrinting_QuickBook_Copies"),Decimal)
            End Get
            Set
                Me("BookPrinting_QuickBook_Copies") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Regular_PrintTicketHeader() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintTicketHeader"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintTicketHeader") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property BookPrinting_Regular_TicketHeaderString() As String
            Get
                Return CType(Me("BookPrinting_Regular_TicketHeaderString"),String)
            End Get
            Set
                Me("BookPrinting_Regular_TicketHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Regular_PrintTicketText() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintTicketText"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintTicketText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property BookPrinting_Regular_TicketTextString() As String
            Get
                Return CType(Me("BookPrinting_Regular_TicketTextString"),String)
            End Get
            Set
                Me("BookPrinting_Regular_TicketTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Quick_PrintTicketHeader() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintTicketHeader"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintTicketHeader") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own header here..")>  _
        Public Property BookPrinting_Quick_TicketHeaderString() As String
            Get
                Return CType(Me("BookPrinting_Quick_TicketHeaderString"),String)
            End Get
            Set
                Me("BookPrinting_Quick_TicketHeaderString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property BookPrinting_Quick_PrintTicketText() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintTicketText"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintTicketText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Place your own text here..")>  _
        Public Property BookPrinting_Quick_TicketTextString() As String
            Get
                Return CType(Me("BookPrinting_Quick_TicketTextString"),String)
            End Get
            Set
                Me("BookPrinting_Quick_TicketTextString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Regular_PrintTicketsURL() As Boolean
            Get
                Return CType(Me("BookPrinting_Regular_PrintTicketsURL"),Boolean)
            End Get
            Set
                Me("BookPrinting_Regular_PrintTicketsURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property BookPrinting_Regular_TicketsURLString() As String
            Get
                Return CType(Me("BookPrinting_Regular_TicketsURLString"),String)
            End Get
            Set
                Me("BookPrinting_Regular_TicketsURLString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BookPrinting_Quick_PrintTicketsURL() As Boolean
            Get
                Return CType(Me("BookPrinting_Quick_PrintTicketsURL"),Boolean)
            End Get
            Set
                Me("BookPrinting_Quick_PrintTicketsURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.callerhall.example")>  _
        Public Property BookPrinting_Quick_TicketsURLString() As String
            Get
                Return CType(Me("BookPrinting_Quick_TicketsURLString"),String)
            End Get
            Set
                Me("BookPrinting_Quick_TicketsURLString") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BookPrinting_Quick_BookSize() As Byte
            Get
                Return CType(Me("BookPrinting_Quick_BookSize"),Byte)
            End Get
            Set
                Me("BookPrinting_Quick_BookSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SaveSessionManagerSerialNumbers() As Boolean
            Get
                Return CType(Me("SaveSessionManagerSerialNumbers"),Boolean)
            End Get
            Set
                Me("SaveSessionManagerSerialNumbers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sandwich (3,1,3)")>  _
        Public Property strSandwich313() As String
            Get
                Return CType(Me("strSandwich313"),String)
            End Get
            Set
                Me("strSandwich313") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.DalreLio.My.MySettings
            Get
                Return Global.DalreLio.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
