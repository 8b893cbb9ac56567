<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupWizard))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.QuestionLabel = New System.Windows.Forms.Label()
        Me.StepGroupBox = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Question1Panel = New System.Windows.Forms.Panel()
        Me.PickNumbersOtherEquipmentRadioButton = New System.Windows.Forms.RadioButton()
        Me.PickNumbersSoftwareRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Question2Panel = New System.Windows.Forms.Panel()
        Me.FlashbaordDisplayCheckingOnlyRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlashboardDisplayAlwaysRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlashboardDisplay6x15RadioButton = New System.Windows.Forms.RadioButton()
        Me.FlashboardDisplay9x10RadioButton = New System.Windows.Forms.RadioButton()
        Me.FlashboardDisplay15x6RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlashboardDisplay10x9RadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HideCallingSpeedRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ShowCallingSpeedRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.HideBingoLingoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ShowBingoLingoRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DalreLioTicketsRadioButton = New System.Windows.Forms.RadioButton()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.OtherTicketsRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SoftwarePrintedTicketsRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LateClaimsNotAllowedRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LateClaimsAllowedRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SpeechNoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SpeechYesRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CurrentNumberFlashingNoRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CurrentNumberFlashingYesRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.EnablePrizeMoneyRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DisablePrizeMoneyRadioButton = New System.Windows.Forms.RadioButton()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ExitWizardButton = New System.Windows.Forms.Button()
        Me.StepGroupBox.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Question1Panel.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Question2Panel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.BackColor = System.Drawing.Color.Gainsboro
        Me.TitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Image = Global.DalreLio.My.Resources.Resources.TitleLabelImage64x64
        Me.TitleLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(758, 64)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Lee's Bingo Setup Wizard"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackButton
        '
        Me.BackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BackButton.AutoSize = True
        Me.BackButton.Location = New System.Drawing.Point(27, 434)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 26)
        Me.BackButton.TabIndex = 1
        Me.BackButton.Text = "Back"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NextButton.AutoSize = True
        Me.NextButton.Location = New System.Drawing.Point(108, 434)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 26)
        Me.NextButton.TabIndex = 2
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'QuestionLabel
        '
        Me.QuestionLabel.AutoSize = True
        Me.QuestionLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionLabel.Location = New System.Drawing.Point(3, 3)
        Me.QuestionLabel.Name = "QuestionLabel"
        Me.QuestionLabel.Size = New System.Drawing.Size(343, 16)
        Me.QuestionLabel.TabIndex = 3
        Me.QuestionLabel.Text = "When playing bingo how do you pick the numbers ? "
        '
        'StepGroupBox
        '
        Me.StepGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StepGroupBox.Controls.Add(Me.TabControl1)
        Me.StepGroupBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepGroupBox.Location = New System.Drawing.Point(12, 67)
        Me.StepGroupBox.Name = "StepGroupBox"
        Me.StepGroupBox.Size = New System.Drawing.Size(734, 361)
        Me.StepGroupBox.TabIndex = 4
        Me.StepGroupBox.TabStop = False
        Me.StepGroupBox.Text = "Step 1 of"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(26, 24)
        Me.TabControl1.Location = New System.Drawing.Point(6, 21)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(722, 337)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.Question1Panel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(714, 305)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Question1Panel
        '
        Me.Question1Panel.Controls.Add(Me.PickNumbersOtherEquipmentRadioButton)
        Me.Question1Panel.Controls.Add(Me.QuestionLabel)
        Me.Question1Panel.Controls.Add(Me.PickNumbersSoftwareRadioButton)
        Me.Question1Panel.Location = New System.Drawing.Point(6, 6)
        Me.Question1Panel.Name = "Question1Panel"
        Me.Question1Panel.Size = New System.Drawing.Size(700, 100)
        Me.Question1Panel.TabIndex = 4
        '
        'PickNumbersOtherEquipmentRadioButton
        '
        Me.PickNumbersOtherEquipmentRadioButton.AutoSize = True
        Me.PickNumbersOtherEquipmentRadioButton.Location = New System.Drawing.Point(12, 48)
        Me.PickNumbersOtherEquipmentRadioButton.Name = "PickNumbersOtherEquipmentRadioButton"
        Me.PickNumbersOtherEquipmentRadioButton.Size = New System.Drawing.Size(452, 36)
        Me.PickNumbersOtherEquipmentRadioButton.TabIndex = 3
        Me.PickNumbersOtherEquipmentRadioButton.Text = "I want to use other equipment to pick the numbers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(this could be a bingo machine, a cage o" & _
            "r numbers drawn from a bag etc.)"
        Me.PickNumbersOtherEquipmentRadioButton.UseVisualStyleBackColor = True
        '
        'PickNumbersSoftwareRadioButton
        '
        Me.PickNumbersSoftwareRadioButton.AutoSize = True
        Me.PickNumbersSoftwareRadioButton.Checked = True
        Me.PickNumbersSoftwareRadioButton.Location = New System.Drawing.Point(12, 22)
        Me.PickNumbersSoftwareRadioButton.Name = "PickNumbersSoftwareRadioButton"
        Me.PickNumbersSoftwareRadioButton.Size = New System.Drawing.Size(318, 20)
        Me.PickNumbersSoftwareRadioButton.TabIndex = 2
        Me.PickNumbersSoftwareRadioButton.TabStop = True
        Me.PickNumbersSoftwareRadioButton.Text = "I want the software to pick random numbers for me"
        Me.PickNumbersSoftwareRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage10.Controls.Add(Me.PictureBox5)
        Me.TabPage10.Controls.Add(Me.Question2Panel)
        Me.TabPage10.Location = New System.Drawing.Point(4, 28)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(714, 305)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "2"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = Global.DalreLio.My.Resources.Resources.RegularCaller_10x9flashboard_284x160
        Me.PictureBox5.Location = New System.Drawing.Point(213, 137)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 7
        Me.PictureBox5.TabStop = False
        '
        'Question2Panel
        '
        Me.Question2Panel.Controls.Add(Me.FlashbaordDisplayCheckingOnlyRadioButton)
        Me.Question2Panel.Controls.Add(Me.Label1)
        Me.Question2Panel.Controls.Add(Me.FlashboardDisplayAlwaysRadioButton)
        Me.Question2Panel.Location = New System.Drawing.Point(6, 6)
        Me.Question2Panel.Name = "Question2Panel"
        Me.Question2Panel.Size = New System.Drawing.Size(700, 122)
        Me.Question2Panel.TabIndex = 6
        '
        'FlashbaordDisplayCheckingOnlyRadioButton
        '
        Me.FlashbaordDisplayCheckingOnlyRadioButton.AutoSize = True
        Me.FlashbaordDisplayCheckingOnlyRadioButton.Location = New System.Drawing.Point(12, 80)
        Me.FlashbaordDisplayCheckingOnlyRadioButton.Name = "FlashbaordDisplayCheckingOnlyRadioButton"
        Me.FlashbaordDisplayCheckingOnlyRadioButton.Size = New System.Drawing.Size(323, 36)
        Me.FlashbaordDisplayCheckingOnlyRadioButton.TabIndex = 3
        Me.FlashbaordDisplayCheckingOnlyRadioButton.Text = "I only want to see it when checking a winning ticket" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(the current number will use a very large font s" & _
            "ize)"
        Me.FlashbaordDisplayCheckingOnlyRadioButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(424, 32)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "When do you want the ""Flashboard"" shown ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(the flashboard shows which numb" & _
            "ers have/have not been called)"
        '
        'FlashboardDisplayAlwaysRadioButton
        '
        Me.FlashboardDisplayAlwaysRadioButton.AutoSize = True
        Me.FlashboardDisplayAlwaysRadioButton.Checked = True
        Me.FlashboardDisplayAlwaysRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.FlashboardDisplayAlwaysRadioButton.Name = "FlashboardDisplayAlwaysRadioButton"
        Me.FlashboardDisplayAlwaysRadioButton.Size = New System.Drawing.Size(387, 36)
        Me.FlashboardDisplayAlwaysRadioButton.TabIndex = 2
        Me.FlashboardDisplayAlwaysRadioButton.TabStop = True
        Me.FlashboardDisplayAlwaysRadioButton.Text = "I want to see it at all times" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(the current number will be displayed using a smal" & _
            "ler font size)"
        Me.FlashboardDisplayAlwaysRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(714, 305)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "3"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.FlashboardDisplay6x15RadioButton)
        Me.Panel1.Controls.Add(Me.FlashboardDisplay9x10RadioButton)
        Me.Panel1.Controls.Add(Me.FlashboardDisplay15x6RadioButton)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.FlashboardDisplay10x9RadioButton)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(700, 222)
        Me.Panel1.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.DalreLio.My.Resources.Resources.RegularCaller_10x9flashboard_284x160
        Me.PictureBox1.Location = New System.Drawing.Point(411, 48)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'FlashboardDisplay6x15RadioButton
        '
        Me.FlashboardDisplay6x15RadioButton.AutoSize = True
        Me.FlashboardDisplay6x15RadioButton.Location = New System.Drawing.Point(12, 164)
        Me.FlashboardDisplay6x15RadioButton.Name = "FlashboardDisplay6x15RadioButton"
        Me.FlashboardDisplay6x15RadioButton.Size = New System.Drawing.Size(284, 36)
        Me.FlashboardDisplay6x15RadioButton.TabIndex = 5
        Me.FlashboardDisplay6x15RadioButton.Text = "I want it 6 numbers wide by 15 numbers high" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(located on the left hand sid" & _
            "e)"
        Me.FlashboardDisplay6x15RadioButton.UseVisualStyleBackColor = True
        '
        'FlashboardDisplay9x10RadioButton
        '
        Me.FlashboardDisplay9x10RadioButton.AutoSize = True
        Me.FlashboardDisplay9x10RadioButton.Location = New System.Drawing.Point(12, 122)
        Me.FlashboardDisplay9x10RadioButton.Name = "FlashboardDisplay9x10RadioButton"
        Me.FlashboardDisplay9x10RadioButton.Size = New System.Drawing.Size(284, 36)
        Me.FlashboardDisplay9x10RadioButton.TabIndex = 4
        Me.FlashboardDisplay9x10RadioButton.Text = "I want it 9 numbers wide by 10 numbers high" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(located on the left hand sid" & _
            "e)"
        Me.FlashboardDisplay9x10RadioButton.UseVisualStyleBackColor = True
        '
        'FlashboardDisplay15x6RadioButton
        '
        Me.FlashboardDisplay15x6RadioButton.AutoSize = True
        Me.FlashboardDisplay15x6RadioButton.Location = New System.Drawing.Point(12, 80)
        Me.FlashboardDisplay15x6RadioButton.Name = "FlashboardDisplay15x6RadioButton"
        Me.FlashboardDisplay15x6RadioButton.Size = New System.Drawing.Size(284, 36)
        Me.FlashboardDisplay15x6RadioButton.TabIndex = 3
        Me.FlashboardDisplay15x6RadioButton.Text = "I want it 15 numbers wide by 6 numbers high" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(located at the bottom of the scr" & _
            "een)"
        Me.FlashboardDisplay15x6RadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(625, 32)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "How do you want the ""Flashboard"" displayed ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(it's always displayed when the g" & _
            "ame is stopped and this setting only applies to 90 number bingo)"
        '
        'FlashboardDisplay10x9RadioButton
        '
        Me.FlashboardDisplay10x9RadioButton.AutoSize = True
        Me.FlashboardDisplay10x9RadioButton.Checked = True
        Me.FlashboardDisplay10x9RadioButton.Location = New System.Drawing.Point(12, 38)
        Me.FlashboardDisplay10x9RadioButton.Name = "FlashboardDisplay10x9RadioButton"
        Me.FlashboardDisplay10x9RadioButton.Size = New System.Drawing.Size(284, 36)
        Me.FlashboardDisplay10x9RadioButton.TabIndex = 2
        Me.FlashboardDisplay10x9RadioButton.TabStop = True
        Me.FlashboardDisplay10x9RadioButton.Text = "I want it 10 numbers wide by 9 numbers high" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(located at the bottom of the scre" & _
            "en)"
        Me.FlashboardDisplay10x9RadioButton.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.PictureBox2)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(714, 305)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "4"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = Global.DalreLio.My.Resources.Resources.RegularCaller_15x6flashboard_FAWN_284x160
        Me.PictureBox2.Location = New System.Drawing.Point(213, 134)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.HideCallingSpeedRadioButton)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.ShowCallingSpeedRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(700, 122)
        Me.Panel2.TabIndex = 5
        '
        'HideCallingSpeedRadioButton
        '
        Me.HideCallingSpeedRadioButton.AutoSize = True
        Me.HideCallingSpeedRadioButton.Location = New System.Drawing.Point(12, 80)
        Me.HideCallingSpeedRadioButton.Name = "HideCallingSpeedRadioButton"
        Me.HideCallingSpeedRadioButton.Size = New System.Drawing.Size(340, 36)
        Me.HideCallingSpeedRadioButton.TabIndex = 3
        Me.HideCallingSpeedRadioButton.Text = "No" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(calling speed can be adjusted with the keyboard only)"
        Me.HideCallingSpeedRadioButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(649, 32)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Do you want the ""Calling Speed and Game Pacer"" to be shown on screen ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "(this shows you how fast the numbers are generated/called and is displayed in the " & _
            "bottom left corner)"
        '
        'ShowCallingSpeedRadioButton
        '
        Me.ShowCallingSpeedRadioButton.AutoSize = True
        Me.ShowCallingSpeedRadioButton.Checked = True
        Me.ShowCallingSpeedRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.ShowCallingSpeedRadioButton.Name = "ShowCallingSpeedRadioButton"
        Me.ShowCallingSpeedRadioButton.Size = New System.Drawing.Size(378, 36)
        Me.ShowCallingSpeedRadioButton.TabIndex = 2
        Me.ShowCallingSpeedRadioButton.TabStop = True
        Me.ShowCallingSpeedRadioButton.Text = "Yes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(calling speed can be adjusted using" & _
            " the mouse or keyboard)"
        Me.ShowCallingSpeedRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage4.Controls.Add(Me.PictureBox3)
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(714, 305)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "5"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = Global.DalreLio.My.Resources.Resources.RegularCaller_15x6flashboard_FAWN_284x160
        Me.PictureBox3.Location = New System.Drawing.Point(213, 112)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.HideBingoLingoRadioButton)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.ShowBingoLingoRadioButton)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(700, 100)
        Me.Panel3.TabIndex = 6
        '
        'HideBingoLingoRadioButton
        '
        Me.HideBingoLingoRadioButton.AutoSize = True
        Me.HideBingoLingoRadioButton.Location = New System.Drawing.Point(12, 64)
        Me.HideBingoLingoRadioButton.Name = "HideBingoLingoRadioButton"
        Me.HideBingoLingoRadioButton.Size = New System.Drawing.Size(42, 20)
        Me.HideBingoLingoRadioButton.TabIndex = 3
        Me.HideBingoLingoRadioButton.Text = "No"
        Me.HideBingoLingoRadioButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(390, 32)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Do you want ""Bingo Lingo"" to be shown on the screen ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(such as Two Little Ducks, Lege" & _
            "s Eleven, Top of the Shop etc.)"
        '
        'ShowBingoLingoRadioButton
        '
        Me.ShowBingoLingoRadioButton.AutoSize = True
        Me.ShowBingoLingoRadioButton.Checked = True
        Me.ShowBingoLingoRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.ShowBingoLingoRadioButton.Name = "ShowBingoLingoRadioButton"
        Me.ShowBingoLingoRadioButton.Size = New System.Drawing.Size(48, 20)
        Me.ShowBingoLingoRadioButton.TabIndex = 2
        Me.ShowBingoLingoRadioButton.TabStop = True
        Me.ShowBingoLingoRadioButton.Text = "Yes"
        Me.ShowBingoLingoRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 28)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(714, 305)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "6"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DalreLioTicketsRadioButton)
        Me.Panel4.Controls.Add(Me.PrintButton)
        Me.Panel4.Controls.Add(Me.OtherTicketsRadioButton)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.SoftwarePrintedTicketsRadioButton)
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(700, 152)
        Me.Panel4.TabIndex = 5
        '
        'DalreLioTicketsRadioButton
        '
        Me.DalreLioTicketsRadioButton.AutoSize = True
        Me.DalreLioTicketsRadioButton.Location = New System.Drawing.Point(12, 64)
        Me.DalreLioTicketsRadioButton.Name = "DalreLioTicketsRadioButton"
        Me.DalreLioTicketsRadioButton.Size = New System.Drawing.Size(344, 36)
        Me.DalreLioTicketsRadioButton.TabIndex = 5
        Me.DalreLioTicketsRadioButton.Text = "I will be using tickets purchased from Lee's Bingo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(this will allow the software to" & _
            " verify the winning tickets)"
        Me.DalreLioTicketsRadioButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.AutoSize = True
        Me.PrintButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(585, 28)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(112, 25)
        Me.PrintButton.TabIndex = 4
        Me.PrintButton.Text = "Print Sample"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'OtherTicketsRadioButton
        '
        Me.OtherTicketsRadioButton.AutoSize = True
        Me.OtherTicketsRadioButton.Location = New System.Drawing.Point(12, 106)
        Me.OtherTicketsRadioButton.Name = "OtherTicketsRadioButton"
        Me.OtherTicketsRadioButton.Size = New System.Drawing.Size(573, 36)
        Me.OtherTicketsRadioButton.TabIndex = 3
        Me.OtherTicketsRadioButton.Text = "I will be using other tickets" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(winning tickets need to be manually verifie" & _
            "d by cross checking the numbers on the flashboard)"
        Me.OtherTicketsRadioButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(296, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "What sort of bingo tickets will you be using ? "
        '
        'SoftwarePrintedTicketsRadioButton
        '
        Me.SoftwarePrintedTicketsRadioButton.AutoSize = True
        Me.SoftwarePrintedTicketsRadioButton.Checked = True
        Me.SoftwarePrintedTicketsRadioButton.Location = New System.Drawing.Point(12, 22)
        Me.SoftwarePrintedTicketsRadioButton.Name = "SoftwarePrintedTicketsRadioButton"
        Me.SoftwarePrintedTicketsRadioButton.Size = New System.Drawing.Size(529, 36)
        Me.SoftwarePrintedTicketsRadioButton.TabIndex = 2
        Me.SoftwarePrintedTicketsRadioButton.TabStop = True
        Me.SoftwarePrintedTicketsRadioButton.Text = "I will be using tickets printed by this software (please click the button to print " & _
            "a sample)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(this will allow the software to verify the winning tickets)"
        Me.SoftwarePrintedTicketsRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage6.Controls.Add(Me.Panel5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 28)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(714, 305)
        Me.TabPage6.TabIndex = 8
        Me.TabPage6.Text = "7"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LateClaimsNotAllowedRadioButton)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.LateClaimsAllowedRadioButton)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(700, 122)
        Me.Panel5.TabIndex = 7
        '
        'LateClaimsNotAllowedRadioButton
        '
        Me.LateClaimsNotAllowedRadioButton.AutoSize = True
        Me.LateClaimsNotAllowedRadioButton.Location = New System.Drawing.Point(12, 80)
        Me.LateClaimsNotAllowedRadioButton.Name = "LateClaimsNotAllowedRadioButton"
        Me.LateClaimsNotAllowedRadioButton.Size = New System.Drawing.Size(371, 36)
        Me.LateClaimsNotAllowedRadioButton.TabIndex = 3
        Me.LateClaimsNotAllowedRadioButton.Text = "We take our bingo seriously and late claims are not allowed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(any late claims will b" & _
            "e counted as ""false calls"")"
        Me.LateClaimsNotAllowedRadioButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(421, 32)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "How strict are you about late claims ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(claiming bingo when t" & _
            "he next number is called is a ""late claim"")"
        '
        'LateClaimsAllowedRadioButton
        '
        Me.LateClaimsAllowedRadioButton.AutoSize = True
        Me.LateClaimsAllowedRadioButton.Checked = True
        Me.LateClaimsAllowedRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.LateClaimsAllowedRadioButton.Name = "LateClaimsAllowedRadioButton"
        Me.LateClaimsAllowedRadioButton.Size = New System.Drawing.Size(308, 36)
        Me.LateClaimsAllowedRadioButton.TabIndex = 2
        Me.LateClaimsAllowedRadioButton.TabStop = True
        Me.LateClaimsAllowedRadioButton.Text = "We only play for fun and late claims are allowed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(this is useful if children or " & _
            "beginners are playing)"
        Me.LateClaimsAllowedRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage7.Controls.Add(Me.Panel6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 28)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(714, 305)
        Me.TabPage7.TabIndex = 5
        Me.TabPage7.Text = "8"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SpeechNoRadioButton)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.SpeechYesRadioButton)
        Me.Panel6.Location = New System.Drawing.Point(6, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(700, 100)
        Me.Panel6.TabIndex = 7
        '
        'SpeechNoRadioButton
        '
        Me.SpeechNoRadioButton.AutoSize = True
        Me.SpeechNoRadioButton.Location = New System.Drawing.Point(12, 64)
        Me.SpeechNoRadioButton.Name = "SpeechNoRadioButton"
        Me.SpeechNoRadioButton.Size = New System.Drawing.Size(42, 20)
        Me.SpeechNoRadioButton.TabIndex = 3
        Me.SpeechNoRadioButton.Text = "No"
        Me.SpeechNoRadioButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(516, 32)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Do you want the current number spoken by the software ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(""Yes"" to use the defa" & _
            "ult voice file, ""No"" if you want to call the numbers yourself)"
        '
        'SpeechYesRadioButton
        '
        Me.SpeechYesRadioButton.AutoSize = True
        Me.SpeechYesRadioButton.Checked = True
        Me.SpeechYesRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.SpeechYesRadioButton.Name = "SpeechYesRadioButton"
        Me.SpeechYesRadioButton.Size = New System.Drawing.Size(48, 20)
        Me.SpeechYesRadioButton.TabIndex = 2
        Me.SpeechYesRadioButton.TabStop = True
        Me.SpeechYesRadioButton.Text = "Yes"
        Me.SpeechYesRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage8.Controls.Add(Me.PictureBox4)
        Me.TabPage8.Controls.Add(Me.Panel7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 28)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(714, 305)
        Me.TabPage8.TabIndex = 6
        Me.TabPage8.Text = "9"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = Global.DalreLio.My.Resources.Resources.RegularCaller_NotFlashing
        Me.PictureBox4.Location = New System.Drawing.Point(213, 112)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 9
        Me.PictureBox4.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.CurrentNumberFlashingNoRadioButton)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.CurrentNumberFlashingYesRadioButton)
        Me.Panel7.Location = New System.Drawing.Point(6, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(700, 100)
        Me.Panel7.TabIndex = 8
        '
        'CurrentNumberFlashingNoRadioButton
        '
        Me.CurrentNumberFlashingNoRadioButton.AutoSize = True
        Me.CurrentNumberFlashingNoRadioButton.Checked = True
        Me.CurrentNumberFlashingNoRadioButton.Location = New System.Drawing.Point(12, 64)
        Me.CurrentNumberFlashingNoRadioButton.Name = "CurrentNumberFlashingNoRadioButton"
        Me.CurrentNumberFlashingNoRadioButton.Size = New System.Drawing.Size(42, 20)
        Me.CurrentNumberFlashingNoRadioButton.TabIndex = 3
        Me.CurrentNumberFlashingNoRadioButton.TabStop = True
        Me.CurrentNumberFlashingNoRadioButton.Text = "No"
        Me.CurrentNumberFlashingNoRadioButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(638, 32)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "When the game is stopped do you want the current number (shown above the flashboa" & _
            "rd) to flash ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(""Yes"" for flashing on/off, ""No"" for static)"
        '
        'CurrentNumberFlashingYesRadioButton
        '
        Me.CurrentNumberFlashingYesRadioButton.AutoSize = True
        Me.CurrentNumberFlashingYesRadioButton.Location = New System.Drawing.Point(12, 38)
        Me.CurrentNumberFlashingYesRadioButton.Name = "CurrentNumberFlashingYesRadioButton"
        Me.CurrentNumberFlashingYesRadioButton.Size = New System.Drawing.Size(48, 20)
        Me.CurrentNumberFlashingYesRadioButton.TabIndex = 2
        Me.CurrentNumberFlashingYesRadioButton.Text = "Yes"
        Me.CurrentNumberFlashingYesRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage11.Controls.Add(Me.PictureBox6)
        Me.TabPage11.Controls.Add(Me.Panel8)
        Me.TabPage11.Location = New System.Drawing.Point(4, 28)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(714, 305)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "10"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Image = Global.DalreLio.My.Resources.Resources.PrizeMoney_284x160
        Me.PictureBox6.Location = New System.Drawing.Point(213, 112)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(286, 162)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 7
        Me.PictureBox6.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.EnablePrizeMoneyRadioButton)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.DisablePrizeMoneyRadioButton)
        Me.Panel8.Location = New System.Drawing.Point(6, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(700, 100)
        Me.Panel8.TabIndex = 6
        '
        'EnablePrizeMoneyRadioButton
        '
        Me.EnablePrizeMoneyRadioButton.AutoSize = True
        Me.EnablePrizeMoneyRadioButton.Checked = True
        Me.EnablePrizeMoneyRadioButton.Location = New System.Drawing.Point(12, 48)
        Me.EnablePrizeMoneyRadioButton.Name = "EnablePrizeMoneyRadioButton"
        Me.EnablePrizeMoneyRadioButton.Size = New System.Drawing.Size(493, 36)
        Me.EnablePrizeMoneyRadioButton.TabIndex = 3
        Me.EnablePrizeMoneyRadioButton.TabStop = True
        Me.EnablePrizeMoneyRadioButton.Text = "I do want prize money enabled/displayed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(prize money will be displayed on the cu" & _
            "rrent game label at the top of the screen)"
        Me.EnablePrizeMoneyRadioButton.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(242, 16)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Do you want Prize Money enabled ? "
        '
        'DisablePrizeMoneyRadioButton
        '
        Me.DisablePrizeMoneyRadioButton.AutoSize = True
        Me.DisablePrizeMoneyRadioButton.Location = New System.Drawing.Point(12, 22)
        Me.DisablePrizeMoneyRadioButton.Name = "DisablePrizeMoneyRadioButton"
        Me.DisablePrizeMoneyRadioButton.Size = New System.Drawing.Size(274, 20)
        Me.DisablePrizeMoneyRadioButton.TabIndex = 2
        Me.DisablePrizeMoneyRadioButton.Text = "I don't want prize money enabled/displayed"
        Me.DisablePrizeMoneyRadioButton.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage9.Controls.Add(Me.Label9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 28)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(714, 305)
        Me.TabPage9.TabIndex = 7
        Me.TabPage9.Text = "11"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(700, 294)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'ExitWizardButton
        '
        Me.ExitWizardButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitWizardButton.AutoSize = True
        Me.ExitWizardButton.Location = New System.Drawing.Point(638, 434)
        Me.ExitWizardButton.Name = "ExitWizardButton"
        Me.ExitWizardButton.Size = New System.Drawing.Size(108, 26)
        Me.ExitWizardButton.TabIndex = 5
        Me.ExitWizardButton.Text = "Exit the Wizard"
        Me.ExitWizardButton.UseVisualStyleBackColor = True
        '
        'SetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(758, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.ExitWizardButton)
        Me.Controls.Add(Me.StepGroupBox)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "SetupWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Wizard"
        Me.TopMost = True
        Me.StepGroupBox.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Question1Panel.ResumeLayout(False)
        Me.Question1Panel.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Question2Panel.ResumeLayout(False)
        Me.Question2Panel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents QuestionLabel As System.Windows.Forms.Label
    Friend WithEvents StepGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Question1Panel As System.Windows.Forms.Panel
    Friend WithEvents PickNumbersOtherEquipmentRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PickNumbersSoftwareRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExitWizardButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FlashboardDisplay15x6RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FlashboardDisplay10x9RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents HideCallingSpeedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ShowCallingSpeedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents HideBingoLingoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShowBingoLingoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents OtherTicketsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SoftwarePrintedTicketsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents SpeechNoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SpeechYesRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents CurrentNumberFlashingNoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CurrentNumberFlashingYesRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LateClaimsNotAllowedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LateClaimsAllowedRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DalreLioTicketsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents FlashboardDisplayAlwaysRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FlashbaordDisplayCheckingOnlyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Question2Panel As System.Windows.Forms.Panel
    Friend WithEvents FlashboardDisplay6x15RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents FlashboardDisplay9x10RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents EnablePrizeMoneyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DisablePrizeMoneyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
End Class
