<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NagScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.NagScreenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NagPanel = New System.Windows.Forms.Panel()
        Me.NagWebsiteLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.NagRegisteredVersionDoNotDisplayLabel = New System.Windows.Forms.Label()
        Me.NagReminderLabel = New System.Windows.Forms.Label()
        Me.NagPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'NagPanel
        '
        Me.NagPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NagPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NagPanel.Controls.Add(Me.NagWebsiteLinkLabel)
        Me.NagPanel.Controls.Add(Me.NagRegisteredVersionDoNotDisplayLabel)
        Me.NagPanel.Controls.Add(Me.NagReminderLabel)
        Me.NagPanel.Location = New System.Drawing.Point(12, 12)
        Me.NagPanel.Name = "NagPanel"
        Me.NagPanel.Size = New System.Drawing.Size(676, 576)
        Me.NagPanel.TabIndex = 0
        '
        'NagWebsiteLinkLabel
        '
        Me.NagWebsiteLinkLabel.AutoSize = True
        Me.NagWebsiteLinkLabel.Font = New System.Drawing.Font("Arial", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NagWebsiteLinkLabel.LinkArea = New System.Windows.Forms.LinkArea(79, 20)
        Me.NagWebsiteLinkLabel.Location = New System.Drawing.Point(24, 168)
        Me.NagWebsiteLinkLabel.Name = "NagWebsiteLinkLabel"
        Me.NagWebsiteLinkLabel.Size = New System.Drawing.Size(627, 238)
        Me.NagWebsiteLinkLabel.TabIndex = 4
        Me.NagWebsiteLinkLabel.TabStop = True
        Me.NagWebsiteLinkLabel.Text = "Enjoying the software ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Why not purchase a registration code ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please see" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.gamecall.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for purc" &
    "hase details"
        Me.NagWebsiteLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NagWebsiteLinkLabel.UseCompatibleTextRendering = True
        '
        'NagRegisteredVersionDoNotDisplayLabel
        '
        Me.NagRegisteredVersionDoNotDisplayLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.NagRegisteredVersionDoNotDisplayLabel.AutoSize = True
        Me.NagRegisteredVersionDoNotDisplayLabel.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NagRegisteredVersionDoNotDisplayLabel.Location = New System.Drawing.Point(18, 529)
        Me.NagRegisteredVersionDoNotDisplayLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.NagRegisteredVersionDoNotDisplayLabel.Name = "NagRegisteredVersionDoNotDisplayLabel"
        Me.NagRegisteredVersionDoNotDisplayLabel.Size = New System.Drawing.Size(639, 33)
        Me.NagRegisteredVersionDoNotDisplayLabel.TabIndex = 3
        Me.NagRegisteredVersionDoNotDisplayLabel.Text = "Registered versions do not display this message"
        Me.NagRegisteredVersionDoNotDisplayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NagReminderLabel
        '
        Me.NagReminderLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NagReminderLabel.BackColor = System.Drawing.Color.Transparent
        Me.NagReminderLabel.Font = New System.Drawing.Font("Arial", 25.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NagReminderLabel.ForeColor = System.Drawing.Color.Black
        Me.NagReminderLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NagReminderLabel.Location = New System.Drawing.Point(3, 10)
        Me.NagReminderLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.NagReminderLabel.Name = "NagReminderLabel"
        Me.NagReminderLabel.Size = New System.Drawing.Size(668, 64)
        Me.NagReminderLabel.TabIndex = 0
        Me.NagReminderLabel.Text = "Lee's Bingo Trial Version"
        Me.NagReminderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NagReminderLabel.UseMnemonic = False
        '
        'NagScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(700, 600)
        Me.Controls.Add(Me.NagPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "NagScreen"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please register"
        Me.NagPanel.ResumeLayout(False)
        Me.NagPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NagScreenTimer As Timer
    Friend WithEvents NagPanel As Panel
    Friend WithEvents NagRegisteredVersionDoNotDisplayLabel As Label
    Friend WithEvents NagReminderLabel As Label
    Friend WithEvents NagWebsiteLinkLabel As LinkLabel
End Class
