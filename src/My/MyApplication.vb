Namespace My
    Partial Friend Class MyApplication

        ''' <summary> The settings and the language are loaded before the main form is made. </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            LoadSettingsAndLanguage()
            isInternetAvailable = CheckInternetAvailability(MainFolderOnline)
        End Sub
    End Class

End Namespace
