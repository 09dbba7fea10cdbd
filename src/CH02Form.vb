' Maintains supplier records in the CS_supplier_CHEQUE table, each a code with a Thai name, an
' English name and an address, and lists them in a grid. Every database step uses the one shared
' connection, which Load configures before the first grid load; each handler opens it and closes
' it in a Finally. Save looks up the code to choose between UPDATE and INSERT, and Delete removes
' the code's row inside a transaction. Both then reload the grid. The text boxes are filled either
' by a lookup when the code box loses focus or from the focused grid row.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base

Public Class CH02Form
    ''' <summary>
    ''' Shared by every handler and opened only for the length of one operation. Its connection
    ''' string is assigned in the Load handler, so it cannot be used before then.
    ''' </summary>
    Dim sqlconn1 As New SqlClient.SqlConnection
    Public inipath As String


    Private Sub CH02Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainPage.BarButtonItem1.Enabled = True
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        clear()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
    
        ' The fields are checked in this order. The first empty one gets a message and the focus,
        ' and nothing is saved. A value of only spaces passes this test, unlike the trimmed test
        ' in the code box's Leave handler.
        If TbxCustCode.Text = "" Then
            MsgBox("This [Supplier Code] = """)
            TbxCustCode.Focus()
            Exit Sub
        End If
        If TbxNameTh.Text = "" Then
            MsgBox("This [Supplier Name TH] = """)
            TbxNameTh.Focus()
            Exit Sub
        End If
        If TbxNameEng.Text = "" Then
            MsgBox("This [Supplier Name ENG] = """)
            TbxNameEng.Focus()
            Exit Sub
        End If
        If TbxAddress.Text = "" Then
            MsgBox("This [Address] = """)
            TbxAddress.Focus()
            Exit Sub
        End If

        Try
            sqlconn1.Open()
            Dim sqlcom1 As SqlClient.SqlCommand
            sqlcom1 = sqlconn1.CreateCommand
            ' The result decides the branch. If the code already has a row, its three other
            ' columns are updated; if not, a new row is inserted.
            sqlcom1.CommandText = " select cust_code  from CS_supplier_CHEQUE  where CUST_CODE = @CUST_CODE "
            sqlcom1.Parameters.AddWithValue("@CUST_CODE", Me.TbxCustCode.Text)
            Dim rs As SqlDataReader
            rs = sqlcom1.ExecuteReader
            Dim sqlcom2 As SqlClient.SqlCommand
            sqlcom2 = sqlconn1.CreateCommand
            ' Both branches use the same four parameters, and only the CommandText set below
            ' differs.
            sqlcom2.Parameters.AddWithValue("@CUST_CODE", Me.TbxCustCode.Text)
            sqlcom2.Parameters.AddWithValue("@CUST_NAME_TH", Me.TbxNameTh.Text)
            sqlcom2.Parameters.AddWithValue("@CUST_NAME_ENG", Me.TbxNameEng.Text)
            sqlcom2.Parameters.AddWithValue("@ADDRESS", Me.TbxAddress.Text)

            If rs.Read = True Then

                ' The reader must be closed before sqlcom2 runs on the same connection, because a
                ' connection without multiple active result sets allows only one open reader.
                rs.Close()

                sqlcom2.CommandText = "UPDATE CS_supplier_CHEQUE  SET CUST_NAME_TH = @CUST_NAME_TH,  CUST_NAME_ENG = @CUST_NAME_ENG,  ADDRESS = @ADDRESS  WHERE CUST_CODE = @CUST_CODE"

                sqlcom2.ExecuteReader()

                MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "ผลการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                rs.Close()



                sqlcom2.CommandText = " INSERT INTO CS_supplier_CHEQUE ([CUST_CODE], [CUST_NAME_TH], [CUST_NAME_ENG], [ADDRESS] )VALUES (@CUST_CODE, @CUST_NAME_TH, @CUST_NAME_ENG, @ADDRESS)"
                sqlcom2.ExecuteReader()

                MessageBox.Show("เพิ่มข้อมูลเรียบร้อย", "ผลการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The fields are cleared only after a successful write. If an exception occurs, the
            ' entered values stay in place for correction.
            clear()

            
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqlconn1.Close()

        End Try

        ' The grid reloads after the connection is closed, whether or not the save succeeded.
        LoadDatagrid()
    End Sub
    Private Sub clear()
        Me.TbxCustCode.Text = ""
        Me.TbxNameTh.Text = ""
        Me.TbxNameEng.Text = ""
        Me.TbxAddress.Text = ""
    End Sub
    Private Sub LoadDatagrid()

        Try

            Dim da As New SqlClient.SqlDataAdapter

            da.SelectCommand = sqlconn1.CreateCommand
            da.SelectCommand.CommandText = " SELECT * FROM CS_SUPPLIER_CHEQUE"

            ' The data set is emptied first so that Fill replaces the grid's rows instead of
            ' adding to them. Fill opens a closed connection itself and closes it again.
            Me.DataSet1.Clear()
            da.Fill(Me.DataTable1)
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            sqlconn1.Close()

        End Try
    End Sub
    Private Sub CH02Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This must run before LoadDatagrid, since the shared connection has no connection string
        ' until now.
        sqlconn1.ConnectionString = CStr(Configuration.GetSqlConnString)
        LoadDatagrid()

    End Sub
    Private Sub TbxCustCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbxCustCode.Leave

        ' A blank code only empties the other fields. Otherwise the fields are emptied and then
        ' filled from a matching row; if there is no match, they stay empty.
        If Me.TbxCustCode.Text.Trim <> "" Then
            Me.TbxNameTh.Text = ""
            Me.TbxNameEng.Text = ""
            Me.TbxAddress.Text = ""
            Try

                sqlconn1.Open()

                Dim sqlcom1 As SqlClient.SqlCommand
                sqlcom1 = sqlconn1.CreateCommand
                sqlcom1.CommandText = " select cust_code ,cust_name_th, cust_name_eng , address  from CS_supplier_CHEQUE  where CUST_CODE = @CUST_CODE "
                sqlcom1.Parameters.AddWithValue("@CUST_CODE", Me.TbxCustCode.Text)
                Dim rs As SqlDataReader
                rs = sqlcom1.ExecuteReader
                If rs.Read = True Then
                    ' This comparison is exact. A row that the SQL match found under different
                    ' letter case is therefore not copied into the fields.
                    If TbxCustCode.Text = rs.Item("CUST_CODE").ToString Then

                        Me.TbxNameTh.Text = rs.Item("CUST_NAME_TH").ToString
                        Me.TbxNameEng.Text = rs.Item("CUST_NAME_ENG").ToString
                        Me.TbxAddress.Text = rs.Item("ADDRESS").ToString

                    End If
                    rs.Close()
                End If

            Catch ex As Exception
                MsgBox(ex.Message)

            Finally
                sqlconn1.Close()

            End Try
        Else
            Me.TbxNameTh.Text = ""
            Me.TbxNameEng.Text = ""
            Me.TbxAddress.Text = ""
        End If
       
       
    End Sub
   
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click

        ' Deleting needs a code. An empty code shows the same message Save uses.
        If Me.TbxCustCode.Text <> "" Then

            ' The connection is opened before the confirmation and closed whether or not the user
            ' confirms, also when opening it or the delete fails.
            Try
                sqlconn1.Open()


                If MessageBox.Show("ยืนยันการลบข้อมูล  ", "  ยืนยันการลบข้อมูล", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.OK Then

                    ' If the delete fails with a SqlException, the transaction is rolled back
                    ' here. Other exceptions are handled by the outer Catch.
                    Dim sqltrans As SqlClient.SqlTransaction = sqlconn1.BeginTransaction

                    Try
                        Dim sqlcom As SqlClient.SqlCommand
                        sqlcom = sqlconn1.CreateCommand
                        sqlcom.Transaction = sqltrans

                        sqlcom.CommandText = "DELETE FROM CS_supplier_CHEQUE WHERE CUST_CODE = @CUST_CODE "
                        sqlcom.Parameters.AddWithValue("@CUST_CODE", Me.TbxCustCode.Text)
                        sqlcom.ExecuteNonQuery()
                        sqltrans.Commit()

                        MessageBox.Show("ลบข้อมูลเรียบร้อย", "ผลการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The fields are cleared only after the commit has succeeded.
                        clear()

                    Catch ex As SqlException

                        sqltrans.Rollback()

                        MsgBox(ex.Message, MsgBoxStyle.Critical)

                    End Try

                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                sqlconn1.Close()
            End Try
        Else
            MsgBox("This [Supplier Code] = """)
        End If
        ' The grid reloads in every case, including a cancelled confirmation and an empty code.
        LoadDatagrid()
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged

        ' This acts only while the grid control has focus. Row changes while the user works
        ' elsewhere, such as after a reload, therefore leave the text boxes unchanged.
        If GridControl1.IsFocused = True AndAlso GridView1.RowCount > 0 Then

            displayDataFromGrid()
        End If
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.GotFocus
        ' Entering the grid does not necessarily change the focused row, so this handler fills the
        ' fields on first focus.
        If GridView1.RowCount > 0 Then


            displayDataFromGrid()
        End If
    End Sub
    ''' <summary>
    ''' Copies the four columns of the focused row into the text boxes. A database null cell becomes
    ''' an empty string through ToString.
    ''' </summary>
    Private Sub displayDataFromGrid()

        Me.TbxCustCode.Text = GridView1.GetFocusedRowCellValue("CUST_CODE").ToString

        Me.TbxNameTh.Text = GridView1.GetFocusedRowCellValue("CUST_NAME_TH").ToString

        Me.TbxNameEng.Text = GridView1.GetFocusedRowCellValue("CUST_NAME_ENG").ToString

        Me.TbxAddress.Text = GridView1.GetFocusedRowCellValue("ADDRESS").ToString

    End Sub
End Class
