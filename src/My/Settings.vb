Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono saves a setting that still holds its default value as an empty value, which it
        ''' cannot read back at the next start. Giving every setting its own value before the save
        ''' makes each one be written as it is.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each Setting As System.Configuration.SettingsProperty In Me.Properties
                Me(Setting.Name) = Me(Setting.Name)
            Next
        End Sub

    End Class

End Namespace
