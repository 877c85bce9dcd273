Namespace My

    Partial Friend NotInheritable Class MySettings

        'Mono writes an empty value for each setting still at its default, so every
        'setting is given its own value before a save; then all are written in full.
        Private Sub MySettings_SettingsSaving(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each setting As System.Configuration.SettingsProperty In Me.Properties
                Me(setting.Name) = Me(setting.Name)
            Next
        End Sub

    End Class

End Namespace
