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
End Namespace
