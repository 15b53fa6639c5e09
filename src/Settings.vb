Partial Friend NotInheritable Class MySettings

    ''' <summary>
    ''' Mono saves a setting still at its default as an empty value, which then fails to load:
    ''' every value is set again before the settings are saved, so that all are written.
    ''' </summary>
    Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
        For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
            value.PropertyValue = value.PropertyValue
        Next
    End Sub
End Class
