<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.SessionTabPage = New System.Windows.Forms.TabPage()
        Me.OptionsTabPage = New System.Windows.Forms.TabPage()
        Me.LayoutsTabPage = New System.Windows.Forms.TabPage()
        Me.RemoteTabPage = New System.Windows.Forms.TabPage()
        Me.SessionManagerTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SessionManagerHeaderTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.CallerOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UseBlowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.HistoryRibbonCheckBox = New System.Windows.Forms.CheckBox()
        Me.FlashBoardGroupBox = New System.Windows.Forms.GroupBox()
        Me.Grid10x9RadioButton = New System.Windows.Forms.RadioButton()
        Me.Grid15x6RadioButton = New System.Windows.Forms.RadioButton()
        Me.Grid9x10RadioButton = New System.Windows.Forms.RadioButton()
        Me.Grid6x15RadioButton = New System.Windows.Forms.RadioButton()
        Me.TicketsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SoftwarePrintedTickets_Regular_RadioButton = New System.Windows.Forms.RadioButton()
        Me.BelreVioTickets_Regular_RadioButton = New System.Windows.Forms.RadioButton()
        Me.OtherTickets_Regular_RadioButton = New System.Windows.Forms.RadioButton()
        Me.ColoursGroupBox = New System.Windows.Forms.GroupBox()
        Me.OptionsPictureBox = New System.Windows.Forms.PictureBox()
        Me.PrimaryScreenLabel = New System.Windows.Forms.Label()
        Me.DualDisplayPictureBox = New System.Windows.Forms.PictureBox()
        Me.SecondaryScreenLabel = New System.Windows.Forms.Label()
        Me.RegularLayoutsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RegularLayoutsPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.QuickLayoutsGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuickLayoutsPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.COMPortsLabel = New System.Windows.Forms.Label()
        Me.COMPortsComboBox = New System.Windows.Forms.ComboBox()
        Me.BluetoothLogTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonsTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.AddGameButton = New System.Windows.Forms.Button()
        Me.CallBingoButton = New System.Windows.Forms.Button()
        Me.ResumeGameButton = New System.Windows.Forms.Button()
        Me.SetupWizardButton = New System.Windows.Forms.Button()
        Me.WhatsNewButton = New System.Windows.Forms.Button()
        Me.TopUpButton = New System.Windows.Forms.Button()
        Me.FlyerSettings_Print_Button = New System.Windows.Forms.Button()
        Me.CameraScannerButton = New System.Windows.Forms.Button()
        Me.HandheldScannerButton = New System.Windows.Forms.Button()
        Me.OpenComPortsButton = New System.Windows.Forms.Button()
        Me.CloseComPortsButton = New System.Windows.Forms.Button()
        Me.MainToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Name = "MainTabControl"
        '
        'SessionTabPage
        '
        Me.SessionTabPage.Text = "Session Manager"
        Me.SessionTabPage.Padding = New System.Windows.Forms.Padding(6)
        Me.SessionTabPage.Name = "SessionTabPage"
        Me.MainTabControl.Controls.Add(Me.SessionTabPage)
        '
        'OptionsTabPage
        '
        Me.OptionsTabPage.Text = "Options"
        Me.OptionsTabPage.Padding = New System.Windows.Forms.Padding(6)
        Me.OptionsTabPage.Name = "OptionsTabPage"
        Me.MainTabControl.Controls.Add(Me.OptionsTabPage)
        '
        'LayoutsTabPage
        '
        Me.LayoutsTabPage.Text = "Layouts"
        Me.LayoutsTabPage.Padding = New System.Windows.Forms.Padding(6)
        Me.LayoutsTabPage.Name = "LayoutsTabPage"
        Me.MainTabControl.Controls.Add(Me.LayoutsTabPage)
        '
        'RemoteTabPage
        '
        Me.RemoteTabPage.Text = "Remote Control"
        Me.RemoteTabPage.Padding = New System.Windows.Forms.Padding(6)
        Me.RemoteTabPage.Name = "RemoteTabPage"
        Me.MainTabControl.Controls.Add(Me.RemoteTabPage)
        '
        'SessionManagerTableLayoutPanel
        '
        Me.SessionManagerTableLayoutPanel.AutoScroll = True
        Me.SessionManagerTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SessionManagerTableLayoutPanel.ColumnCount = 13
        Me.SessionManagerTableLayoutPanel.Name = "SessionManagerTableLayoutPanel"
        Me.SessionTabPage.Controls.Add(Me.SessionManagerTableLayoutPanel)
        '
        'SessionManagerHeaderTableLayoutPanel
        '
        Me.SessionManagerHeaderTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SessionManagerHeaderTableLayoutPanel.ColumnCount = 13
        Me.SessionManagerHeaderTableLayoutPanel.RowCount = 1
        Me.SessionManagerHeaderTableLayoutPanel.Height = 24
        Me.SessionManagerHeaderTableLayoutPanel.Name = "SessionManagerHeaderTableLayoutPanel"
        Me.SessionTabPage.Controls.Add(Me.SessionManagerHeaderTableLayoutPanel)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Game", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 0, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Bingo Type", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 1, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Game Type", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 2, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Colour", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 3, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Snowball", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 4, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Snowball No.", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 5, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Lowest S/N", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 6, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Highest S/N", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 7, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Lowest S/N 2", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 8, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Highest S/N 2", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 9, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "Prize Money", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 10, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 11, 0)
        Me.SessionManagerTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.SessionManagerHeaderTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.SessionManagerHeaderTableLayoutPanel.Controls.Add(New System.Windows.Forms.Label With {.Text = "", .AutoSize = True, .Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)}, 12, 0)
        '
        'CallerOptionsGroupBox
        '
        Me.CallerOptionsGroupBox.Text = "Caller"
        Me.CallerOptionsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.CallerOptionsGroupBox.Size = New System.Drawing.Size(260, 90)
        Me.CallerOptionsGroupBox.Name = "CallerOptionsGroupBox"
        Me.OptionsTabPage.Controls.Add(Me.CallerOptionsGroupBox)
        '
        'UseBlowerCheckBox
        '
        Me.UseBlowerCheckBox.Text = "Use the blower"
        Me.UseBlowerCheckBox.AutoSize = True
        Me.UseBlowerCheckBox.Location = New System.Drawing.Point(12, 25)
        Me.UseBlowerCheckBox.Name = "UseBlowerCheckBox"
        Me.CallerOptionsGroupBox.Controls.Add(Me.UseBlowerCheckBox)
        '
        'HistoryRibbonCheckBox
        '
        Me.HistoryRibbonCheckBox.Text = "Show the history ribbon"
        Me.HistoryRibbonCheckBox.AutoSize = True
        Me.HistoryRibbonCheckBox.Location = New System.Drawing.Point(12, 55)
        Me.HistoryRibbonCheckBox.Name = "HistoryRibbonCheckBox"
        Me.CallerOptionsGroupBox.Controls.Add(Me.HistoryRibbonCheckBox)
        '
        'FlashBoardGroupBox
        '
        Me.FlashBoardGroupBox.Text = "Regular bingo flash board"
        Me.FlashBoardGroupBox.Location = New System.Drawing.Point(290, 12)
        Me.FlashBoardGroupBox.Size = New System.Drawing.Size(220, 150)
        Me.FlashBoardGroupBox.Name = "FlashBoardGroupBox"
        Me.OptionsTabPage.Controls.Add(Me.FlashBoardGroupBox)
        '
        'Grid10x9RadioButton
        '
        Me.Grid10x9RadioButton.Text = "10 x 9"
        Me.Grid10x9RadioButton.AutoSize = True
        Me.Grid10x9RadioButton.Location = New System.Drawing.Point(12, 25)
        Me.Grid10x9RadioButton.Name = "Grid10x9RadioButton"
        Me.FlashBoardGroupBox.Controls.Add(Me.Grid10x9RadioButton)
        '
        'Grid15x6RadioButton
        '
        Me.Grid15x6RadioButton.Text = "15 x 6"
        Me.Grid15x6RadioButton.AutoSize = True
        Me.Grid15x6RadioButton.Location = New System.Drawing.Point(12, 55)
        Me.Grid15x6RadioButton.Name = "Grid15x6RadioButton"
        Me.FlashBoardGroupBox.Controls.Add(Me.Grid15x6RadioButton)
        '
        'Grid9x10RadioButton
        '
        Me.Grid9x10RadioButton.Text = "9 x 10"
        Me.Grid9x10RadioButton.AutoSize = True
        Me.Grid9x10RadioButton.Location = New System.Drawing.Point(12, 85)
        Me.Grid9x10RadioButton.Name = "Grid9x10RadioButton"
        Me.FlashBoardGroupBox.Controls.Add(Me.Grid9x10RadioButton)
        '
        'Grid6x15RadioButton
        '
        Me.Grid6x15RadioButton.Text = "6 x 15"
        Me.Grid6x15RadioButton.AutoSize = True
        Me.Grid6x15RadioButton.Location = New System.Drawing.Point(12, 115)
        Me.Grid6x15RadioButton.Name = "Grid6x15RadioButton"
        Me.FlashBoardGroupBox.Controls.Add(Me.Grid6x15RadioButton)
        '
        'TicketsGroupBox
        '
        Me.TicketsGroupBox.Text = "Regular bingo tickets"
        Me.TicketsGroupBox.Location = New System.Drawing.Point(530, 12)
        Me.TicketsGroupBox.Size = New System.Drawing.Size(260, 120)
        Me.TicketsGroupBox.Name = "TicketsGroupBox"
        Me.OptionsTabPage.Controls.Add(Me.TicketsGroupBox)
        '
        'SoftwarePrintedTickets_Regular_RadioButton
        '
        Me.SoftwarePrintedTickets_Regular_RadioButton.Text = "Software printed tickets"
        Me.SoftwarePrintedTickets_Regular_RadioButton.AutoSize = True
        Me.SoftwarePrintedTickets_Regular_RadioButton.Location = New System.Drawing.Point(12, 25)
        Me.SoftwarePrintedTickets_Regular_RadioButton.Name = "SoftwarePrintedTickets_Regular_RadioButton"
        Me.TicketsGroupBox.Controls.Add(Me.SoftwarePrintedTickets_Regular_RadioButton)
        '
        'BelreVioTickets_Regular_RadioButton
        '
        Me.BelreVioTickets_Regular_RadioButton.Text = "Purchased tickets"
        Me.BelreVioTickets_Regular_RadioButton.AutoSize = True
        Me.BelreVioTickets_Regular_RadioButton.Location = New System.Drawing.Point(12, 55)
        Me.BelreVioTickets_Regular_RadioButton.Name = "BelreVioTickets_Regular_RadioButton"
        Me.TicketsGroupBox.Controls.Add(Me.BelreVioTickets_Regular_RadioButton)
        '
        'OtherTickets_Regular_RadioButton
        '
        Me.OtherTickets_Regular_RadioButton.Text = "Other tickets"
        Me.OtherTickets_Regular_RadioButton.AutoSize = True
        Me.OtherTickets_Regular_RadioButton.Location = New System.Drawing.Point(12, 85)
        Me.OtherTickets_Regular_RadioButton.Name = "OtherTickets_Regular_RadioButton"
        Me.TicketsGroupBox.Controls.Add(Me.OtherTickets_Regular_RadioButton)
        '
        'ColoursGroupBox
        '
        Me.ColoursGroupBox.Text = "Background colours (right-click the caller to change)"
        Me.ColoursGroupBox.Location = New System.Drawing.Point(12, 180)
        Me.ColoursGroupBox.Size = New System.Drawing.Size(400, 90)
        Me.ColoursGroupBox.Name = "ColoursGroupBox"
        Me.OptionsTabPage.Controls.Add(Me.ColoursGroupBox)
        '
        'OptionsPictureBox
        '
        Me.OptionsPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OptionsPictureBox.Location = New System.Drawing.Point(12, 25)
        Me.OptionsPictureBox.Size = New System.Drawing.Size(80, 50)
        Me.OptionsPictureBox.Name = "OptionsPictureBox"
        Me.ColoursGroupBox.Controls.Add(Me.OptionsPictureBox)
        '
        'PrimaryScreenLabel
        '
        Me.PrimaryScreenLabel.Text = "Primary screen"
        Me.PrimaryScreenLabel.AutoSize = True
        Me.PrimaryScreenLabel.Location = New System.Drawing.Point(100, 40)
        Me.PrimaryScreenLabel.Name = "PrimaryScreenLabel"
        Me.ColoursGroupBox.Controls.Add(Me.PrimaryScreenLabel)
        '
        'DualDisplayPictureBox
        '
        Me.DualDisplayPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DualDisplayPictureBox.Location = New System.Drawing.Point(200, 25)
        Me.DualDisplayPictureBox.Size = New System.Drawing.Size(80, 50)
        Me.DualDisplayPictureBox.Name = "DualDisplayPictureBox"
        Me.ColoursGroupBox.Controls.Add(Me.DualDisplayPictureBox)
        '
        'SecondaryScreenLabel
        '
        Me.SecondaryScreenLabel.Text = "Secondary screen"
        Me.SecondaryScreenLabel.AutoSize = True
        Me.SecondaryScreenLabel.Location = New System.Drawing.Point(288, 40)
        Me.SecondaryScreenLabel.Name = "SecondaryScreenLabel"
        Me.ColoursGroupBox.Controls.Add(Me.SecondaryScreenLabel)
        '
        'RegularLayoutsGroupBox
        '
        Me.RegularLayoutsGroupBox.Text = "Regular bingo layouts"
        Me.RegularLayoutsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.RegularLayoutsGroupBox.Size = New System.Drawing.Size(300, 300)
        Me.RegularLayoutsGroupBox.Name = "RegularLayoutsGroupBox"
        Me.LayoutsTabPage.Controls.Add(Me.RegularLayoutsGroupBox)
        '
        'RegularLayoutsPanel
        '
        Me.RegularLayoutsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RegularLayoutsPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.RegularLayoutsPanel.AutoScroll = True
        Me.RegularLayoutsPanel.Name = "RegularLayoutsPanel"
        Me.RegularLayoutsGroupBox.Controls.Add(Me.RegularLayoutsPanel)
        '
        'QuickLayoutsGroupBox
        '
        Me.QuickLayoutsGroupBox.Text = "Quick bingo layouts"
        Me.QuickLayoutsGroupBox.Location = New System.Drawing.Point(330, 12)
        Me.QuickLayoutsGroupBox.Size = New System.Drawing.Size(300, 300)
        Me.QuickLayoutsGroupBox.Name = "QuickLayoutsGroupBox"
        Me.LayoutsTabPage.Controls.Add(Me.QuickLayoutsGroupBox)
        '
        'QuickLayoutsPanel
        '
        Me.QuickLayoutsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuickLayoutsPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.QuickLayoutsPanel.AutoScroll = True
        Me.QuickLayoutsPanel.Name = "QuickLayoutsPanel"
        Me.QuickLayoutsGroupBox.Controls.Add(Me.QuickLayoutsPanel)
        '
        'COMPortsLabel
        '
        Me.COMPortsLabel.Text = "Serial port:"
        Me.COMPortsLabel.AutoSize = True
        Me.COMPortsLabel.Location = New System.Drawing.Point(12, 15)
        Me.COMPortsLabel.Name = "COMPortsLabel"
        Me.RemoteTabPage.Controls.Add(Me.COMPortsLabel)
        '
        'COMPortsComboBox
        '
        Me.COMPortsComboBox.Location = New System.Drawing.Point(100, 12)
        Me.COMPortsComboBox.Size = New System.Drawing.Size(200, 24)
        Me.COMPortsComboBox.Name = "COMPortsComboBox"
        Me.RemoteTabPage.Controls.Add(Me.COMPortsComboBox)
        '
        'BluetoothLogTextBox
        '
        Me.BluetoothLogTextBox.Multiline = True
        Me.BluetoothLogTextBox.ReadOnly = True
        Me.BluetoothLogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BluetoothLogTextBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BluetoothLogTextBox.Location = New System.Drawing.Point(12, 45)
        Me.BluetoothLogTextBox.Size = New System.Drawing.Size(900, 300)
        Me.BluetoothLogTextBox.Name = "BluetoothLogTextBox"
        Me.RemoteTabPage.Controls.Add(Me.BluetoothLogTextBox)
        '
        'ButtonsTableLayoutPanel
        '
        Me.ButtonsTableLayoutPanel.AutoSize = True
        Me.ButtonsTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsTableLayoutPanel.ColumnCount = 11
        Me.ButtonsTableLayoutPanel.RowCount = 1
        Me.ButtonsTableLayoutPanel.Name = "ButtonsTableLayoutPanel"
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'AddGameButton
        '
        Me.AddGameButton.Text = "Add Game"
        Me.AddGameButton.AutoSize = True
        Me.AddGameButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddGameButton.UseVisualStyleBackColor = True
        Me.AddGameButton.Name = "AddGameButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.AddGameButton, 0, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'CallBingoButton
        '
        Me.CallBingoButton.Text = "Call Bingo"
        Me.CallBingoButton.AutoSize = True
        Me.CallBingoButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CallBingoButton.UseVisualStyleBackColor = True
        Me.CallBingoButton.Name = "CallBingoButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.CallBingoButton, 1, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'ResumeGameButton
        '
        Me.ResumeGameButton.Text = "Resume Last Game"
        Me.ResumeGameButton.AutoSize = True
        Me.ResumeGameButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResumeGameButton.UseVisualStyleBackColor = True
        Me.ResumeGameButton.Name = "ResumeGameButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.ResumeGameButton, 2, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'SetupWizardButton
        '
        Me.SetupWizardButton.Text = "Setup Wizard"
        Me.SetupWizardButton.AutoSize = True
        Me.SetupWizardButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SetupWizardButton.UseVisualStyleBackColor = True
        Me.SetupWizardButton.Name = "SetupWizardButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.SetupWizardButton, 3, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'WhatsNewButton
        '
        Me.WhatsNewButton.Text = "What's New"
        Me.WhatsNewButton.AutoSize = True
        Me.WhatsNewButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WhatsNewButton.UseVisualStyleBackColor = True
        Me.WhatsNewButton.Name = "WhatsNewButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.WhatsNewButton, 4, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'TopUpButton
        '
        Me.TopUpButton.Text = "Top Up"
        Me.TopUpButton.AutoSize = True
        Me.TopUpButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopUpButton.UseVisualStyleBackColor = True
        Me.TopUpButton.Name = "TopUpButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.TopUpButton, 5, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'FlyerSettings_Print_Button
        '
        Me.FlyerSettings_Print_Button.Text = "Print Flyer"
        Me.FlyerSettings_Print_Button.AutoSize = True
        Me.FlyerSettings_Print_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyerSettings_Print_Button.UseVisualStyleBackColor = True
        Me.FlyerSettings_Print_Button.Name = "FlyerSettings_Print_Button"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.FlyerSettings_Print_Button, 6, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'CameraScannerButton
        '
        Me.CameraScannerButton.Text = "Camera Scanner"
        Me.CameraScannerButton.AutoSize = True
        Me.CameraScannerButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CameraScannerButton.UseVisualStyleBackColor = True
        Me.CameraScannerButton.Name = "CameraScannerButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.CameraScannerButton, 7, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'HandheldScannerButton
        '
        Me.HandheldScannerButton.Text = "Handheld Scanner"
        Me.HandheldScannerButton.AutoSize = True
        Me.HandheldScannerButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HandheldScannerButton.UseVisualStyleBackColor = True
        Me.HandheldScannerButton.Name = "HandheldScannerButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.HandheldScannerButton, 8, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'OpenComPortsButton
        '
        Me.OpenComPortsButton.Text = "Open Port"
        Me.OpenComPortsButton.AutoSize = True
        Me.OpenComPortsButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenComPortsButton.UseVisualStyleBackColor = True
        Me.OpenComPortsButton.Name = "OpenComPortsButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.OpenComPortsButton, 9, 0)
        Me.ButtonsTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.09!))
        '
        'CloseComPortsButton
        '
        Me.CloseComPortsButton.Text = "Close Port"
        Me.CloseComPortsButton.AutoSize = True
        Me.CloseComPortsButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CloseComPortsButton.UseVisualStyleBackColor = True
        Me.CloseComPortsButton.Name = "CloseComPortsButton"
        Me.ButtonsTableLayoutPanel.Controls.Add(Me.CloseComPortsButton, 10, 0)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 640)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.ButtonsTableLayoutPanel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DalreLio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents SessionTabPage As TabPage
    Friend WithEvents OptionsTabPage As TabPage
    Friend WithEvents LayoutsTabPage As TabPage
    Friend WithEvents RemoteTabPage As TabPage
    Friend WithEvents SessionManagerTableLayoutPanel As TableLayoutPanel
    Friend WithEvents SessionManagerHeaderTableLayoutPanel As TableLayoutPanel
    Friend WithEvents CallerOptionsGroupBox As GroupBox
    Friend WithEvents UseBlowerCheckBox As CheckBox
    Friend WithEvents HistoryRibbonCheckBox As CheckBox
    Friend WithEvents FlashBoardGroupBox As GroupBox
    Friend WithEvents Grid10x9RadioButton As RadioButton
    Friend WithEvents Grid15x6RadioButton As RadioButton
    Friend WithEvents Grid9x10RadioButton As RadioButton
    Friend WithEvents Grid6x15RadioButton As RadioButton
    Friend WithEvents TicketsGroupBox As GroupBox
    Friend WithEvents SoftwarePrintedTickets_Regular_RadioButton As RadioButton
    Friend WithEvents BelreVioTickets_Regular_RadioButton As RadioButton
    Friend WithEvents OtherTickets_Regular_RadioButton As RadioButton
    Friend WithEvents ColoursGroupBox As GroupBox
    Friend WithEvents OptionsPictureBox As PictureBox
    Friend WithEvents PrimaryScreenLabel As Label
    Friend WithEvents DualDisplayPictureBox As PictureBox
    Friend WithEvents SecondaryScreenLabel As Label
    Friend WithEvents RegularLayoutsGroupBox As GroupBox
    Friend WithEvents RegularLayoutsPanel As FlowLayoutPanel
    Friend WithEvents QuickLayoutsGroupBox As GroupBox
    Friend WithEvents QuickLayoutsPanel As FlowLayoutPanel
    Friend WithEvents COMPortsLabel As Label
    Friend WithEvents COMPortsComboBox As ComboBox
    Friend WithEvents BluetoothLogTextBox As TextBox
    Friend WithEvents ButtonsTableLayoutPanel As TableLayoutPanel
    Friend WithEvents AddGameButton As Button
    Friend WithEvents CallBingoButton As Button
    Friend WithEvents ResumeGameButton As Button
    Friend WithEvents SetupWizardButton As Button
    Friend WithEvents WhatsNewButton As Button
    Friend WithEvents TopUpButton As Button
    Friend WithEvents FlyerSettings_Print_Button As Button
    Friend WithEvents CameraScannerButton As Button
    Friend WithEvents HandheldScannerButton As Button
    Friend WithEvents OpenComPortsButton As Button
    Friend WithEvents CloseComPortsButton As Button
    Friend WithEvents MainToolTip As ToolTip
End Class
