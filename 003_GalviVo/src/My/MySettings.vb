Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono writes a string setting that was never read as empty, so each setting is read before a save.
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Dim Value As Object = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
