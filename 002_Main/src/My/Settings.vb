Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a setting that still holds its default as an empty value; setting each one to
        ' itself before saving makes it write the default.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each v As System.Configuration.SettingsPropertyValue In Me.PropertyValues
                If v.UsingDefaultValue Then v.PropertyValue = v.PropertyValue
            Next
        End Sub
    End Class
End Namespace
