<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HandheldScannerForm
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
        Me.components = New System.ComponentModel.Container()
        Me.BarcodeDataTextBox = New System.Windows.Forms.TextBox()
        Me.ClearTextboxTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HandheldToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.HistoryTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BarcodeDataTextBox
        '
        Me.BarcodeDataTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarcodeDataTextBox.Location = New System.Drawing.Point(12, 25)
        Me.BarcodeDataTextBox.Name = "BarcodeDataTextBox"
        Me.BarcodeDataTextBox.Size = New System.Drawing.Size(200, 20)
        Me.BarcodeDataTextBox.TabIndex = 0
        '
        'ClearTextboxTimer
        '
        Me.ClearTextboxTimer.Enabled = True
        Me.ClearTextboxTimer.Interval = 1500
        '
        'HandheldToolTip
        '
        Me.HandheldToolTip.ToolTipTitle = "Scan Ticket Barcodes"
        '
        'InstructionLabel
        '
        Me.InstructionLabel.AutoSize = True
        Me.InstructionLabel.Location = New System.Drawing.Point(9, 9)
        Me.InstructionLabel.Name = "InstructionLabel"
        Me.InstructionLabel.Size = New System.Drawing.Size(99, 13)
        Me.InstructionLabel.TabIndex = 2
        Me.InstructionLabel.Text = "Ready for scanning"
        '
        'HistoryTextBox
        '
        Me.HistoryTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HistoryTextBox.Location = New System.Drawing.Point(12, 51)
        Me.HistoryTextBox.Multiline = True
        Me.HistoryTextBox.Name = "HistoryTextBox"
        Me.HistoryTextBox.ReadOnly = True
        Me.HistoryTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HistoryTextBox.Size = New System.Drawing.Size(200, 58)
        Me.HistoryTextBox.TabIndex = 3
        '
        'HandheldScannerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 121)
        Me.Controls.Add(Me.HistoryTextBox)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.BarcodeDataTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HandheldScannerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = ""
        Me.Text = "Scan the barcodes"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarcodeDataTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HandheldToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ClearTextboxTimer As System.Windows.Forms.Timer
    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents HistoryTextBox As System.Windows.Forms.TextBox
End Class
