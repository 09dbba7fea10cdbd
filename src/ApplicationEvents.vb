Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Loads the settings file beside the program, and takes the Windows user as the domain user
        ''' that cheques are saved and cancelled under when no one has logged in.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Configuration.ConfigLoader(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Config.ini"))
            Configuration.DomainUser = Environment.UserName
        End Sub

    End Class

End Namespace
