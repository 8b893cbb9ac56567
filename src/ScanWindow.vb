''' <summary>
''' Shows a live camera feed from DirectShowCameraCapture in a picture box and decodes barcodes from
''' the captured frames with ZXing. Load fills the device, frame-size and frame-rate lists. Connect
''' opens the chosen device and starts a 50 ms timer whose ticks ask the camera for a frame, which
''' comes back through the FrameCaptured event. A decoded EAN-13 or UPC-A code is passed to
''' MainForm.BarcodeDataReceived. Any decoded result stops the frame timer, and a second timer
''' firing every 3 seconds turns it back on while the camera stays connected, which puts a pause
''' between scans.
''' </summary>
Public Class ScanWindow

    Public WithEvents cam As New DirectShowCameraCapture

    Private WithEvents WebCamTimer As New Timer, _
                       WebCamTimerOnOff As New Timer

    Private Sub ScanWindow_FormClosing(sender As Object,
                                    e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' Both timers stop before the camera is disposed so that no later tick asks a disposed
            ' camera for a frame.
            WebCamTimer.Stop()
            WebCamTimerOnOff.Stop()

            cam.Dispose()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "ScanWindow_FormClosing",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    Private Sub ScanWindow_Load(sender As Object,
                                  e As EventArgs) Handles MyBase.Load
        Try

            Me.Icon = My.Resources.DalreLioIcon

            CaptureDevicesGroupBox.Enabled = True
            BarcodeScanningPictureBox.Enabled = True
            txtDecoderType.Enabled = True

            ComboBox_Devices.Items.Clear()
            ComboBox_Devices.Items.AddRange(cam.GetCaptureDevices())
            If ComboBox_Devices.Items.Count > 0 Then
                ComboBox_Devices.SelectedIndex = 0
            End If

            ComboBox_FrameSize.Items.Clear()
            For Each s In System.Enum.GetNames(
                            GetType(DirectShowCameraCapture.FrameSizes))
                ' Each lowercase "s" is removed from the enum name before it is shown, and the
                ' shown text is what Connect later reads for the frame rate.
                ComboBox_FrameSize.Items.Add(s.Replace("s", ""))
            Next
            ' Makes the fifth frame-size entry the default.
            If ComboBox_FrameSize.Items.Count >= 4 Then
                ComboBox_FrameSize.SelectedIndex = 4
            End If

            ComboBox_FPS.Items.Clear()
            For Each s In System.Enum.GetNames(
                           GetType(DirectShowCameraCapture.FrameRates))
                ComboBox_FPS.Items.Add(s.Replace("s", ""))
            Next
            ' Makes the third frame-rate entry the default.
            If ComboBox_FPS.Items.Count >= 2 Then
                ComboBox_FPS.SelectedIndex = 2
            End If

            ' Connect is only usable when at least one capture device was found.
            Button_Connect.Enabled = (ComboBox_Devices.Items.Count > 0)

            ' At 50 ms the timer asks for up to 20 frames a second, but it stays off until a
            ' camera connects.
            WebCamTimer.Interval = 50
            WebCamTimer.Enabled = False

            ' This timer runs for the life of the form and can restart frame polling every 3000
            ' ms.
            WebCamTimerOnOff.Interval = 3000
            WebCamTimerOnOff.Enabled = True

        Catch ex As Exception

            MessageBox.Show(ex.Message, "ScanWindow_Load",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    Private Sub Button_Connect_Click(sender As Object,
                                       e As EventArgs) Handles Button_Connect.Click
        Try

            If cam.IsConnected = False Then

                Dim selectedFrameSize As DirectShowCameraCapture.FrameSizes
                ' The list index is assigned straight to the enum, so the list order must match
                ' the enum's underlying values.
                selectedFrameSize = ComboBox_FrameSize.SelectedIndex

                ' The shown text must convert to an Integer; otherwise CType throws and the
                ' handler below shows the message.
                Dim selectedFPS = CType(ComboBox_FPS.SelectedItem, Integer)

                ' The picture box handle and client size are passed so the camera draws its
                ' preview inside that box.
                If cam.ConnectToDevice(ComboBox_Devices.SelectedIndex,
                                   selectedFPS,
                                   BarcodeScanningPictureBox.ClientSize,
                                   selectedFrameSize,
                                   BarcodeScanningPictureBox.Handle) Then

                    cam.Start()
                    Button_Connect.Text = "Disconnect"

                    txtDecoderType.Text = ""
                    txtDecoderContent.Text = ""

                    WebCamTimer.Start()

                End If

            Else
                cam.Dispose()
                Button_Connect.Text = "Connect"

                WebCamTimer.Stop()

            End If

            ' The device and format settings only apply at connect time, so their lists are locked
            ' while a camera is connected.
            ComboBox_Devices.Enabled = Not cam.IsConnected
            ComboBox_FrameSize.Enabled = Not cam.IsConnected
            ComboBox_FPS.Enabled = Not cam.IsConnected

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Button_Connect_Click",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    Private Sub WebCamTimer_Tick(sender As Object, e As EventArgs) Handles WebCamTimer.Tick

        Try

            ' Decoding does not happen here; it happens in cam_FrameCaptured when the camera
            ' raises its event.
            cam.GetCurrentFrame()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "WebCamTimer_Tick",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    Private Sub WebCamOnOff_Tick(sender As Object, e As EventArgs) Handles WebCamTimerOnOff.Tick
        Try

            ' This resumes polling after a scan has paused it. The pause lasts up to 3 seconds,
            ' depending on when this timer next fires.
            If cam.IsConnected = True And WebCamTimer.Enabled = False Then
                WebCamTimer.Enabled = True
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "WebCamOnOff_Tick",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    Private Sub cam_FrameCaptured(capImage As System.Drawing.Bitmap) Handles cam.FrameCaptured

        Try

            Dim bmp As Bitmap
            ' Decoding works on a private copy, and each branch below disposes that copy.
            bmp = New Bitmap(capImage)


            If bmp Is Nothing Then
                Exit Sub
            End If

            Dim reader = New ZXing.BarcodeReader
            Dim code = reader.Decode(bmp)

            If code IsNot Nothing Then

                ' Only EAN-13 and UPC-A are accepted. Any other decoded format gets the error
                ' sound and black-on-white text.
                If code.BarcodeFormat = ZXing.BarcodeFormat.EAN_13 Or
                    code.BarcodeFormat = ZXing.BarcodeFormat.UPC_A Then

                    My.Computer.Audio.Play(My.Resources.goodscan, AudioPlayMode.Background)

                    txtDecoderType.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Window)
                    txtDecoderType.ForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)

                    txtDecoderType.Text = code.BarcodeFormat.ToString
                    txtDecoderContent.Text = code.Text

                    ' Stopping polling keeps the same barcode from being read again on the next
                    ' ticks, until the on/off timer resumes it.
                    WebCamTimer.Enabled = False

                    bmp.Dispose()

                    ' The decoded text is a string, so disposing the bitmap first does not affect
                    ' what MainForm receives.
                    MainForm.BarcodeDataReceived(code.Text)

                Else

                    My.Computer.Audio.Play(My.Resources.badscan, AudioPlayMode.Background)

                    txtDecoderType.BackColor = Drawing.Color.Black
                    txtDecoderType.ForeColor = Drawing.Color.White

                    txtDecoderType.Text = "Barcode type not recognised"
                    txtDecoderContent.Text = ""

                    WebCamTimer.Enabled = False

                    bmp.Dispose()

                End If

            Else

                ' When nothing is decoded, the frame is dropped and polling keeps running.
                bmp.Dispose()

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "cam_FrameCaptured",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    Private Sub ComboBox_Devices_DropDown(sender As Object, e As EventArgs) Handles ComboBox_Devices.DropDown

        Try

            ' The list is rebuilt on each drop-down so that devices attached after Load show up.
            ' Clearing it can lose the selection, which is then reset to the first device.
            ComboBox_Devices.Items.Clear()
            ComboBox_Devices.Items.AddRange(cam.GetCaptureDevices())

            Button_Connect.Enabled = (ComboBox_Devices.Items.Count > 0)

            If ComboBox_Devices.SelectedIndex = -1 And ComboBox_Devices.Items.Count > 0 Then
                ComboBox_Devices.SelectedIndex = 0
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "ComboBox_Devices_DropDown",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try


    End Sub

    Private Sub PictureBox1_SizeChanged(sender As Object, e As EventArgs) Handles BarcodeScanningPictureBox.SizeChanged
        Try

            ' Keeps the video area matching the picture box whenever the box is resized.
            cam.ResizeWindow(0, 0, BarcodeScanningPictureBox.ClientSize.Width,
                             BarcodeScanningPictureBox.ClientSize.Height)

        Catch ex As Exception

            MessageBox.Show(ex.Message, "PictureBox1_SizeChanged",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

End Class
