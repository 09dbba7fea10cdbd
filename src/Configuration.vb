''' <summary>
''' Picks a database section from an INI file by matching this machine's IPv4 address against each
''' section's IPFORMAT prefix. It then publishes that section's SQL login and domain settings as
''' module-wide globals. ConfigLoader must run first and return exactly one match. Only then can
''' GetSqlConnString build a useful connection string from CFDataSource, CFUser, CFPasswd and
''' CFDatabase.
''' </summary>
Module Configuration
#Region "GlobalConfigFile"

    Public CFDescription
    Public CFDataSource
    Public CFDatabase
    Public CFAccountDatabase
    Public CFGLDatabase
    Public CFUser
    Public CFPasswd
    Public CF_ACC_BRANCH_CODE

#End Region


    Public LoginUser
    Public LoginName
    Public LoginLevel
    Public LoginManagerFlag
    Public LoginUserGroup
    Public LoginAccountFlag
    Public AuthenStatus As Boolean
    Public UseDomain As Boolean
    Public var1
    ''' <summary>
    ''' DomainName and DomainServer change only when the matched section has USE_DOMAIN set to TRUE,
    ''' so otherwise they keep these empty defaults or earlier values.
    ''' </summary>
    Public DomainName As String = ""
    Public DomainServer As String = ""
    Public DomainUser As String = ""
    Public ServerName As String = "CSMW"

    Public TypeBank As String
    Public CustCode As String
    Public CustName As String
    Public TDate As String
    Public Amount As String
    Public ACPayee As String
    Public BDate As String
    Public EDate As String


    ''' <summary>
    ''' Returns the 1-based DATABASE_nn section numbers whose IPFORMAT is a prefix of this machine's
    ''' first IPv4 address. The CF* and domain globals are filled only when exactly one section matches.
    ''' An empty or multi-entry list leaves them as they were.
    ''' </summary>
    Public Function ConfigLoader(ByVal inipath As String) As ArrayList

        Dim iFound As Integer
        Dim addresses As System.Net.IPAddress()
        Dim host As System.Net.IPHostEntry
        host = System.Net.Dns.GetHostEntry(System.Environment.MachineName)
        addresses = host.AddressList
        ' Only the first IPv4 address from the DNS lookup is matched, or the first address when it
        ' lists none, since IPFORMAT holds a dotted IPv4 prefix.
        Dim ip As String = If(Array.Find(addresses, Function(a) a.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork), addresses(0)).ToString

        ConfigLoader = New ArrayList()
        Dim ini As New IniFile(inipath)
        Dim ipLoader As New ArrayList()

        ' End stops the whole application here, so callers never see a return value when the INI
        ' file is missing.
        If Not ini.IsCFGFileExist() Then
            MsgBox("Program Config File not Exit.")
            End
        End If

        ' Val reads only leading digits, so a non-numeric DATABASE_COUNT gives 0; then no section
        ' is scanned and an empty list comes back.
        Dim iDBCount As Integer = CInt(Val(ini.GetString("GENERAL", "DATABASE_COUNT", "5")))
        Dim sAutoSelectServer As String = ini.GetString("GENERAL", "AUTO_SELECT_SERVER", "")

        ' Only the word FALSE, in any case, switches auto-selection off and returns an empty list.
        ' A missing or other value goes on to match sections.
        If sAutoSelectServer.ToUpper.CompareTo("FALSE") = 0 Then
            Return ConfigLoader
        Else

            For i As Integer = 1 To iDBCount
                ' Section names are padded to two digits (i = 3 reads DATABASE_03), and each list
                ' index is one less than its section number.
                ipLoader.Add(ini.GetString("DATABASE_" & i.ToString("00"), "IPFORMAT", "192.168.1"))
            Next

            iFound = 0
            For i As Integer = 0 To ipLoader.Count - 1
                Dim sSubstr As String = ip.Substring(0, Math.Min(ip.Length, ipLoader(i).ToString.Length))

                If String.Compare(ipLoader(i).ToString, sSubstr) = 0 Then
                    ConfigLoader.Add(i + 1)
                End If
            Next

            ' With two or more matches the list is returned and no globals are loaded, so the
            ' caller has to choose a section.
            If ConfigLoader.Count = 0 Then
                Return ConfigLoader
            ElseIf ConfigLoader.Count = 1 Then
                iFound = CInt(ConfigLoader.Item(0))

                Try

                    CFDescription = ini.GetString("DATABASE_" & iFound.ToString("00"), "DESCRIPTION", "")
                    CFDataSource = ini.GetString("DATABASE_" & iFound.ToString("00"), "DATASOURCE", "XXX")
                    CFDatabase = ini.GetString("DATABASE_" & iFound.ToString("00"), "DATABASE_FACTORY", "XXX")
                    CFAccountDatabase = ini.GetString("DATABASE_" & iFound.ToString("00"), "DATABASE_ACCOUNT", "XXX")

                    CFUser = ini.GetString("DATABASE_" & iFound.ToString("00"), "SQLUSER", "XXX")
                    CFPasswd = ini.GetString("DATABASE_" & iFound.ToString("00"), "SQLPASSWD", "YOUR_DB_PASSWORD")

                    UseDomain = IIf(ini.GetString("DATABASE_" & iFound.ToString("00"), "USE_DOMAIN", "FALSE").ToUpper = "TRUE", True, False)

                    If UseDomain Then
                        DomainName = ini.GetString("DATABASE_" & iFound.ToString("00"), "DOMAIN_NAME", "ZALVETIA")
                        DomainServer = ini.GetString("DATABASE_" & iFound.ToString("00"), "DOMAIN_SERVER", "ZALVETIA")
                    End If


                Catch ex As Exception
                    ' A failure while reading keys leaves the globals partly updated, and the
                    ' one-entry list is still returned.
                    MsgBox(ex.Message)
                End Try
            End If
        End If

    End Function

    ''' <summary>
    ''' Builds a SQL Server connection string from the globals ConfigLoader set. CFDataSource serves
    ''' as both workstation id and data source, and each value is inserted as-is.
    ''' </summary>
    Public Function GetSqlConnString()
        Dim ConnStr As String
        ConnStr = "workstation id=" + CFDataSource + ";packet size=4096;user id=" + CFUser + ";Password=" + CFPasswd + ";data source=" + CFDataSource + ";persist security info=False;initial catalog=" + CFDatabase
        Return (ConnStr)
    End Function

    
End Module
