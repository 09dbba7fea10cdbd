Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Cheque management and printing (CH01Form, CH03Form), opened as MainPage's item opens it: the
''' default instance of CH01Form.
''' </summary>
<TestFixture>
Public Class ChequeTests

    ''' <summary>
    ''' This is the default instance from My.Forms. TearDown closes it, and closing a shown form
    ''' disposes it, so the next SetUp gets a fresh form from My.Forms.
    ''' </summary>
    Private form As BRIDEDOR.CH01Form
    ''' <summary>
    ''' PrintedPage expects exactly one file in this folder. That is why it is deleted before each
    ''' print, and why the tests check that it does not exist when nothing was printed.
    ''' </summary>
    Private ReadOnly printed As String = Path.Combine(Setup.Folder, "printed")

    <SetUp>
    Public Sub OpenWithASupplierAndItsPayment()
        ' Every table the form reads is emptied first, so each test starts from the same rows.
        ' Supplier S001 is tied to vendor V01 through the mapping below, and V01 has bank BTMU and
        ' purchase PS-9. CS_LOV_MASTER supplies the pay date, and PS_PAYMENT holds payment PAY-1.
        For Each table As String In {"CS_SUPPLIER_CHEQUE", "CS_LOG_CHEQUE", "CS_LOV_MASTER", "PS_VENDER", "PS_BANK", "PS_PURCHASE", "PS_PURCHASE_MAPPING", "PS_PAYMENT"}
            Execute("DELETE FROM " & table)
        Next
        Execute("INSERT INTO CS_SUPPLIER_CHEQUE VALUES (@p0, @p1, @p2, @p3)", "S001", "บริษัท หนึ่ง", "First Co", "1 Road")
        Execute("INSERT INTO CS_LOV_MASTER VALUES ('PAY_DATE', @p0)", "10/12/2026")
        Execute("INSERT INTO PS_BANK VALUES (@p0, @p1)", "BTMU", "Tokyo-Mitsubishi")
        Execute("INSERT INTO PS_VENDER VALUES (@p0, @p1, @p2, @p3, @p4)", "V01", "First Co", "1 Road", "", "BTMU")
        ' The 1500 on purchase PS-9 is what the tests expect to see as "1,500.00" in the amount
        ' box and in the report's V_AMOUNT.
        Execute("INSERT INTO PS_PURCHASE VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", "PS-9", "V01", "2026-12-10", "8", 1500, 105, "")
        ' The 2026 row is what links S001 to V01. ThePaymentsBankDecidesTheBankChoice moves it to
        ' 2025 and then expects no amount and no payment number.
        Execute("INSERT INTO PS_PURCHASE_MAPPING VALUES (@p0, @p1, @p2)", "V01", 2026, "S001")
        Execute("INSERT INTO PS_PAYMENT VALUES (@p0)", "PAY-1")
        If Directory.Exists(printed) Then Directory.Delete(printed, True)
        form = BRIDEDOR.My.MyProject.Forms.CH01Form
        form.Show()
        ' DoEvents lets queued window messages run before any test reads the form.
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseForms()
        ' This walks backwards because Close removes a form from OpenForms, which would shift the
        ' indexes of the forms still to be visited.
        For index As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If TypeOf Application.OpenForms(index) Is BRIDEDOR.CH03Form Then Application.OpenForms(index).Close()
        Next
        form.Close()
    End Sub

    ''' <summary>
    ''' Nine values are joined in a fixed order: cheque number, pay date, cheque date, supplier
    ''' code, name, amount, A/C check, bank index and pay number. Every expected string in these
    ''' tests follows that order, for example "|10/12/2026|...|False|0|" right after opening.
    ''' </summary>
    Private Function Shown() As String
        Return String.Join("|", form.TbxCHEQUE_NO.Text, form.TbxPAY_DATE.Text, form.TbxCHEQUE_DATE.Text, form.TbxVCODE.EditValue, form.TbxVNAME.Text,
                           form.TbxAmount.Text, form.CheckAC.Checked, form.RdoBank.SelectedIndex, form.TbxPAY_NO.Text)
    End Function

    ''' <summary>
    ''' The report's class name comes first, then one "name = value" per parameter. Tests that only
    ''' care which report is shown split on "|" and keep element 0.
    ''' </summary>
    Private Function Preview() As String
        Dim report As ReportDocument = CType(form.ReportViewerMini1.CrystalReportViewer1.ReportSource, ReportDocument)
        Dim lines As New List(Of String) From {report.GetType().Name}
        For Each field As ParameterFieldDefinition In report.DataDefinition.ParameterFields
            lines.Add(field.Name & " = " & Convert.ToString(field.CurrentValue))
        Next
        Return String.Join("|", lines)
    End Function

    Private Function PrintedPage() As String
        Dim pages As String() = Directory.GetFiles(printed)
        Assert.AreEqual(1, pages.Length)
        Return String.Join("|", File.ReadAllLines(pages(0)))
    End Function

    ''' <summary>
    ''' The view must succeed without messages before printing, because BtnPrint stays disabled
    ''' until a preview has been made.
    ''' </summary>
    Private Sub ViewAndPrint(ByVal chequeNo As String, ByVal bank As Integer)
        form.TbxCHEQUE_NO.Text = chequeNo
        form.TbxVCODE.Text = "S001"
        form.RdoBank.SelectedIndex = bank
        CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnPrint.PerformClick))
    End Sub

    <Test>
    Public Sub OpenListsSuppliersWithTodayAndThePayDate()
        Assert.AreEqual(1, CType(form.TbxVCODE.Properties.DataSource, DataTable).Rows.Count)
        ' Only the pay date (from CS_LOV_MASTER) and the cheque date (today as dd/MM/yyyy) are
        ' filled on opening. The A/C check starts unchecked and the first bank is chosen.
        Assert.AreEqual("|10/12/2026|" & DateTime.Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "||||False|0|", Shown())
        Assert.AreEqual("Eng", form.RdoLanguage.EditValue)
        Assert.IsFalse(form.BtnPrint.Enabled)
    End Sub

    <Test>
    Public Sub ChoosingASupplierShowsItsNameAndLooksUpItsPayment()
        form.TbxVCODE.Text = "S001"
        ' Choosing S001 brings in the name, the amount 1500 as "1,500.00", pay number PS-9, and
        ' turns the A/C check on.
        Assert.AreEqual("|10/12/2026|" & form.TbxCHEQUE_DATE.Text & "|S001|First Co|1,500.00|True|0|PS-9", Shown())
    End Sub

    <Test>
    Public Sub ThePaymentsBankDecidesTheBankChoice()
        ' Moving the vendor to KBANK is expected to select bank index 3.
        Execute("UPDATE PS_VENDER SET PS_BANK_CODE = 'KBANK'")
        Execute("INSERT INTO PS_BANK VALUES ('KBANK', 'Kasikorn')")
        form.TbxVCODE.Text = "S001"
        Assert.AreEqual(3, form.RdoBank.SelectedIndex)

        ' With no 2026 mapping, no payment is found. The bank index and the A/C check then keep
        ' the values the test set just before, 1 and False.
        Execute("UPDATE PS_PURCHASE_MAPPING SET [YEAR] = 2025")
        form.TbxVCODE.EditValue = Nothing
        form.RdoBank.SelectedIndex = 1
        form.CheckAC.Checked = False
        form.TbxVCODE.Text = "S001"
        Assert.AreEqual("|10/12/2026|" & form.TbxCHEQUE_DATE.Text & "|S001|First Co||False|1|", Shown())
    End Sub

    <Test>
    Public Sub SwitchingTheLanguageClearsTheSupplierAndShowsItsOtherName()
        form.TbxVCODE.Text = "S001"
        ' Index 0 switches away from the initial "Eng". The chosen supplier is cleared, and
        ' choosing it again shows its Thai name.
        form.RdoLanguage.SelectedIndex = 0
        Assert.IsNull(form.TbxVCODE.EditValue)
        Assert.AreEqual("", form.TbxVNAME.Text)
        form.TbxVCODE.Text = "S001"
        Assert.AreEqual("บริษัท หนึ่ง", form.TbxVNAME.Text)
    End Sub

    <Test>
    Public Sub TheDropDownAfterALanguageSwitchListsTheRefilledSuppliers()
        ' Focus leaves the supplier lookup before the switch, as it would when a user clicks the
        ' language choice.
        form.TbxVCODE.Focus()
        form.RdoLanguage.Focus()
        form.RdoLanguage.SelectedIndex = 0
        ChooseFromList(form.TbxVCODE, 0)
        Assert.AreEqual("บริษัท หนึ่ง", form.TbxVNAME.Text)
        CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        StringAssert.Contains("|V_CUST_NAME = บริษัท หนึ่ง|", Preview())
    End Sub

    <Test>
    Public Sub ChoosingTheSupplierChosenBeforeAClearChoosesItAgain()
        ChooseFromList(form.TbxVCODE, 0)
        form.BtnClear.PerformClick()
        ChooseFromList(form.TbxVCODE, 0)
        Assert.AreEqual("S001", form.TbxVCODE.EditValue)
        Assert.AreEqual("First Co", form.TbxVNAME.Text)
    End Sub

    ''' <summary>
    ''' The third leave with an empty box expects no message, so an empty pay number is not looked
    ''' up.
    ''' </summary>
    <Test>
    Public Sub LeavingPayNoKeepsAKnownNumberAndEmptiesAnUnknownOne()
        form.TbxPAY_NO.Text = "PAY-1"
        CollectionAssert.IsEmpty(MessagesOf(Sub() LeaveField(form.TbxPAY_NO)))
        Assert.AreEqual("PAY-1", form.TbxPAY_NO.Text)

        form.TbxPAY_NO.Text = "PAY-2"
        CollectionAssert.AreEqual({"ไม่มีเลขที่จ่ายนี้"}, MessagesOf(Sub() LeaveField(form.TbxPAY_NO)))
        Assert.AreEqual("", form.TbxPAY_NO.Text)

        CollectionAssert.IsEmpty(MessagesOf(Sub() LeaveField(form.TbxPAY_NO)))

        ' With the table gone, the database error comes first and the not-found message second,
        ' and the box is emptied. Finally recreates the table so the next SetUp can delete from
        ' it.
        Execute("DROP TABLE PS_PAYMENT")
        Try
            form.TbxPAY_NO.Text = "PAY-1"
            Dim messages As List(Of String) = MessagesOf(Sub() LeaveField(form.TbxPAY_NO))
            StringAssert.Contains("no such table: PS_PAYMENT", messages(0))
            Assert.AreEqual("ไม่มีเลขที่จ่ายนี้", messages(1))
            Assert.AreEqual("", form.TbxPAY_NO.Text)
        Finally
            Execute("CREATE TABLE PS_PAYMENT (PAY_NO varchar(20) PRIMARY KEY)")
        End Try
    End Sub

    <Test>
    Public Sub ViewReportPreviewsTheChosenBanksReport()
        form.TbxVCODE.Text = "S001"
        form.CheckAC.Checked = False
        Dim reports As New List(Of String)
        ' Banks 0 and 1 share the ViewTokyuNew preview. After the loop the last preview is bank
        ' 4's, and V_AC_PAYEE is 0 because the A/C check was turned off.
        For bank As Integer = 0 To 4
            form.RdoBank.SelectedIndex = bank
            CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnViewReport.PerformClick))
            reports.Add(Preview().Split("|"c)(0))
        Next
        CollectionAssert.AreEqual({"ViewTokyuNew", "ViewTokyuNew", "ViewKbank", "ViewSumi", "ViewBay"}, reports)
        Assert.AreEqual("ViewBay|V_CUST_CODE = S001|V_CUST_NAME = First Co|V_DATE = " & form.TbxCHEQUE_DATE.Text & "|V_AMOUNT = 1,500.00|V_AC_PAYEE = 0", Preview())
        ' The viewer's own print button is hidden, so printing goes only through BtnPrint, which
        ' becomes enabled after a successful view.
        Assert.IsFalse(form.ReportViewerMini1.CrystalReportViewer1.ShowPrintButton)
        Assert.IsTrue(form.BtnPrint.Enabled)
    End Sub

    <Test>
    Public Sub ViewReportNamesTheMissingFieldAndKeepsPrintOff()
        ' The view checks supplier, then date, then amount, and reports one field per click. Print
        ' stays disabled and no report is loaded.
        CollectionAssert.AreEqual({"This [Supplier Code] = """}, MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        form.TbxVCODE.Text = "S001"
        form.TbxCHEQUE_DATE.Text = ""
        CollectionAssert.AreEqual({"This [Date] = """}, MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        form.TbxCHEQUE_DATE.Text = "01/12/2026"
        form.TbxAmount.Text = ""
        CollectionAssert.AreEqual({"This [Amount] = """}, MessagesOf(AddressOf form.BtnViewReport.PerformClick))
        Assert.IsFalse(form.BtnPrint.Enabled)
        Assert.IsNull(form.ReportViewerMini1.CrystalReportViewer1.ReportSource)
    End Sub

    <Test>
    Public Sub PrintSavesTheChequeAndPrintsItsLayout()
        ' The cheque date typed as 01/12/2026 is printed as V_DATE 01122026. The stored
        ' CHEQUE_TYPE "1" matches the checked A/C box, and USER_ID is the Windows user name.
        form.TbxCHEQUE_DATE.Text = "01/12/2026"
        ViewAndPrint("CQ-1", 0)
        Dim stored As DataRow = Table("SELECT CUST_CODE, CUST_NAME, AMOUNT, CHEQUE_TYPE, BANK, PAY_NO, USER_ID FROM CS_LOG_CHEQUE WHERE CHEQUE_NO = 'CQ-1'").Rows(0)
        CollectionAssert.AreEqual({"S001", "First Co", 1500.0, "1", form.RdoBank.Properties.Items(0).Value, "PS-9", Environment.UserName}, stored.ItemArray)
        Assert.IsTrue(form.btnCANCEL.Enabled)
        Assert.IsFalse(form.BtnPrint.Enabled)
        Assert.AreEqual("ChequeBankTokyo|V_CUST_CODE = S001|V_CUST_NAME = First Co|V_DATE = 01122026|V_AMOUNT = 1,500.00|V_AC_PAYEE = 1", PrintedPage())
    End Sub

    <Test>
    Public Sub PrintPrintsNothingWhenTheSaveFails()
        ' Renaming the table makes the save fail. The single message and the missing folder show
        ' that nothing is printed once the save fails. Finally puts the table back.
        Execute("ALTER TABLE CS_LOG_CHEQUE RENAME TO CS_LOG_CHEQUE_OFF")
        Try
            form.TbxCHEQUE_NO.Text = "CQ-1"
            form.TbxVCODE.Text = "S001"
            CollectionAssert.IsEmpty(MessagesOf(AddressOf form.BtnViewReport.PerformClick))
            Dim messages As List(Of String) = MessagesOf(AddressOf form.BtnPrint.PerformClick)
            Assert.AreEqual(1, messages.Count)
            StringAssert.Contains("no such table: CS_LOG_CHEQUE", messages(0))
            Assert.IsFalse(Directory.Exists(printed))
        Finally
            Execute("ALTER TABLE CS_LOG_CHEQUE_OFF RENAME TO CS_LOG_CHEQUE")
        End Try
    End Sub

    <Test>
    Public Sub PrintUsesTheLayoutOfTheBank()
        Dim layouts As New List(Of String)
        ' Banks 4, 2 and 3 print the BAY, KBANK and Tokyo layouts. Bank 3 previews as ViewSumi but
        ' prints with ChequeBankTokyo. EditValue is cleared so that setting the code to S001 again
        ' chooses the supplier anew.
        For Each bank As Integer In {4, 2, 3}
            If Directory.Exists(printed) Then Directory.Delete(printed, True)
            form.TbxCHEQUE_DATE.Text = "01/12/2026"
            form.TbxVCODE.EditValue = Nothing
            ViewAndPrint("CQ-" & bank, bank)
            layouts.Add(PrintedPage().Split("|"c)(0))
        Next
        CollectionAssert.AreEqual({"ChequeBankBAY", "ChequeBankKBANK", "ChequeBankTokyo"}, layouts)
    End Sub

    <Test>
    Public Sub PrintNamesTheFirstMissingFieldAndSavesNothing()
        Dim messages As New List(Of String)
        ' Each pass refills all five fields, blanks one, and forces BtnPrint on to skip the
        ' preview. Each message names the blank field, in field order, and no row or printed page
        ' may result.
        For Each field As Control In {form.TbxCHEQUE_NO, form.TbxPAY_DATE, form.TbxCHEQUE_DATE, form.TbxVCODE, form.TbxAmount}
            form.TbxCHEQUE_NO.Text = "CQ-1"
            form.TbxPAY_DATE.Text = "10/12/2026"
            form.TbxCHEQUE_DATE.Text = "01/12/2026"
            form.TbxVCODE.Text = "S001"
            form.TbxAmount.Text = "10"
            field.Text = ""
            form.BtnPrint.Enabled = True
            messages.AddRange(MessagesOf(AddressOf form.BtnPrint.PerformClick))
        Next
        CollectionAssert.AreEqual({"กรุณากรอก [เลขที่ cheque] ก่อนบันทึกข้อมูล", "กรุณากรอก [วันที่จ่ายจริง] ก่อนบันทึกข้อมูล", "กรุณากรอก [วันที่ใน cheque] ก่อนบันทึกข้อมูล",
                                   "กรุณากรอก [รหัสเจ้าหนี้] ก่อนบันทึกข้อมูล", "กรุณากรอก [จำนวนเงิน] ก่อนบันทึกข้อมูล"}, messages)
        Assert.AreEqual(0, Table("SELECT * FROM CS_LOG_CHEQUE").Rows.Count)
        Assert.IsFalse(Directory.Exists(printed))
    End Sub

    <Test>
    Public Sub LeavingTheChequeNumberLoadsTheStoredCheque()
        ' The stored dates in yyyy-MM-dd form are expected back as dd/MM/yyyy. CHEQUE_TYPE "0"
        ' leaves the A/C check off, and BANK KASIKORNBANK selects index 2.
        Execute("INSERT INTO CS_LOG_CHEQUE (CHEQUE_NO, PAY_DATE, CHEQUE_DATE, CUST_CODE, CUST_NAME, AMOUNT, CHEQUE_TYPE, BANK, PAY_NO) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                "CQ-7", "2026-12-10", "2026-12-20", "S001", "First Co Ltd", 2750.5, "0", "KASIKORNBANK", "PAY-1")
        form.TbxCHEQUE_NO.Text = "CQ-7"
        LeaveField(form.TbxCHEQUE_NO)
        Assert.AreEqual("CQ-7|10/12/2026|20/12/2026|S001|First Co Ltd|2,750.50|False|2|PAY-1", Shown())
        Assert.IsTrue(form.btnCANCEL.Enabled)
    End Sub

    <Test>
    Public Sub LeavingANewChequeNumberKeepsThePaymentLookup()
        ' An unknown cheque number does not stop the supplier's payment lookup, and cancel stays
        ' disabled because there is no stored cheque.
        form.TbxCHEQUE_NO.Text = "CQ-6"
        LeaveField(form.TbxCHEQUE_NO)
        form.TbxVCODE.Text = "S001"
        Assert.AreEqual("CQ-6|10/12/2026|" & form.TbxCHEQUE_DATE.Text & "|S001|First Co|1,500.00|True|0|PS-9", Shown())
        Assert.IsFalse(form.btnCANCEL.Enabled)
    End Sub

    <Test>
    Public Sub CancelDeletesTheChequeOnlyWhenConfirmed()
        ' The "No" and "Yes" passed here answer the delete confirmation. After "No", the row and
        ' the supplier stay. After "Yes", the row is gone, the form is cleared and cancel is
        ' disabled.
        Execute("INSERT INTO CS_LOG_CHEQUE (CHEQUE_NO, CUST_CODE, AMOUNT, BANK) VALUES (@p0, @p1, @p2, @p3)", "CQ-8", "S001", 10, "KRUNGSRI")
        form.TbxCHEQUE_NO.Text = "CQ-8"
        LeaveField(form.TbxCHEQUE_NO)
        CollectionAssert.AreEqual({"ต้องการลบข้อมูลนี้ใช่หรือไม่ ?"}, MessagesOf(AddressOf form.btnCANCEL.PerformClick, "No"))
        Assert.AreEqual(1, Table("SELECT * FROM CS_LOG_CHEQUE").Rows.Count)
        Assert.AreEqual("S001", form.TbxVCODE.EditValue)

        CollectionAssert.AreEqual({"ต้องการลบข้อมูลนี้ใช่หรือไม่ ?", "ลบข้อมูลเรียบร้อยแล้ว"}, MessagesOf(AddressOf form.btnCANCEL.PerformClick, "Yes"))
        Assert.AreEqual(0, Table("SELECT * FROM CS_LOG_CHEQUE").Rows.Count)
        Assert.IsNull(form.TbxVCODE.EditValue)
        Assert.IsFalse(form.btnCANCEL.Enabled)
    End Sub

    <Test>
    Public Sub ClearEmptiesTheFormAndTheChequeNumber()
        form.TbxCHEQUE_NO.Text = "CQ-9"
        form.TbxVCODE.Text = "S001"
        form.RdoBank.SelectedIndex = 4
        form.BtnClear.PerformClick()
        ' After Clear, the pay date is still filled, the bank goes back to index 0 and the cheque
        ' number is emptied. The A/C check reads True, unlike the False seen right after opening.
        Assert.AreEqual("|10/12/2026|" & form.TbxCHEQUE_DATE.Text & "||||True|0|", Shown())
    End Sub

End Class
