<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TopUpForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopUpForm))
        Me.TopUpCloseButton = New System.Windows.Forms.Button()
        Me.TopUpTitleLabel = New System.Windows.Forms.Label()
        Me.PurchaseTopUpTextBox = New System.Windows.Forms.TextBox()
        Me.Purchase1MonthTopUpButton = New System.Windows.Forms.Button()
        Me.Purchase3MonthTopUpButton = New System.Windows.Forms.Button()
        Me.Purchase6MonthTopUpButton = New System.Windows.Forms.Button()
        Me.Purchase1YearTopUpButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TopUpCloseButton
        '
        Me.TopUpCloseButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TopUpCloseButton.AutoSize = True
        Me.TopUpCloseButton.Location = New System.Drawing.Point(355, 478)
        Me.TopUpCloseButton.Name = "TopUpCloseButton"
        Me.TopUpCloseButton.Size = New System.Drawing.Size(75, 26)
        Me.TopUpCloseButton.TabIndex = 4
        Me.TopUpCloseButton.Text = "Close"
        Me.TopUpCloseButton.UseVisualStyleBackColor = True
        '
        'TopUpTitleLabel
        '
        Me.TopUpTitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TopUpTitleLabel.BackColor = System.Drawing.Color.Gainsboro
        Me.TopUpTitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopUpTitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopUpTitleLabel.Image = My.Resources.Resources.TitleLabelImage64x64
        Me.TopUpTitleLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TopUpTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TopUpTitleLabel.Name = "TopUpTitleLabel"
        Me.TopUpTitleLabel.Size = New System.Drawing.Size(784, 64)
        Me.TopUpTitleLabel.TabIndex = 5
        Me.TopUpTitleLabel.Text = "Purchase a top-up to extend your registration"
        Me.TopUpTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PurchaseTopUpTextBox
        '
        Me.PurchaseTopUpTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PurchaseTopUpTextBox.BackColor = System.Drawing.Color.White
        Me.PurchaseTopUpTextBox.Location = New System.Drawing.Point(12, 67)
        Me.PurchaseTopUpTextBox.Multiline = True
        Me.PurchaseTopUpTextBox.Name = "PurchaseTopUpTextBox"
        Me.PurchaseTopUpTextBox.ReadOnly = True
        Me.PurchaseTopUpTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PurchaseTopUpTextBox.Size = New System.Drawing.Size(760, 270)
        Me.PurchaseTopUpTextBox.TabIndex = 6
        Me.PurchaseTopUpTextBox.Text = resources.GetString("PurchaseTopUpTextBox.Text")
        '
        'Purchase1MonthTopUpButton
        '
        Me.Purchase1MonthTopUpButton.Location = New System.Drawing.Point(287, 343)
        Me.Purchase1MonthTopUpButton.Name = "Purchase1MonthTopUpButton"
        Me.Purchase1MonthTopUpButton.Size = New System.Drawing.Size(211, 26)
        Me.Purchase1MonthTopUpButton.TabIndex = 7
        Me.Purchase1MonthTopUpButton.Text = "Purchase 1 Month Top-Up £2.00"
        Me.Purchase1MonthTopUpButton.UseVisualStyleBackColor = True
        '
        'Purchase3MonthTopUpButton
        '
        Me.Purchase3MonthTopUpButton.Location = New System.Drawing.Point(287, 375)
        Me.Purchase3MonthTopUpButton.Name = "Purchase3MonthTopUpButton"
        Me.Purchase3MonthTopUpButton.Size = New System.Drawing.Size(211, 26)
        Me.Purchase3MonthTopUpButton.TabIndex = 8
        Me.Purchase3MonthTopUpButton.Text = "Purchase 3 Months Top-Up £4.00"
        Me.Purchase3MonthTopUpButton.UseVisualStyleBackColor = True
        '
        'Purchase6MonthTopUpButton
        '
        Me.Purchase6MonthTopUpButton.Location = New System.Drawing.Point(287, 407)
        Me.Purchase6MonthTopUpButton.Name = "Purchase6MonthTopUpButton"
        Me.Purchase6MonthTopUpButton.Size = New System.Drawing.Size(211, 26)
        Me.Purchase6MonthTopUpButton.TabIndex = 9
        Me.Purchase6MonthTopUpButton.Text = "Purchase 6 Months Top-Up £7.00"
        Me.Purchase6MonthTopUpButton.UseVisualStyleBackColor = True
        '
        'Purchase1YearTopUpButton
        '
        Me.Purchase1YearTopUpButton.Location = New System.Drawing.Point(287, 439)
        Me.Purchase1YearTopUpButton.Name = "Purchase1YearTopUpButton"
        Me.Purchase1YearTopUpButton.Size = New System.Drawing.Size(211, 26)
        Me.Purchase1YearTopUpButton.TabIndex = 10
        Me.Purchase1YearTopUpButton.Text = "Purchase 1 Year Top-Up £11.00"
        Me.Purchase1YearTopUpButton.UseVisualStyleBackColor = True
        '
        'TopUpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 516)
        Me.ControlBox = False
        Me.Controls.Add(Me.Purchase1YearTopUpButton)
        Me.Controls.Add(Me.Purchase6MonthTopUpButton)
        Me.Controls.Add(Me.Purchase3MonthTopUpButton)
        Me.Controls.Add(Me.Purchase1MonthTopUpButton)
        Me.Controls.Add(Me.PurchaseTopUpTextBox)
        Me.Controls.Add(Me.TopUpTitleLabel)
        Me.Controls.Add(Me.TopUpCloseButton)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(460, 300)
        Me.Name = "TopUpForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase a Top-Up"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TopUpCloseButton As System.Windows.Forms.Button
    Friend WithEvents TopUpTitleLabel As Label
    Friend WithEvents PurchaseTopUpTextBox As TextBox
    Friend WithEvents Purchase1MonthTopUpButton As Button
    Friend WithEvents Purchase3MonthTopUpButton As Button
    Friend WithEvents Purchase6MonthTopUpButton As Button
    Friend WithEvents Purchase1YearTopUpButton As Button
End Class
