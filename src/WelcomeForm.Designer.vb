<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WelcomeForm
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
        Me.WelcomeProceedButton = New System.Windows.Forms.Button()
        Me.WelcomeRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.WelcomeIUnderstandCheckBox = New System.Windows.Forms.CheckBox()
        Me.QuitButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WelcomeProceedButton
        '
        Me.WelcomeProceedButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.WelcomeProceedButton.AutoSize = True
        Me.WelcomeProceedButton.Enabled = False
        Me.WelcomeProceedButton.Location = New System.Drawing.Point(455, 573)
        Me.WelcomeProceedButton.Name = "WelcomeProceedButton"
        Me.WelcomeProceedButton.Size = New System.Drawing.Size(75, 26)
        Me.WelcomeProceedButton.TabIndex = 0
        Me.WelcomeProceedButton.Text = "Continue"
        Me.WelcomeProceedButton.UseVisualStyleBackColor = True
        '
        'WelcomeRichTextBox
        '
        Me.WelcomeRichTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WelcomeRichTextBox.BackColor = System.Drawing.Color.White
        Me.WelcomeRichTextBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WelcomeRichTextBox.ForeColor = System.Drawing.Color.Black
        Me.WelcomeRichTextBox.Location = New System.Drawing.Point(12, 12)
        Me.WelcomeRichTextBox.Name = "WelcomeRichTextBox"
        Me.WelcomeRichTextBox.ReadOnly = True
        Me.WelcomeRichTextBox.Size = New System.Drawing.Size(960, 542)
        Me.WelcomeRichTextBox.TabIndex = 1
        Me.WelcomeRichTextBox.Text = ""
        '
        'WelcomeIUnderstandCheckBox
        '
        Me.WelcomeIUnderstandCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WelcomeIUnderstandCheckBox.AutoSize = True
        Me.WelcomeIUnderstandCheckBox.Location = New System.Drawing.Point(12, 577)
        Me.WelcomeIUnderstandCheckBox.Name = "WelcomeIUnderstandCheckBox"
        Me.WelcomeIUnderstandCheckBox.Size = New System.Drawing.Size(327, 20)
        Me.WelcomeIUnderstandCheckBox.TabIndex = 2
        Me.WelcomeIUnderstandCheckBox.Text = "I have read, understand and agree to all of the above"
        Me.WelcomeIUnderstandCheckBox.UseVisualStyleBackColor = True
        '
        'QuitButton
        '
        Me.QuitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuitButton.AutoSize = True
        Me.QuitButton.Location = New System.Drawing.Point(926, 573)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(46, 26)
        Me.QuitButton.TabIndex = 3
        Me.QuitButton.Text = "Quit"
        Me.QuitButton.UseVisualStyleBackColor = True
        '
        'WelcomeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 611)
        Me.ControlBox = False
        Me.Controls.Add(Me.QuitButton)
        Me.Controls.Add(Me.WelcomeIUnderstandCheckBox)
        Me.Controls.Add(Me.WelcomeRichTextBox)
        Me.Controls.Add(Me.WelcomeProceedButton)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(820, 600)
        Me.Name = "WelcomeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WelcomeProceedButton As Button
    Friend WithEvents WelcomeRichTextBox As RichTextBox
    Friend WithEvents WelcomeIUnderstandCheckBox As CheckBox
    Friend WithEvents QuitButton As Button
End Class
