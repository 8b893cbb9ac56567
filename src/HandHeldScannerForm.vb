' Takes scans from a handheld scanner that types each barcode into a text box and ends it with
' Return. On Return with text present, KeyUp stores the text in LastBarcodeString, disables the
' box, hands the text to MainForm.BarcodeDataReceived and plays a sound. The next
' ClearTextboxTimer tick that finds LastBarcodeString non-empty adds it to a numbered history,
' empties it, and re-enables, clears and focuses the box. LastBarcodeString is the state the two
' handlers share: non-empty means a scan is waiting for the tick.
Option Explicit On
Option Strict On

''----------------------------------------------------------------------------------------------------------------
''
''
'' HandheldScannerForm - Used when using a 'handheld' bar-code scanner to scan Session Id's
''
''
''----------------------------------------------------------------------------------------------------------------
''
Public Class HandheldScannerForm
    ''---------------------------------------------------------------------------------------------------------
    '' Form load
    ''---------------------------------------------------------------------------------------------------------
    ''
    Private Sub HandheldScannerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.DalreLioIcon
            BarcodeDataTextBox.Enabled = True
            BarcodeDataTextBox.Clear()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "HandheldScannerForm_Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''-------------------------------------------------------------------------------------------------------------
    ''
    '' Remove the 'carriage return code' when the enter key is pressed.
    ''-------------------------------------------------------------------------------------------------------------
    ''
    Private Sub BarcodeDataTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BarcodeDataTextBox.KeyPress
        Try
            ' Marking the carriage-return character handled keeps it out of the text box, so the
            ' text that KeyUp passes on holds only the scanned data.
            If e.KeyChar = vbCr Then
                e.Handled = True
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "BarcodeDataTextBox_KeyPress", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''-------------------------------------------------------------------------------------------------------------
    ''
    '' BarcodeDatatextBox_KeyUp
    '' Look for the "return key" and if found then this must be the end of the scanned data.
    ''-------------------------------------------------------------------------------------------------------------
    ''
    Private LastBarcodeString As String = ""
    Private Sub BarcodeDataTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles BarcodeDataTextBox.KeyUp
        Try
            ' A Return in an empty box is ignored, so an empty string is never passed on or added
            ' to the history.
            If e.KeyCode = Keys.Return AndAlso BarcodeDataTextBox.Text.Length > 0 Then
                InstructionLabel.Text = "Processing..."
                LastBarcodeString = BarcodeDataTextBox.Text
                ' The box stays disabled until a timer tick re-enables it, so keystrokes arriving
                ' in the meantime cannot be added to this scan's text.
                BarcodeDataTextBox.Enabled = False
                ' If this call throws, the sound is skipped, but LastBarcodeString is already set,
                ' so the next tick still records the scan and re-enables the box.
                MainForm.BarcodeDataReceived(BarcodeDataTextBox.Text)
                My.Computer.Audio.Play(My.Resources.goodscan, AudioPlayMode.Background)
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "BarcodeDataTextBox_KeyUp", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''-------------------------------------------------------------------------------------------------------------
    ''
    '' ClearTextboxTimer
    '' This allows a short time delay before re-enabling and clearing the textbox.
    '' This will help prevent duplicate scans
    ''
    ''-------------------------------------------------------------------------------------------------------------
    ''
    Private Sub ClearTextboxTimer_Tick(sender As Object, e As EventArgs) Handles ClearTextboxTimer.Tick
        Try
            ' Static keeps the count between ticks, so entries are numbered 1, 2, 3 and so on for
            ' as long as this form instance lives.
            Static counter As Integer = 1
            ' An empty string means no scan is pending, so the tick does nothing.
            If LastBarcodeString.Length > 0 Then
                ' New entries go at the top. For example, after scans "ABC" and then "XYZ", the
                ' history reads "2. XYZ" above "1. ABC".
                HistoryTextBox.Text = counter.ToString & ". " & LastBarcodeString & vbCrLf & HistoryTextBox.Text
                counter += 1
                LastBarcodeString = ""
                InstructionLabel.Text = "Ready for scanning"
                BarcodeDataTextBox.Enabled = True
                BarcodeDataTextBox.Clear()
                BarcodeDataTextBox.Focus()
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "ClearTextboxTimer_Tick", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
