''' <summary>
''' The module functions that the jobs rest on: DateFunction and Configuration.
''' </summary>
<TestFixture>
Public Class FunctionTests

    ''' <summary>
    ''' Load and the password test overwrite Configuration's shared values. Reloading Setup's
    ''' Config.ini after every test puts back the server, login and catalog that the other fixtures
    ''' connect with.
    ''' </summary>
    <TearDown>
    Public Sub ReloadTheSettings()
        BRIDEDOR.Configuration.ConfigLoader(Setup.SettingsFile)
    End Sub

    <Test>
    Public Sub DatesTurnBetweenScreenDatabaseAndChequeForms()
        ' Each form is traced here: the screen form is dd/MM/yyyy and the database form is
        ' yyyy-MM-dd. The cheque form has a three-letter upper-case month followed by an
        ' apostrophe and a two-digit year, so "28/02/2006" becomes "28 FEB' 06". Reading a cheque
        ' date back goes without the apostrophe, and the database result keeps only the two-digit
        ' year ("06-02-28").
        Assert.AreEqual("2006-02-28", BRIDEDOR.DateFunction.ThDate2DBDate("28/02/2006"))
        Assert.AreEqual("28/02/2006", BRIDEDOR.DateFunction.DBDate2ThDate("2006-02-28"))
        Assert.AreEqual("28 FEB' 06", BRIDEDOR.DateFunction.ThDate2ChequeDate("28/02/2006"))
        Assert.AreEqual("06-02-28", BRIDEDOR.DateFunction.ChequeDate2DBDate("28 FEB 06"))
        Assert.AreEqual("28/02/2006", BRIDEDOR.DateFunction.ChequeDate2ThDate("28 FEB 06"))
        Assert.AreEqual(DateTime.Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), BRIDEDOR.DateFunction.THDateNow())
        ' Every one of the five converters must turn an empty string into an empty string rather
        ' than fail or show a message.
        For Each convert As Func(Of String, String) In New Func(Of String, String)() {AddressOf BRIDEDOR.DateFunction.ThDate2DBDate, AddressOf BRIDEDOR.DateFunction.DBDate2ThDate, AddressOf BRIDEDOR.DateFunction.ThDate2ChequeDate,
                                                         AddressOf BRIDEDOR.DateFunction.ChequeDate2DBDate, AddressOf BRIDEDOR.DateFunction.ChequeDate2ThDate}
            Assert.AreEqual("", convert(""))
        Next
    End Sub

    <Test>
    Public Sub ChequeDatesLeaveAnUnknownMonthBlankAndRefuseAShortYear()
        ' An unknown month such as 13 leaves both the month name and its apostrophe out, so only
        ' the two spaces around it remain.
        Assert.AreEqual("28  06", BRIDEDOR.DateFunction.ThDate2ChequeDate("28/13/2006"))
        Dim result As String = Nothing
        ' A two-digit year and a dash-separated date are each refused with exactly one message box
        ' and an empty result. MessagesOf answers that box so the call can return.
        Assert.AreEqual(1, MessagesOf(Sub() result = BRIDEDOR.DateFunction.ThDate2ChequeDate("28/02/06")).Count)
        Assert.AreEqual("", result)
        Assert.AreEqual(1, MessagesOf(Sub() result = BRIDEDOR.DateFunction.ThDate2DBDate("28-02-2006")).Count)
        Assert.AreEqual("", result)
    End Sub

    <Test>
    Public Sub AMonthIsLockedOnlyByAStarFlag()
        ' The lock table is emptied first so that only these two rows exist. Month 10 then has no
        ' row at all.
        Execute("DELETE FROM CS_YEARMONTH_LOCK")
        Execute("INSERT INTO CS_YEARMONTH_LOCK VALUES ('2026', '11', '*')")
        Execute("INSERT INTO CS_YEARMONTH_LOCK VALUES ('2026', '12', 'N')")
        ' Only the '*' flag locks a month. An 'N' row and a missing row both count as unlocked.
        Assert.IsTrue(BRIDEDOR.DateFunction.IsYearMonthLocked("2026", "11"))
        Assert.IsFalse(BRIDEDOR.DateFunction.IsYearMonthLocked("2026", "12"))
        Assert.IsFalse(BRIDEDOR.DateFunction.IsYearMonthLocked("2026", "10"))
    End Sub

    ''' <summary>
    ''' Loads a settings file of these lines and returns the sections chosen.
    ''' </summary>
    Private Function Load(ByVal ParamArray lines As String()) As String
        ' The file is written into Setup's temporary folder, so the tests' own Config.ini is never
        ' touched. The ArrayList ConfigLoader returns holds the numbers of the chosen sections,
        ' joined here as "1,2".
        Dim settings As String = Path.Combine(Setup.Folder, "settings.ini")
        File.WriteAllLines(settings, lines)
        Dim found As ArrayList = BRIDEDOR.Configuration.ConfigLoader(settings)
        Return String.Join(",", found.ToArray())
    End Function

    <Test>
    Public Sub TheSectionWhoseAddressPrefixFitsFillsTheSettings()
        ' DATABASE_01's prefix "999." does not fit this machine's address, while DATABASE_02's
        ' empty prefix does. So only "2" is chosen, and its values fill the settings.
        Assert.AreEqual("2", Load("[GENERAL]", "DATABASE_COUNT=2", "[DATABASE_01]", "IPFORMAT=999.", "DATASOURCE=elsewhere",
                                  "[DATABASE_02]", "IPFORMAT=", "DATASOURCE=here", "DATABASE_FACTORY=F", "SQLUSER=U", "SQLPASSWD=", "USE_DOMAIN=true", "DOMAIN_NAME=D"))
        Assert.AreEqual("here|F|U||True|D", String.Join("|", BRIDEDOR.Configuration.CFDataSource, BRIDEDOR.Configuration.CFDatabase, BRIDEDOR.Configuration.CFUser,
                                                         BRIDEDOR.Configuration.CFPasswd, BRIDEDOR.Configuration.UseDomain, BRIDEDOR.Configuration.DomainName))
        ' The connection string is built from the chosen section in a fixed order. The workstation
        ' id takes the data source, and the empty password stays as "Password=;".
        Assert.AreEqual("workstation id=here;packet size=4096;user id=U;Password=;data source=here;persist security info=False;initial catalog=F", BRIDEDOR.Configuration.GetSqlConnString())
    End Sub

    <Test>
    Public Sub NoSelectionOrTwoFittingSectionsFillNothing()
        Assert.AreEqual("", Load("[GENERAL]", "AUTO_SELECT_SERVER=False", "[DATABASE_01]", "IPFORMAT=", "DATASOURCE=here"))
        ' When both sections fit, both numbers come back, yet neither data source is taken.
        Assert.AreEqual("1,2", Load("[GENERAL]", "DATABASE_COUNT=2", "[DATABASE_01]", "IPFORMAT=", "DATASOURCE=here", "[DATABASE_02]", "IPFORMAT=", "DATASOURCE=there"))
        Assert.AreNotEqual("here", BRIDEDOR.Configuration.CFDataSource)
        Assert.AreNotEqual("there", BRIDEDOR.Configuration.CFDataSource)
    End Sub

    <Test>
    Public Sub AWrongPasswordGivesTheLoginErrorOnTheScreen()
        ' The password comes from Config.ini, so a wrong one makes the server refuse the login.
        ' Opening CH02Form then shows the server's error text in a message box. TearDown restores
        ' the password.
        BRIDEDOR.Configuration.CFPasswd = "wrong"
        Dim form As BRIDEDOR.CH02Form = BRIDEDOR.My.MyProject.Forms.CH02Form
        StringAssert.StartsWith("Login failed for user 'bridedor'.", MessagesOf(AddressOf form.Show)(0))
        form.Close()
    End Sub

End Class
