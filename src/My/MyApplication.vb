Namespace My
    Partial Friend Class MyApplication

        ''' <summary> The settings and the language are loaded before the main form is made. </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            LoadSettingsAndLanguage()
            isInternetAvailable = CheckInternetAvailability(MainFolderOnline)
        End Sub

        ''' <summary> A failure that no handler caught is reported like the others, and the program goes on. </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            CreateCrashFile(e.Exception, True, "", MsgBoxStyle.Exclamation)
            e.ExitApplication = False
        End Sub
    End Class

End Namespace
