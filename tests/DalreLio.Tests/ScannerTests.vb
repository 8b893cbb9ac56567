Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports DalreLio

''' <summary>
''' Each test feeds a serial to the caller by a different route: the camera window, the handheld
''' scanner form, a remote on a serial link, and barcode text given straight to the main window.
''' </summary>
<Collection("UI")>
Public Class ScannerTests

    ' Starts a regular game; with Claim, the caller checks a claim (its serial box shows).
    Private Sub StartGame(Optional Claim As Boolean = True)
        Session.Reset()
        Session.AddGame(GameModesModule.strRegular, GameModesModule.strRegularGame_FullHouseOnly, Settings.strWhite)
        Session.Main().CallBingoButton.PerformClick()
        UiThread.Wait(300)
        ' Without Claim the serial box stays hidden, which the remote and barcode tests need in
        ' order to check what happens before a claim.
        If Claim Then Session.Click("ClaimBingoButton_Click")
    End Sub

    <Fact>
    Public Sub CameraPictureReachesTheClaimCheck()
        UiThread.Run(Sub()
                         StartGame()
                         Dim Folder = Directory.CreateDirectory(Path.Combine(Session.Storage, "Camera")).FullName
                         Dim Writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.EAN_13, .Options = New ZXing.Common.EncodingOptions With {.Width = 400, .Height = 200}}
                         Writer.Write("000000000042").Save(Path.Combine(Folder, "flyer.png"))
                         ' The camera reads its frames from the folder that DALRELIO_CAMERA_FOLDER
                         ' names, so the barcode image written here becomes the frame it hands
                         ' out.
                         Environment.SetEnvironmentVariable("DALRELIO_CAMERA_FOLDER", Folder)
                         Session.Main().CameraScannerButton.PerformClick()
                         DalreLio.My.MyProject.Forms.ScanWindow.Button_Connect.PerformClick()
                         ' The window stays open for a moment so that a frame can be read and its
                         ' serial reach the caller before Close.
                         UiThread.Wait(500)
                         DalreLio.My.MyProject.Forms.ScanWindow.Close()
                         Assert.Equal("00042", Session.Caller().SerialNoInputTextbox.Text)
                         Assert.True(Session.Caller().TicketLabel.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub HandheldEnterHandsTheTextOn()
        UiThread.Run(Sub()
                         StartGame()
                         Session.Main().HandheldScannerButton.PerformClick()
                         Dim Form = DalreLio.My.MyProject.Forms.HandheldScannerForm
                         ' The KeyUp handler is private, so the test calls it through reflection
                         ' with a Return key, as pressing Enter would.
                         Dim KeyUp = GetType(HandheldScannerForm).GetMethod("BarcodeDataTextBox_KeyUp", BindingFlags.Instance Or BindingFlags.NonPublic)
                         ' Enter on the empty box leaves it ready for the scan.
                         KeyUp.Invoke(Form, {Form.BarcodeDataTextBox, New KeyEventArgs(Keys.Return)})
                         Assert.True(Form.BarcodeDataTextBox.Enabled)
                         Form.BarcodeDataTextBox.Text = "5012345001236"
                         KeyUp.Invoke(Form, {Form.BarcodeDataTextBox, New KeyEventArgs(Keys.Return)})
                         Form.Close()
                         ' The serial is the five digits before the last one: "5012345001236"
                         ' gives "00123".
                         Assert.Equal("00123", Session.Caller().SerialNoInputTextbox.Text)
                         Assert.True(Session.Caller().TicketLabel.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub RemoteCommandReachesTheCaller()
        ' socat links two pseudo-terminals at these two paths; the test writes to one as the
        ' remote, and the program opens the other as its COM port.
        Dim Remote = Path.Combine(Path.GetTempPath(), "DalreLioRemote"), Port = Remote & "Caller"
        ' Old links are deleted first, so the loop below waits for the links of this socat run.
        File.Delete(Remote) : File.Delete(Port)
        Dim Socat = Process.Start("socat", $"pty,raw,echo=0,link={Remote} pty,raw,echo=0,link={Port}")
        Try
            While Not File.Exists(Port) : Threading.Thread.Sleep(50) : End While
            Using RemoteEnd As New SerialPort(Remote)
                RemoteEnd.Open()
                UiThread.Run(Sub()
                                 StartGame(False)
                                 Session.Main().COMPortsComboBox.Text = Port
                                 Session.Main().OpenComPortsButton.PerformClick()
                                 RemoteEnd.Write("Next Number")
                                 UiThread.Wait(500)
                                 RemoteEnd.Write("Claim Bingo")
                                 UiThread.Wait(500)
                                 Session.Main().CloseComPortsButton.PerformClick()
                                 Assert.True(Session.Caller().SerialNoInputPanel.Visible)
                                 Assert.Contains("Claim Bingo", Session.Main().BluetoothLogTextBox.Text)
                             End Sub)
                ' The remote end reads what the caller sent back over the link, which must report
                ' the serial box as shown after the claim.
                Assert.Contains("SerialNoInputPanel visible = True~", RemoteEnd.ReadExisting())
            End Using
        Finally
            ' Killing socat in Finally removes the links even when the test fails.
            Socat.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub BarcodeSerialIsTakenByLengthOnlyWhileAClaimIsChecked()
        UiThread.Run(Sub()
                         StartGame(False)
                         ' Before a claim, a scan is only logged; the serial box stays empty.
                         Session.Main().BarcodeDataReceived("5012345007893")
                         Assert.Contains("Barcode 5012345007893 received", Session.Main().BluetoothLogTextBox.Text)
                         Assert.Equal("", Session.Caller().SerialNoInputTextbox.Text)
                         Session.Click("ClaimBingoButton_Click")
                         ' The serial is taken by length: from 13 or 12 digits, it is the five
                         ' digits before the last one ("5012345007893" gives "00789",
                         ' "000000004567" gives "00456"), and from "S/N01234" it is the last five
                         ' characters.
                         For Each Scan In {({"5012345007893", "00789"}), ({"000000004567", "00456"}), ({"S/N01234", "01234"})}
                             Session.Main().BarcodeDataReceived(Scan(0))
                             Assert.Equal(Scan(1), Session.Caller().SerialNoInputTextbox.Text)
                         Next
                     End Sub)
    End Sub

End Class
