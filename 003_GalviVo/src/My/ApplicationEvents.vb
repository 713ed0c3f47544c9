Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs the licence path before the main window is created; the program ends when it is not authorised.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            MoveSoftwareLicenseFilesIfApplicable()
            If Not IsApplicationAuthorized() Then e.Cancel = True
        End Sub
    End Class

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Under Mono a save writes only the settings read so far, and every other one reads back
        ''' empty afterwards: reading them all first keeps their values.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Dim Value As Object = Me(p.Name)
            Next
        End Sub
    End Class
End Namespace
