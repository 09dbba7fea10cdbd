''' <summary>
''' The cheque report (CH04Form), opened through MainPage's item as the program opens it.
''' </summary>
<TestFixture>
Public Class ReportTests

    Private form As BRIDEDOR.CH04Form

    <SetUp>
    Public Sub OpenWithFourCheques()
        Execute("DELETE FROM CS_SUPPLIER_CHEQUE")
        Execute("DELETE FROM CS_LOG_CHEQUE")
        ' The suppliers are inserted S002 first, so the lookup's order cannot come from insertion
        ' order.
        Execute("INSERT INTO CS_SUPPLIER_CHEQUE VALUES (@p0, @p1, @p2, @p3)", "S002", "บริษัท สอง", "Second Co", "2 Road")
        Execute("INSERT INTO CS_SUPPLIER_CHEQUE VALUES (@p0, @p1, @p2, @p3)", "S001", "บริษัท หนึ่ง", "First Co", "1 Road")
        For Each cheque As Object() In {New Object() {"CQ-3", "S002", "KASIKORNBANK", 300, "2026-12-10"}, New Object() {"CQ-1", "S001", "KASIKORNBANK", 100, "2026-12-01"},
                                        New Object() {"CQ-2", "S001", "KRUNGSRI", 200, "2026-12-05"}, New Object() {"CQ-4", "S002", "SUMITOMO MITSUI BANKING CORPORATION", 400, "2026-11-20"}}
            ' @p1 fills both CUST_CODE and CUST_NAME with the supplier code. The cheques span two
            ' banks per supplier and dates from 20/11 to 10/12, which is enough to test each
            ' filter on its own.
            Execute("INSERT INTO CS_LOG_CHEQUE (CHEQUE_NO, CUST_CODE, CUST_NAME, BANK, AMOUNT, CHEQUE_DATE) VALUES (@p0, @p1, @p1, @p2, @p3, @p4)", cheque)
        Next
        ' MainPage's third menu item opens the report as the program does, on the default CH04Form
        ' instance. DoEvents lets its load run before the test reads it.
        BRIDEDOR.My.MyProject.Forms.MainPage.MainMenuStrip.Items(2).PerformClick()
        form = BRIDEDOR.My.MyProject.Forms.CH04Form
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseForm()
        form.Close()
    End Sub

    ''' <summary>
    ''' Views the report for the supplier and bank chosen and the dates given, and returns the
    ''' grid's rows.
    ''' </summary>
    Private Function View(ByVal supplier As String, ByVal bank As Integer, ByVal beginDate As String, ByVal endDate As String) As String
        ' Every call sets all four inputs, so one View call does not carry a filter into the next.
        form.LookUpSupCode.Text = supplier
        form.RadioGroup1.SelectedIndex = bank
        form.TbxBeginDate.Text = beginDate
        form.TbxEndDate.Text = endDate
        ' A report run must show no message box. MessagesOf answers any that appear, so the test
        ' fails rather than hangs.
        CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        Dim rows As New List(Of String)
        For Each row As DataGridViewRow In form.GridControl1.Rows
            ' Cells 0, 2, 3 and 4 give code, bank, amount and date; cell 1 is left out. The date
            ' is stored as "2026-12-01" but read back in screen form as "01/12/2026".
            rows.Add(String.Join(" ", row.Cells(0).Value, row.Cells(2).Value, row.Cells(3).Value, row.Cells(4).Value))
        Next
        Return String.Join(", ", rows)
    End Function

    <Test>
    Public Sub OpenListsSuppliersWithAllLastAndClosingEnablesTheItem()
        ' The lookup holds the two suppliers and then "ALL" as its last row, with nothing chosen
        ' at first.
        Dim suppliers As DataTable = CType(form.LookUpSupCode.Properties.DataSource, DataTable)
        Assert.AreEqual(3, suppliers.Rows.Count)
        Assert.AreEqual("ALL ทั้งหมด", suppliers.Rows(2)("CUST_CODE") & " " & suppliers.Rows(2)("CUST_NAME_TH"))
        Assert.IsNull(form.LookUpSupCode.EditValue)
        Assert.AreEqual("ALL", form.RadioGroup1.Properties.Items(form.RadioGroup1.SelectedIndex).Description)
        ' The menu's BarButtonItem5 stays disabled while the report is open and is enabled again
        ' by closing it.
        Assert.IsFalse(BRIDEDOR.My.MyProject.Forms.MainPage.BarButtonItem5.Enabled)
        form.Close()
        Assert.IsTrue(BRIDEDOR.My.MyProject.Forms.MainPage.BarButtonItem5.Enabled)
    End Sub

    <Test>
    Public Sub ViewReportListsTheSuppliersChequesNarrowedByBankAndDates()
        ' As the expected rows show, bank index 4 lets every bank through and index 2 keeps only
        ' KASIKORNBANK. With S001 and a begin date of 02/12, the only KASIKORNBANK cheque is dated
        ' 01/12, so nothing is left.
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026, S001 KRUNGSRI 200 05/12/2026", View("S001", 4, "", ""))
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026", View("S001", 2, "", ""))
        Assert.AreEqual("S001 KRUNGSRI 200 05/12/2026", View("S001", 4, "02/12/2026", "31/12/2026"))
        Assert.AreEqual("", View("S001", 2, "02/12/2026", ""))
    End Sub

    <Test>
    Public Sub ViewReportOverAllSuppliersNarrowsByBankAndDates()
        ' S001's cheques come first, even though S002 was inserted first. Within S002, the 10/12
        ' cheque is listed before the 20/11 one.
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026, S001 KRUNGSRI 200 05/12/2026, S002 KASIKORNBANK 300 10/12/2026, S002 SUMITOMO MITSUI BANKING CORPORATION 400 20/11/2026", View("ALL", 4, "", ""))
        Assert.AreEqual("S002 KASIKORNBANK 300 10/12/2026", View("ALL", 2, "05/12/2026", "31/12/2026"))
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026, S002 KASIKORNBANK 300 10/12/2026", View("ALL", 2, "", ""))
        Assert.AreEqual("S001 KRUNGSRI 200 05/12/2026, S002 KASIKORNBANK 300 10/12/2026", View("ALL", 4, "05/12/2026", ""))
        ' Both date bounds are inclusive and an empty bound is open. An end date of 01/12 keeps
        ' the 01/12 cheque and the 20/11 one. A range of 01/12 to 05/12 keeps both ends.
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026, S002 SUMITOMO MITSUI BANKING CORPORATION 400 20/11/2026", View("ALL", 4, "", "01/12/2026"))
        Assert.AreEqual("S001 KASIKORNBANK 100 01/12/2026, S001 KRUNGSRI 200 05/12/2026", View("ALL", 4, "01/12/2026", "05/12/2026"))
    End Sub

End Class
