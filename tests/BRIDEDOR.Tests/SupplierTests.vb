''' <summary>
''' Supplier management (CH02Form), opened as MainPage's item opens it: its default instance.
''' </summary>
<TestFixture>
Public Class SupplierTests

    Private form As BRIDEDOR.CH02Form

    <SetUp>
    Public Sub OpenWithTwoSuppliers()
        ' The table is reset before each test, with S002 inserted before S001. The grid's
        ' S001,S002 order therefore comes from the form, not from insertion.
        Execute("DELETE FROM CS_SUPPLIER_CHEQUE")
        Execute("INSERT INTO CS_SUPPLIER_CHEQUE VALUES (@p0, @p1, @p2, @p3)", "S002", "บริษัท สอง", "Second Co", "2 Road")
        Execute("INSERT INTO CS_SUPPLIER_CHEQUE VALUES (@p0, @p1, @p2, @p3)", "S001", "บริษัท หนึ่ง", "First Co", "1 Road")
        ' The default instance is the one MainPage's item shows. Once it is closed, My.Forms hands
        ' out a new instance on the next read, which is why the server test fetches it again.
        form = BRIDEDOR.My.MyProject.Forms.CH02Form
        form.Show()
        Application.DoEvents()
    End Sub

    <TearDown>
    Public Sub CloseForm()
        form.Close()
    End Sub

    Private Function GridCodes() As String
        Dim codes As New List(Of String)
        For Each row As DataGridViewRow In form.GridControl1.Rows
            codes.Add(row.Cells(0).Value.ToString)
        Next
        Return String.Join(",", codes)
    End Function

    Private Sub Fill(ByVal code As String, ByVal nameTh As String, ByVal nameEng As String, ByVal address As String)
        form.TbxCustCode.Text = code
        form.TbxNameTh.Text = nameTh
        form.TbxNameEng.Text = nameEng
        form.TbxAddress.Text = address
    End Sub

    <Test>
    Public Sub OpenListsEverySupplierByCode()
        Assert.AreEqual("S001,S002", GridCodes())
        ' Cell 2 holds the English name and cell 3 the address.
        Assert.AreEqual("First Co", form.GridControl1.Rows(0).Cells(2).Value)
        Assert.AreEqual("1 Road", form.GridControl1.Rows(0).Cells(3).Value)
    End Sub

    <Test>
    Public Sub SaveAddsANewSupplierOrUpdatesAStoredOne()
        Fill("S000", "บริษัท ศูนย์", "Zero Co", "0 Road")
        ' A code not yet stored is added with one message, after which the fields are cleared and
        ' the grid reloads with S000 first.
        CollectionAssert.AreEqual({"เพิ่มข้อมูลเรียบร้อย"}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Assert.AreEqual("", form.TbxCustCode.Text & form.TbxNameTh.Text & form.TbxNameEng.Text & form.TbxAddress.Text)
        Assert.AreEqual("S000,S001,S002", GridCodes())

        ' A stored code is updated with a different message. S001 moves to row 1 behind S000, and
        ' the stored row is checked directly in the database.
        Fill("S001", "บริษัท หนึ่ง ใหม่", "First New Co", "11 Road")
        CollectionAssert.AreEqual({"แก้ไขข้อมูลเรียบร้อย"}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Assert.AreEqual("S000,S001,S002", GridCodes())
        Assert.AreEqual("First New Co", form.GridControl1.Rows(1).Cells(2).Value)
        Dim stored As DataRow = Table("SELECT * FROM CS_SUPPLIER_CHEQUE WHERE CUST_CODE = @p0", "S001").Rows(0)
        Assert.AreEqual("บริษัท หนึ่ง ใหม่|First New Co|11 Road", stored("CUST_NAME_TH") & "|" & stored("CUST_NAME_ENG") & "|" & stored("ADDRESS"))
    End Sub

    <Test>
    Public Sub LeavingTheCodeLooksTheSupplierUp()
        ' Leaving the code field looks the supplier up and fills the other three fields. An
        ' unknown code empties them.
        form.TbxCustCode.Text = "S002"
        LeaveField(form.TbxCustCode)
        Assert.AreEqual("บริษัท สอง|Second Co|2 Road", form.TbxNameTh.Text & "|" & form.TbxNameEng.Text & "|" & form.TbxAddress.Text)

        form.TbxCustCode.Text = "S999"
        LeaveField(form.TbxCustCode)
        Assert.AreEqual("", form.TbxNameTh.Text & form.TbxNameEng.Text & form.TbxAddress.Text)
    End Sub

    <Test>
    Public Sub PickingARowOfTheGridCopiesIt()
        ' Focusing the grid copies its first row into the fields, and moving the current cell
        ' copies the newly chosen row.
        form.GridControl1.Focus()
        Application.DoEvents()
        Assert.AreEqual("S001", form.TbxCustCode.Text)
        form.GridControl1.CurrentCell = form.GridControl1.Rows(1).Cells(0)
        Assert.AreEqual("บริษัท สอง|Second Co|2 Road", form.TbxNameTh.Text & "|" & form.TbxNameEng.Text & "|" & form.TbxAddress.Text)
        Assert.AreEqual("S002", form.TbxCustCode.Text)
    End Sub

    <Test>
    Public Sub DeleteRemovesTheSupplierOnlyWhenConfirmed()
        Fill("S001", "", "", "")
        ' Answering "Cancel" to the confirmation keeps the supplier. Answering "OK" deletes it,
        ' shows a second message and clears the code field.
        CollectionAssert.AreEqual({"ยืนยันการลบข้อมูล  "}, MessagesOf(AddressOf form.BtnDelete.PerformClick, "Cancel"))
        Assert.AreEqual("S001,S002", GridCodes())

        CollectionAssert.AreEqual({"ยืนยันการลบข้อมูล  ", "ลบข้อมูลเรียบร้อย"}, MessagesOf(AddressOf form.BtnDelete.PerformClick, "OK"))
        Assert.AreEqual("S002", GridCodes())
        Assert.AreEqual(1, Table("SELECT * FROM CS_SUPPLIER_CHEQUE").Rows.Count)
        Assert.AreEqual("", form.TbxCustCode.Text)
    End Sub

    <Test>
    Public Sub DeleteShowsTheErrorWhenTheServerIsUnreachable()
        Dim dataSource As String = BRIDEDOR.Configuration.CFDataSource
        form.Close()
        ' Keeping the host but pointing at port 1 makes every connection fail. The messages from
        ' opening the form are only answered, and the delete's two messages are counted. The
        ' finally block restores the data source before the table is checked for both rows.
        BRIDEDOR.Configuration.CFDataSource = dataSource.Split(","c)(0) & ",1"
        Try
            form = BRIDEDOR.My.MyProject.Forms.CH02Form
            MessagesOf(AddressOf form.Show)
            Fill("S001", "", "", "")
            Assert.AreEqual(2, MessagesOf(AddressOf form.BtnDelete.PerformClick).Count)
        Finally
            BRIDEDOR.Configuration.CFDataSource = dataSource
        End Try
        Assert.AreEqual(2, Table("SELECT * FROM CS_SUPPLIER_CHEQUE").Rows.Count)
    End Sub

    <Test>
    Public Sub ClearEmptiesTheFields()
        Fill("S001", "a", "b", "c")
        form.BtnClear.PerformClick()
        Assert.AreEqual("", form.TbxCustCode.Text & form.TbxNameTh.Text & form.TbxNameEng.Text & form.TbxAddress.Text)
    End Sub

    <Test>
    Public Sub SaveAndDeleteNameTheEmptyFieldAndChangeNothing()
        ' Save checks the code first and then the Thai name, the English name and the address. It
        ' names the first empty field in a message and stores nothing. Delete names an empty code
        ' in the same way and deletes nothing.
        Fill("", "a", "b", "c")
        CollectionAssert.AreEqual({"This [Supplier Code] = """}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Fill("S003", "", "b", "c")
        CollectionAssert.AreEqual({"This [Supplier Name TH] = """}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Fill("S003", "a", "", "c")
        CollectionAssert.AreEqual({"This [Supplier Name ENG] = """}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Fill("S003", "a", "b", "")
        CollectionAssert.AreEqual({"This [Address] = """}, MessagesOf(AddressOf form.BtnSave.PerformClick))
        Fill("", "", "", "")
        CollectionAssert.AreEqual({"This [Supplier Code] = """}, MessagesOf(AddressOf form.BtnDelete.PerformClick))
        Assert.AreEqual("S001,S002", GridCodes())
    End Sub

End Class
