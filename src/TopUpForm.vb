' Lets the user buy a registration top-up of one, three, six or twelve months. Each purchase
' button appends the registration name and the pre-top-up expiry date to a custom query parameter.
' It then closes the form and opens the matching hosted payment page in the default browser with
' that parameter attached.
Imports System.IO.Ports

Public Class TopUpForm

    ''' <summary>
    ''' Starts as the query-string key for custom data, and each purchase handler appends to this
    ''' field in place rather than building a new string.
    ''' </summary>
    Private CustomInfo As String = "&custom="
    ''' <summary>
    ''' Separates the name from the expiry date in the custom value. For example, the name "Jo
    ''' Smith" gives "&amp;custom=Jo+Smith*" followed by the date text.
    ''' </summary>
    Private Delimeter As String = "*"


    Private Sub TopUpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TopUpTitleLabel.Image = My.Resources.TitleLabelImage64x64
            Me.Icon = My.Resources.DalreLioIcon
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TopUpForm_Load", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub TopUpCloseButton_Click(sender As Object, e As EventArgs) Handles TopUpCloseButton.Click
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TopUpCloseButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub Purchase1MonthTopUpButton_Click(sender As Object, e As EventArgs) Handles Purchase1MonthTopUpButton.Click
        Try
            ' Spaces become "+" as in form-encoded query strings; other characters are passed on
            ' unchanged.
            CustomInfo &= Replace(My.Settings.RegistrationName, " ", "+")
            CustomInfo &= Delimeter & PreTopUpRegistrationExpiryDate
            Me.Close()
            ' Process.Start hands the URL to the shell, which opens the default browser; the
            ' hosted button id in the URL selects the top-up length.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_1_MONTH" & CustomInfo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Purchase1MonthTopUpButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Built the same way as the one-month purchase; only the hosted button id differs.
    ''' </summary>
    Private Sub Purchase3MonthTopUpButton_Click(sender As Object, e As EventArgs) Handles Purchase3MonthTopUpButton.Click
        Try
            CustomInfo &= Replace(My.Settings.RegistrationName, " ", "+")
            CustomInfo &= Delimeter & PreTopUpRegistrationExpiryDate
            Me.Close()
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_3_MONTHS" & CustomInfo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Purchase3MonthTopUpButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Built the same way as the one-month purchase; only the hosted button id differs.
    ''' </summary>
    Private Sub Purchase6MonthTopUpButton_Click(sender As Object, e As EventArgs) Handles Purchase6MonthTopUpButton.Click
        Try
            CustomInfo &= Replace(My.Settings.RegistrationName, " ", "+")
            CustomInfo &= Delimeter & PreTopUpRegistrationExpiryDate
            Me.Close()
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_6_MONTHS" & CustomInfo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Purchase6MonthTopUpButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Built the same way as the one-month purchase; only the hosted button id differs.
    ''' </summary>
    Private Sub Purchase1YearTopUpButton_Click(sender As Object, e As EventArgs) Handles Purchase1YearTopUpButton.Click
        Try
            CustomInfo &= Replace(My.Settings.RegistrationName, " ", "+")
            CustomInfo &= Delimeter & PreTopUpRegistrationExpiryDate
            Me.Close()
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=BUTTON_ID_1_YEAR" & CustomInfo)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Purchase1YearTopUpButton_Click", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
