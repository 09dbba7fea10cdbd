''' <summary>
''' Before any test: starts the SQL Server stand-in with the schema on an empty data folder, on the
''' port and with the login of the settings file beside the program, and loads those settings as the
''' program's start does. After the tests: stops it.
''' </summary>
<SetUpFixture>
Public Class Setup

    Friend Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "bridedor-tests-" & Process.GetCurrentProcess().Id)
    Friend Shared ReadOnly SettingsFile As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "Config.ini")
    Private Shared server As Process

    <OneTimeSetUp>
    Public Sub StartServer()
        Dim settings As New BRIDEDOR.IniFile(SettingsFile)
        Dim arguments As String = String.Format("SqlServer.exe --port {0} --data ""{1}"" --user {2} --password {3} --database {4} --script schema.sql",
                                                settings.GetString("DATABASE_01", "DATASOURCE", "").Split(","c)(1), Path.Combine(Folder, "data"),
                                                settings.GetString("DATABASE_01", "SQLUSER", ""), settings.GetString("DATABASE_01", "SQLPASSWD", ""),
                                                settings.GetString("DATABASE_01", "DATABASE_FACTORY", ""))
        server = Process.Start(New ProcessStartInfo("mono", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = TestContext.CurrentContext.TestDirectory})
        Do Until server.StandardOutput.ReadLine().StartsWith("listening")
        Loop
        Environment.SetEnvironmentVariable("CRYSTAL_PRINTER_DIR", Path.Combine(Folder, "printed"))
        BRIDEDOR.Configuration.ConfigLoader(SettingsFile)
        BRIDEDOR.Configuration.DomainUser = Environment.UserName
    End Sub

    <OneTimeTearDown>
    Public Sub StopServer()
        server.Kill()
        server.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub

End Class
