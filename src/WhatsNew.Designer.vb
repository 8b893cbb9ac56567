<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WhatsNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatsNew))
        Me.WhatsNewTitleLabel = New System.Windows.Forms.Label()
        Me.WhatsNewDismissButton = New System.Windows.Forms.Button()
        Me.WhatsNewTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'WhatsNewTitleLabel
        '
        Me.WhatsNewTitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WhatsNewTitleLabel.BackColor = System.Drawing.Color.Gainsboro
        Me.WhatsNewTitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WhatsNewTitleLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WhatsNewTitleLabel.Image = My.Resources.Resources.TitleLabelImage64x64
        Me.WhatsNewTitleLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.WhatsNewTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.WhatsNewTitleLabel.Name = "WhatsNewTitleLabel"
        Me.WhatsNewTitleLabel.Size = New System.Drawing.Size(584, 64)
        Me.WhatsNewTitleLabel.TabIndex = 1
        Me.WhatsNewTitleLabel.Text = "What's new in this release..."
        Me.WhatsNewTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WhatsNewDismissButton
        '
        Me.WhatsNewDismissButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.WhatsNewDismissButton.AutoSize = True
        Me.WhatsNewDismissButton.Location = New System.Drawing.Point(255, 323)
        Me.WhatsNewDismissButton.Name = "WhatsNewDismissButton"
        Me.WhatsNewDismissButton.Size = New System.Drawing.Size(75, 26)
        Me.WhatsNewDismissButton.TabIndex = 3
        Me.WhatsNewDismissButton.Text = "Dismiss"
        Me.WhatsNewDismissButton.UseVisualStyleBackColor = True
        '
        'WhatsNewTextBox
        '
        Me.WhatsNewTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WhatsNewTextBox.BackColor = System.Drawing.Color.White
        Me.WhatsNewTextBox.Location = New System.Drawing.Point(12, 67)
        Me.WhatsNewTextBox.Multiline = True
        Me.WhatsNewTextBox.Name = "WhatsNewTextBox"
        Me.WhatsNewTextBox.ReadOnly = True
        Me.WhatsNewTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WhatsNewTextBox.Size = New System.Drawing.Size(560, 250)
        Me.WhatsNewTextBox.TabIndex = 5
        Me.WhatsNewTextBox.Text = resources.GetString("WhatsNewTextBox.Text")
        '
        'WhatsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.WhatsNewTextBox)
        Me.Controls.Add(Me.WhatsNewDismissButton)
        Me.Controls.Add(Me.WhatsNewTitleLabel)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(460, 300)
        Me.Name = "WhatsNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "What's New"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WhatsNewTitleLabel As Label
    Friend WithEvents WhatsNewDismissButton As Button
    Friend WithEvents WhatsNewTextBox As TextBox
End Class
