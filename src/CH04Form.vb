' Lists logged cheques in a grid, filtered by supplier, bank and a cheque-date range. On load the
' supplier lookup is filled from the supplier table, with an extra "ALL" row added. The view
' button then builds a parameterised SELECT from whichever filters are set and binds the result to
' GridControl1. One connection field serves both handlers; only the search opens and closes it
' explicitly.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Repository
Public Class CH04Form

    ''' <summary>
    ''' Gets its connection string in the Load handler, so the search handler depends on Load having
    ''' run first.
    ''' </summary>
    Dim sqlconn As New SqlConnection
    Dim SearchDT As New DataTable

    ''' <summary>
    ''' Turns the main page's bar button back on when this form closes.
    ''' </summary>
    Private Sub CH04Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainPage.BarButtonItem5.Enabled = True
    End Sub

    Private Sub CH04Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sqlconn.ConnectionString = GetSqlConnString()


        Try

            Dim Adapter As New SqlDataAdapter
            ' The connection is still closed here, so Fill opens it and closes it again itself.
            Adapter.SelectCommand = sqlconn.CreateCommand()
            Adapter.SelectCommand.CommandText = " SELECT CUST_CODE,CUST_NAME_TH,CUST_NAME_ENG FROM CS_SUPPLIER_CHEQUE "
            DataSet1.Clear()

            Adapter.Fill(DataTable1)
            LookUpSupCode.Properties.DataSource = DataTable1

            ' Assumes the lookup already has at least two columns defined. Otherwise the index
            ' throws, and the Catch below reports the error.
            LookUpSupCode.Properties.Columns(0).FieldName = "CUST_CODE"
            LookUpSupCode.Properties.Columns(1).FieldName = "CUST_NAME_TH"

            ' Both the display and value members are the code, so the lookup's Text is the code
            ' that the view button reads.
            LookUpSupCode.Properties.DisplayMember = "CUST_CODE"
            LookUpSupCode.Properties.ValueMember = "CUST_CODE"

            ' The "ALL" row is added to the table after it is filled, so it comes last in the
            ' list. Its English name is left unset.
            Dim DtrowINS As DataRow
            DtrowINS = DataTable1.NewRow
            DtrowINS.Item("CUST_CODE") = "ALL"
            DtrowINS.Item("CUST_NAME_TH") = "ทั้งหมด"
            DataTable1.Rows.Add(DtrowINS)

            LookUpSupCode.Properties.BestFit()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Starts the form with nothing chosen and the focus on the supplier lookup.
        LookUpSupCode.ClosePopup()
        LookUpSupCode.EditValue = Nothing
        LookUpSupCode.Select()


    End Sub

    Private Sub BtnViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewReport.Click
        TypeBank = RadioGroup1.Properties.Items(RadioGroup1.SelectedIndex).Value
        ' A cleared lookup gives an empty code. That is not "ALL", so it takes the single-supplier
        ' branch with an empty parameter value.
        CustCode = LookUpSupCode.Text.Trim
        BDate = ThDate2ChequeDate(TbxBeginDate.Text.Trim)
        EDate = ThDate2ChequeDate(TbxEndDate.Text.Trim)

        Try
            Me.Cursor = Cursors.WaitCursor
            sqlconn.Open()


            Dim Adapter As New SqlDataAdapter
            Adapter.SelectCommand = sqlconn.CreateCommand()

            If Not CustCode = "ALL" Then
                ' Style 103 turns the date into dd/mm/yyyy text for the grid. The WHERE filters
                ' still compare the table's own CHEQUE_DATE column, not this text alias.
                Adapter.SelectCommand.CommandText = " SELECT CUST_CODE , CUST_NAME ,BANK ,AMOUNT" & _
                        " ,convert(varchar(30),CHEQUE_DATE,103) CHEQUE_DATE FROM CS_LOG_CHEQUE WHERE CUST_CODE = @CUST_CODE "
                Adapter.SelectCommand.Parameters.AddWithValue("@CUST_CODE", CustCode)

                ' An empty bank value from the radio group adds no bank filter.
                If Not TypeBank = "" Then
                    Adapter.SelectCommand.CommandText += " and BANK = @BANK "
                    Adapter.SelectCommand.Parameters.AddWithValue("@BANK", TypeBank)
                End If
                If Not TbxBeginDate.Text.Trim = "" Then
                    Adapter.SelectCommand.CommandText += "   and CHEQUE_DATE >=  @BEGIN_DATE "
                    Adapter.SelectCommand.Parameters.AddWithValue("@BEGIN_DATE", ThDate2DBDate(TbxBeginDate.Text.Trim))
                End If
                If Not TbxEndDate.Text.Trim = "" Then
                    Adapter.SelectCommand.CommandText += "   and CHEQUE_DATE <=  @END_DATE "
                    Adapter.SelectCommand.Parameters.AddWithValue("@END_DATE", ThDate2DBDate(TbxEndDate.Text.Trim))
                End If
            Else
                Adapter.SelectCommand.CommandText = "SELECT CUST_CODE , CUST_NAME ,BANK ,AMOUNT" & _
                        " ,convert(varchar(30),CHEQUE_DATE,103) CHEQUE_DATE FROM CS_LOG_CHEQUE "
                If Not TypeBank = "" Then
                    Adapter.SelectCommand.CommandText += " where BANK = @BANK "
                    Adapter.SelectCommand.Parameters.AddWithValue("@BANK", TypeBank)
                    If Not TbxBeginDate.Text.Trim = "" Then
                        Adapter.SelectCommand.CommandText += "   and CHEQUE_DATE >=  @BEGIN_DATE "
                        Adapter.SelectCommand.Parameters.AddWithValue("@BEGIN_DATE", ThDate2DBDate(TbxBeginDate.Text.Trim))
                    End If
                    If Not TbxEndDate.Text.Trim = "" Then
                        Adapter.SelectCommand.CommandText += "   and CHEQUE_DATE <=  @END_DATE "
                        Adapter.SelectCommand.Parameters.AddWithValue("@END_DATE", ThDate2DBDate(TbxEndDate.Text.Trim))
                    End If
                Else
                    ' Here no WHERE exists yet, so the first filter present opens one. For
                    ' example, with an end date but no begin date, the query gets "where
                    ' CHEQUE_DATE <= @END_DATE".
                    If Not TbxBeginDate.Text.Trim = "" Then
                        Adapter.SelectCommand.CommandText += "   where CHEQUE_DATE >=  @BEGIN_DATE "
                        Adapter.SelectCommand.Parameters.AddWithValue("@BEGIN_DATE", ThDate2DBDate(TbxBeginDate.Text.Trim))
                    End If
                    If Not TbxEndDate.Text.Trim = "" Then
                        If TbxBeginDate.Text.Trim = "" Then
                            Adapter.SelectCommand.CommandText += "   where CHEQUE_DATE <=  @END_DATE "
                        Else
                            Adapter.SelectCommand.CommandText += "   and CHEQUE_DATE <=  @END_DATE "
                        End If
                        Adapter.SelectCommand.Parameters.AddWithValue("@END_DATE", ThDate2DBDate(TbxEndDate.Text.Trim))
                    End If
                End If
            End If


            Adapter.SelectCommand.CommandText += " ORDER BY CUST_CODE ASC"

            ' Creating a new table for each search keeps rows from earlier searches from piling up
            ' in the grid.
            SearchDT = New DataTable
            Adapter.Fill(SearchDT)
            GridControl1.DataSource = SearchDT


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        Finally
            ' Runs whether or not the search failed, so the cursor is restored and the shared
            ' connection is released before the next click opens it again.
            Me.Cursor = Cursors.Default
            sqlconn.Close()
        End Try


    End Sub
End Class
