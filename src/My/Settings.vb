Namespace My
    ' SettingsSaving is raised before the settings are saved.
    Partial Friend NotInheritable Class MySettings

        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' Mono saves a user setting that was never assigned as empty, so each one is assigned its own value.
            For Each p As System.Configuration.SettingsProperty In Properties
                If p.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class
End Namespace
