Namespace My
    Partial Friend NotInheritable Class MySettings
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' Mono saves a setting that was never read as an empty value instead of its shipped
            ' default; assigning each value as it stands makes Save write that value.
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
