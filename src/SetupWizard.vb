Option Explicit On
Option Strict Off

''' <summary>
''' Each answer takes effect as soon as its radio button becomes checked. It writes to My.Settings
''' or to a control on the MainForm default instance, and nothing waits for a final commit. The
''' designer sets Checked on the default answers after the WithEvents fields are wired, so these
''' handlers also run while the form is built, and opening the wizard applies the defaults.
''' </summary>
Public Class SetupWizard

    ' This is where it all starts
    Private Sub SetupWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initialise object(s)
        Try

            TitleLabel.Image = My.Resources.TitleLabelImage64x64
            Me.Icon = My.Resources.DalreLioIcon                             ' set the icon in the top left corner of the title bar

        Catch ex As Exception
            ' A failure here only leaves the title image or window icon unset; the message is
            ' shown and the wizard still opens.
            MessageBox.Show(ex.Message, "SetupWizard_Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' This happens when the Exit button is clicked
    Private Sub ExitWizardButton_Click(sender As Object, e As EventArgs) Handles ExitWizardButton.Click
        Try
            ' Close does not end this method, so the main window's tab control is still made
            ' visible and its call button focused afterwards.
            Me.Close()
            MainForm.MainTabControl.Visible = True
            MainForm.CallBingoButton.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ExitWizardButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' Shows the next question
    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        Try
            ' QuestionNumber is 1-based and the tab index is 0-based, so moving from step 3 to
            ' step 4 selects index 3. Selecting the tab raises SelectedIndexChanged, which
            ' recomputes QuestionNumber and the button states, so Next is disabled on the last
            ' step and the index never passes TabCount - 1.
            QuestionNumber += 1
            TabControl1.SelectTab(QuestionNumber - 1)             ' tab count starts at 0, not 1
        Catch ex As Exception
            MessageBox.Show(ex.Message, "NextButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' Shows the previous question
    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        Try
            ' Back is disabled on step 1, so QuestionNumber never drops below 1 and the index
            ' never drops below 0.
            QuestionNumber -= 1
            TabControl1.SelectTab(QuestionNumber - 1)             ' tab count starts at 0, not 1
        Catch ex As Exception
            MessageBox.Show(ex.Message, "BackButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Kept equal to TabControl1.SelectedIndex + 1. Clicking a tab header directly goes through
    ''' SelectedIndexChanged, which keeps the two in step.
    ''' </summary>
    Private QuestionNumber As Integer = 1
    ''' <summary>
    ''' Sets the caption and button state for the first step, e.g. "Step 1 of 11" with the eleven
    ''' designer tabs.
    ''' </summary>
    Private Sub SetupWizard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Get the current question and display
            StepGroupBox.Text = "Step " & QuestionNumber & " of " & TabControl1.TabCount
            Dim thisQ = Question1Panel     ' just the one for now
            PickNumbersSoftwareRadioButton.Focus()
            BackButton.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetupWizard_Shown", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Try

            ' Get the current question and display
            QuestionNumber = TabControl1.SelectedIndex + 1
            ' Step numbers follow the order of the tabs in TabControl1, not the page names, so
            ' TabPage10 is step 2 and TabPage9 is the last step.
            If QuestionNumber = 1 Then BackButton.Enabled = False Else BackButton.Enabled = True
            ' Next stays enabled up to step TabCount - 1. On the last step it is disabled, so
            ' NextButton_Click cannot select a tab past the end.
            If QuestionNumber < TabControl1.TabCount Then NextButton.Enabled = True Else NextButton.Enabled = False
            StepGroupBox.Text = "Step " & QuestionNumber & " of " & TabControl1.TabCount

        Catch ex As Exception
            MessageBox.Show(ex.Message, "TabControl1_SelectedIndexChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' This happens when the user has chosen the answer from the multiple choice for this question
    ' This procedure does any background processing or stores information for this question
    Private Sub PickNumbersSoftwareRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles PickNumbersSoftwareRadioButton.CheckedChanged
        Try
            ' Every handler acts only when its button becomes checked. The partner button that
            ' gets unchecked also raises CheckedChanged, and ignoring it means each answer is
            ' written once.
            If PickNumbersSoftwareRadioButton.Checked Then

                MainForm.UseBlowerCheckBox.Checked = False
                ' Reverses the disable applied when other equipment was chosen.
                If FlashbaordDisplayCheckingOnlyRadioButton.Enabled = False Then FlashbaordDisplayCheckingOnlyRadioButton.Enabled = True      ' if using the software to pick numbers then this option is available

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PickNumbersSoftwareRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' This happens when the user has chosen the answer from the multiple choice for this question
    ' This procedure does any background processing or stores information for this question
    Private Sub PickNumbersOtherEquipmentRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles PickNumbersOtherEquipmentRadioButton.CheckedChanged
        Try
            If PickNumbersOtherEquipmentRadioButton.Checked Then

                MainForm.UseBlowerCheckBox.Checked = True
                ' Order matters here. Disabling first stops the operator from re-selecting
                ' checking-only. Checking Always then unchecks checking-only in the same panel,
                ' which runs the Always handler and sets PrimaryScreen_ShowFlashBoard back to True
                ' with its preview.
                FlashbaordDisplayCheckingOnlyRadioButton.Enabled = False               ' if using outside equipment to pick the numbers, then the option to hide the flashboard is not available because the current number is not known except after checking
                FlashboardDisplayAlwaysRadioButton.Checked = True                      ' always show the flashboard

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PickNumbersOtherEquipmentRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashbaordDisplayCheckingOnlyRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashbaordDisplayCheckingOnlyRadioButton.CheckedChanged
        Try
            ' Checking-only turns the flashboard off in settings and swaps the step 2 preview for
            ' one without a flashboard.
            If FlashbaordDisplayCheckingOnlyRadioButton.Checked Then
                ' Set the option to show the flashboard
                My.Settings.PrimaryScreen_ShowFlashBoard = False
                ' Redraw the Lee's Bingo Launch image 
                PictureBox5.Image = My.Resources.RegularCaller_noflashboard_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashbaordDisplayCheckingOnlyRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashboardDisplayAlwaysRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashboardDisplayAlwaysRadioButton.CheckedChanged
        Try
            If FlashboardDisplayAlwaysRadioButton.Checked Then
                ' Set the option to show the flashboard
                My.Settings.PrimaryScreen_ShowFlashBoard = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox5.Image = My.Resources.RegularCaller_10x9flashboard_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashboardDisplayAlwaysRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashboardDisplay15x6RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashboardDisplay15x6RadioButton.CheckedChanged
        Try
            ' These four handlers set the matching grid option on the main window. The step's own
            ' caption says they only matter for 90 number bingo.
            If FlashboardDisplay15x6RadioButton.Checked Then
                ' Set the option to show the flashboard
                MainForm.Grid15x6RadioButton.Checked = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox1.Image = My.Resources.RegularCaller_15x6flashboard_FAWN_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashboardDisplay15x6RadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashboardDisplay10x9RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashboardDisplay10x9RadioButton.CheckedChanged
        Try
            If FlashboardDisplay10x9RadioButton.Checked Then
                ' Set the option to show the flashboard
                MainForm.Grid10x9RadioButton.Checked = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox1.Image = My.Resources.RegularCaller_10x9flashboard_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashboardDisplay10x9RadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashboardDisplay9x10RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashboardDisplay9x10RadioButton.CheckedChanged
        Try
            If FlashboardDisplay9x10RadioButton.Checked Then
                ' Set the option to show the flashboard
                MainForm.Grid9x10RadioButton.Checked = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox1.Image = My.Resources.RegularCaller_9x10flashboard_FAWN_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashboardDisplay9x10RadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub FlashboardDisplay6x15RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FlashboardDisplay6x15RadioButton.CheckedChanged
        Try
            If FlashboardDisplay6x15RadioButton.Checked Then
                ' Set the option to show the flashboard
                MainForm.Grid6x15RadioButton.Checked = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox1.Image = My.Resources.RegularCaller_6x15flashboard_FAWN_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "FlashboardDisplay6x15RadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub HideCallingSpeedRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles HideCallingSpeedRadioButton.CheckedChanged
        Try
            ' Only the stored flag and the preview change here; the opposite choice restores the
            ' default preview.
            If HideCallingSpeedRadioButton.Checked Then

                ' Hide the game pacer
                My.Settings.HideCallingSpeedSelector = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox2.Image = My.Resources.RegularCaller_nogamepacer_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "HideCallingSpeedRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ShowCallingSpeedRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles ShowCallingSpeedRadioButton.CheckedChanged
        Try
            If ShowCallingSpeedRadioButton.Checked Then

                ' Show the game pacer
                My.Settings.HideCallingSpeedSelector = False
                ' Redraw the Lee's Bingo Launch image 
                PictureBox2.Image = My.Resources.RegularCaller_15x6flashboard_FAWN_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ShowCallingSpeedRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub HideBingoLingoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles HideBingoLingoRadioButton.CheckedChanged
        Try
            If HideBingoLingoRadioButton.Checked Then
                ' Hide the bingo lingo
                My.Settings.PrimaryScreen_ShowBingoLingo = False
                ' Redraw the Lee's Bingo Launch image 
                PictureBox3.Image = My.Resources.RegularCaller_15x6_FAWN_NoBingoLingo_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "HideBingoLingoRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ShowBingoLingoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles ShowBingoLingoRadioButton.CheckedChanged
        Try
            If ShowBingoLingoRadioButton.Checked Then
                ' Show the bingo lingo
                My.Settings.PrimaryScreen_ShowBingoLingo = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox3.Image = My.Resources.RegularCaller_15x6flashboard_FAWN_284x160

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ShowBingoLingoRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub OtherTicketsRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles OtherTicketsRadioButton.CheckedChanged
        Try
            If OtherTicketsRadioButton.Checked Then
                ' The three ticket choices each check one radio button on the main window; this
                ' wizard does not clear the other two itself.
                MainForm.OtherTickets_Regular_RadioButton.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "OtherTicketsRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SoftwarePrintedTicketsRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SoftwarePrintedTicketsRadioButton.CheckedChanged
        Try
            If SoftwarePrintedTicketsRadioButton.Checked Then
                MainForm.SoftwarePrintedTickets_Regular_RadioButton.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SoftwarePrintedTicketsRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub DalreLioTicketsRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles DalreLioTicketsRadioButton.CheckedChanged
        Try
            If DalreLioTicketsRadioButton.Checked Then
                MainForm.BelreVioTickets_Regular_RadioButton.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DalreLioTicketsRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub LateClaimsNotAllowedRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles LateClaimsNotAllowedRadioButton.CheckedChanged
        Try
            If LateClaimsNotAllowedRadioButton.Checked Then
                ' The late claim and speech answers only write settings and have no preview
                ' picture.
                My.Settings.AllowLateClaims = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LateClaimsNotAllowedRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LateClaimsAllowedRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles LateClaimsAllowedRadioButton.CheckedChanged
        Try
            If LateClaimsAllowedRadioButton.Checked Then
                My.Settings.AllowLateClaims = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "LateClaimsAllowedRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SpeechNoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SpeechNoRadioButton.CheckedChanged
        Try
            If SpeechNoRadioButton.Checked Then
                My.Settings.UseSpeech = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SpeechNoRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SpeechYesRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles SpeechYesRadioButton.CheckedChanged
        Try
            If SpeechYesRadioButton.Checked Then
                My.Settings.UseSpeech = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SpeechYesRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CurrentNumberFlashingNoRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles CurrentNumberFlashingNoRadioButton.CheckedChanged
        Try
            ' The step 9 preview shows a static or flashing current number to match
            ' FlashCurrentNumber.
            If CurrentNumberFlashingNoRadioButton.Checked Then
                ' Don't flash the big number above the flashboard
                My.Settings.FlashCurrentNumber = False
                ' Redraw the Lee's Bingo Launch image 
                PictureBox4.Image = My.Resources.RegularCaller_NotFlashing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CurrentNumberFlashingNoRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub CurrentNumberFlashingYesRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles CurrentNumberFlashingYesRadioButton.CheckedChanged
        Try
            If CurrentNumberFlashingYesRadioButton.Checked Then
                ' Flash the big number above the flashboard
                My.Settings.FlashCurrentNumber = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox4.Image = My.Resources.RegularChecker_Flashing_284x160
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CurrentNumberFlashingYesRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' This happens when you click on the sample print
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        Try
            ' Print the sample
            MainForm.FlyerSettings_Print_Button_Click(Me, EventArgs.Empty)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PrintButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub DisablePrizeMoneyRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles DisablePrizeMoneyRadioButton.CheckedChanged
        Try
            If DisablePrizeMoneyRadioButton.Checked Then
                ' Turn the prize money off
                My.Settings.PrizeMoney_Enabled = False
                ' Redraw the Lee's Bingo Launch image 
                PictureBox6.Image = My.Resources.RegularCaller_NotFlashing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DisablePrizeMoneyRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub EnablePrizeMoneyRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles EnablePrizeMoneyRadioButton.CheckedChanged
        Try
            If EnablePrizeMoneyRadioButton.Checked Then
                ' Turn the prize money on
                My.Settings.PrizeMoney_Enabled = True
                ' Redraw the Lee's Bingo Launch image 
                PictureBox6.Image = My.Resources.PrizeMoney_284x160
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EnablePrizeMoneyRadioButton_CheckedChanged", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
