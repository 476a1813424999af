Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono's settings file keeps a setting that still holds its default value as an empty
        ' string, which reads back as Color.Empty: each value is given again before it is saved.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class
End Namespace
