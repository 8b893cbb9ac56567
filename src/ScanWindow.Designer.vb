<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanWindow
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
        Me.BarcodeScanningPictureBox = New System.Windows.Forms.PictureBox()
        Me.txtDecoderContent = New System.Windows.Forms.TextBox()
        Me.txtDecoderType = New System.Windows.Forms.TextBox()
        Me.CaptureDevicesGroupBox = New System.Windows.Forms.GroupBox()
        Me.Button_Connect = New System.Windows.Forms.Button()
        Me.FPSLabel = New System.Windows.Forms.Label()
        Me.ComboBox_FPS = New System.Windows.Forms.ComboBox()
        Me.FrameSizesLabel = New System.Windows.Forms.Label()
        Me.CaptureDevicesLabel = New System.Windows.Forms.Label()
        Me.ComboBox_Devices = New System.Windows.Forms.ComboBox()
        Me.ComboBox_FrameSize = New System.Windows.Forms.ComboBox()
        Me.ScanResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.BarcodeDataLabel = New System.Windows.Forms.Label()
        Me.BarcodeTypeLabel = New System.Windows.Forms.Label()
        CType(Me.BarcodeScanningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CaptureDevicesGroupBox.SuspendLayout()
        Me.ScanResultsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarcodeScanningPictureBox
        '
        Me.BarcodeScanningPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BarcodeScanningPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.BarcodeScanningPictureBox.Name = "BarcodeScanningPictureBox"
        Me.BarcodeScanningPictureBox.Size = New System.Drawing.Size(200, 150)
        Me.BarcodeScanningPictureBox.TabIndex = 0
        Me.BarcodeScanningPictureBox.TabStop = False
        '
        'txtDecoderContent
        '
        Me.txtDecoderContent.Location = New System.Drawing.Point(6, 71)
        Me.txtDecoderContent.Name = "txtDecoderContent"
        Me.txtDecoderContent.Size = New System.Drawing.Size(188, 20)
        Me.txtDecoderContent.TabIndex = 17
        '
        'txtDecoderType
        '
        Me.txtDecoderType.Location = New System.Drawing.Point(6, 32)
        Me.txtDecoderType.Name = "txtDecoderType"
        Me.txtDecoderType.Size = New System.Drawing.Size(188, 20)
        Me.txtDecoderType.TabIndex = 16
        '
        'CaptureDevicesGroupBox
        '
        Me.CaptureDevicesGroupBox.Controls.Add(Me.Button_Connect)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.FPSLabel)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.ComboBox_FPS)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.FrameSizesLabel)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.CaptureDevicesLabel)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.ComboBox_Devices)
        Me.CaptureDevicesGroupBox.Controls.Add(Me.ComboBox_FrameSize)
        Me.CaptureDevicesGroupBox.Location = New System.Drawing.Point(12, 271)
        Me.CaptureDevicesGroupBox.Name = "CaptureDevicesGroupBox"
        Me.CaptureDevicesGroupBox.Size = New System.Drawing.Size(200, 170)
        Me.CaptureDevicesGroupBox.TabIndex = 34
        Me.CaptureDevicesGroupBox.TabStop = False
        Me.CaptureDevicesGroupBox.Text = "Scanning Options"
        '
        'Button_Connect
        '
        Me.Button_Connect.Location = New System.Drawing.Point(63, 141)
        Me.Button_Connect.Name = "Button_Connect"
        Me.Button_Connect.Size = New System.Drawing.Size(75, 23)
        Me.Button_Connect.TabIndex = 35
        Me.Button_Connect.Text = "Connect"
        Me.Button_Connect.UseVisualStyleBackColor = True
        '
        'FPSLabel
        '
        Me.FPSLabel.AutoSize = True
        Me.FPSLabel.Location = New System.Drawing.Point(6, 98)
        Me.FPSLabel.Name = "FPSLabel"
        Me.FPSLabel.Size = New System.Drawing.Size(100, 13)
        Me.FPSLabel.TabIndex = 12
        Me.FPSLabel.Text = "Frames Per Second"
        '
        'ComboBox_FPS
        '
        Me.ComboBox_FPS.FormattingEnabled = True
        Me.ComboBox_FPS.Location = New System.Drawing.Point(6, 114)
        Me.ComboBox_FPS.Name = "ComboBox_FPS"
        Me.ComboBox_FPS.Size = New System.Drawing.Size(188, 21)
        Me.ComboBox_FPS.TabIndex = 11
        '
        'FrameSizesLabel
        '
        Me.FrameSizesLabel.AutoSize = True
        Me.FrameSizesLabel.Location = New System.Drawing.Point(6, 58)
        Me.FrameSizesLabel.Name = "FrameSizesLabel"
        Me.FrameSizesLabel.Size = New System.Drawing.Size(57, 13)
        Me.FrameSizesLabel.TabIndex = 10
        Me.FrameSizesLabel.Text = "Resolution"
        '
        'CaptureDevicesLabel
        '
        Me.CaptureDevicesLabel.AutoSize = True
        Me.CaptureDevicesLabel.Location = New System.Drawing.Point(6, 18)
        Me.CaptureDevicesLabel.Name = "CaptureDevicesLabel"
        Me.CaptureDevicesLabel.Size = New System.Drawing.Size(86, 13)
        Me.CaptureDevicesLabel.TabIndex = 9
        Me.CaptureDevicesLabel.Text = "Capture Devices"
        '
        'ComboBox_Devices
        '
        Me.ComboBox_Devices.FormattingEnabled = True
        Me.ComboBox_Devices.Location = New System.Drawing.Point(6, 34)
        Me.ComboBox_Devices.Name = "ComboBox_Devices"
        Me.ComboBox_Devices.Size = New System.Drawing.Size(188, 21)
        Me.ComboBox_Devices.TabIndex = 8
        '
        'ComboBox_FrameSize
        '
        Me.ComboBox_FrameSize.FormattingEnabled = True
        Me.ComboBox_FrameSize.Location = New System.Drawing.Point(6, 74)
        Me.ComboBox_FrameSize.Name = "ComboBox_FrameSize"
        Me.ComboBox_FrameSize.Size = New System.Drawing.Size(188, 21)
        Me.ComboBox_FrameSize.TabIndex = 7
        '
        'ScanResultsGroupBox
        '
        Me.ScanResultsGroupBox.Controls.Add(Me.BarcodeDataLabel)
        Me.ScanResultsGroupBox.Controls.Add(Me.BarcodeTypeLabel)
        Me.ScanResultsGroupBox.Controls.Add(Me.txtDecoderType)
        Me.ScanResultsGroupBox.Controls.Add(Me.txtDecoderContent)
        Me.ScanResultsGroupBox.Location = New System.Drawing.Point(12, 168)
        Me.ScanResultsGroupBox.Name = "ScanResultsGroupBox"
        Me.ScanResultsGroupBox.Size = New System.Drawing.Size(200, 97)
        Me.ScanResultsGroupBox.TabIndex = 35
        Me.ScanResultsGroupBox.TabStop = False
        Me.ScanResultsGroupBox.Text = "Scan Results"
        '
        'BarcodeDataLabel
        '
        Me.BarcodeDataLabel.AutoSize = True
        Me.BarcodeDataLabel.Location = New System.Drawing.Point(6, 55)
        Me.BarcodeDataLabel.Name = "BarcodeDataLabel"
        Me.BarcodeDataLabel.Size = New System.Drawing.Size(73, 13)
        Me.BarcodeDataLabel.TabIndex = 19
        Me.BarcodeDataLabel.Text = "Barcode Data"
        '
        'BarcodeTypeLabel
        '
        Me.BarcodeTypeLabel.AutoSize = True
        Me.BarcodeTypeLabel.Location = New System.Drawing.Point(6, 16)
        Me.BarcodeTypeLabel.Name = "BarcodeTypeLabel"
        Me.BarcodeTypeLabel.Size = New System.Drawing.Size(74, 13)
        Me.BarcodeTypeLabel.TabIndex = 18
        Me.BarcodeTypeLabel.Text = "Barcode Type"
        '
        'ScanWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 453)
        Me.Controls.Add(Me.ScanResultsGroupBox)
        Me.Controls.Add(Me.CaptureDevicesGroupBox)
        Me.Controls.Add(Me.BarcodeScanningPictureBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScanWindow"
        Me.Text = "Barcode Scanning"
        Me.TopMost = True
        CType(Me.BarcodeScanningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CaptureDevicesGroupBox.ResumeLayout(False)
        Me.CaptureDevicesGroupBox.PerformLayout()
        Me.ScanResultsGroupBox.ResumeLayout(False)
        Me.ScanResultsGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarcodeScanningPictureBox As PictureBox
    Friend WithEvents txtDecoderContent As TextBox
    Friend WithEvents txtDecoderType As TextBox
    Friend WithEvents CaptureDevicesGroupBox As GroupBox
    Friend WithEvents FPSLabel As Label
    Friend WithEvents ComboBox_FPS As ComboBox
    Friend WithEvents FrameSizesLabel As Label
    Friend WithEvents CaptureDevicesLabel As Label
    Friend WithEvents ComboBox_Devices As ComboBox
    Friend WithEvents ComboBox_FrameSize As ComboBox
    Friend WithEvents Button_Connect As Button
    Friend WithEvents ScanResultsGroupBox As GroupBox
    Friend WithEvents BarcodeDataLabel As Label
    Friend WithEvents BarcodeTypeLabel As Label
End Class
