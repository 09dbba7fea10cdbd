' Records supplier cheques. Entering a cheque number reloads a stored cheque; otherwise choosing a
' supplier and pay date fills the payment number and amount from purchase records. The user
' previews a bank-specific cheque layout, then Print saves through a stored procedure, reloads the
' record and prints. Every database method shares one SqlConnection, opening it and closing it in
' Finally. TbxVCODE.Tag acts as a flag: while it is not Nothing, supplier and pay-date events skip
' LoadPayment, so loading a stored cheque does not overwrite its fields.
Imports System.Data.SqlClient

Public Class CH01Form

    ''' <summary>
    ''' Shared by every query method. Each one opens and closes it, so they must not call each other
    ''' while it is open, because SqlConnection.Open throws on an already-open connection.
    ''' </summary>
    Private sqlconn As New SqlConnection()
    Public inipath As String
    Public test1 As String = "Test"


    ''' <summary>
    ''' Resets the fields a cheque load fills. The cheque number, both dates and CheckAC are left as
    ''' they are. Changing RdoLanguage here can raise RdoLanguage_SelectedIndexChanged, which
    ''' reloads the supplier list and clears the supplier selection.
    ''' </summary>
    Private Sub ClearControl()
        TbxPAY_NO.Text = ""
        ' This is an empty string, not Nothing, so the supplier guards still see a value. Loading
        ' callers set Tag first so that LoadPayment stays blocked.
        TbxVCODE.EditValue = ""
        TbxVNAME.Text = ""
        TbxAmount.Text = ""
        RdoBank.SelectedIndex = 0
        RdoLanguage.SelectedIndex = 1

        btnCANCEL.Enabled = False

    End Sub
    ''' <summary>
    ''' Reads the first CS_LOG_CHEQUE row for the trimmed cheque number into the form. If no row
    ''' exists, the form stays cleared and Cancel stays disabled, and TbxCHEQUE_NO_Leave relies on
    ''' that state. Setting TbxVCODE.EditValue raises EditValueChanged, so callers set Tag
    ''' beforehand to keep LoadPayment from replacing PAY_NO and the amount.
    ''' </summary>
    Private Sub LoadDetail()
        ClearControl()
        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            ' Style 103 returns the dates as dd/mm/yyyy text, ready to show without further
            ' conversion.
            sqlcmd.CommandText = " select CHEQUE_NO, convert(varchar(10),PAY_DATE,103) PAY_DATE, convert(varchar(10),CHEQUE_DATE,103) CHEQUE_DATE  " & _
                                 vbTab & ", CUST_CODE, CUST_NAME, AMOUNT, CHEQUE_TYPE, BANK, PAY_NO  " & _
                                 "from CS_LOG_CHEQUE  " & _
                                 "where CHEQUE_NO = @CHEQUE_NO "
            sqlcmd.Parameters.AddWithValue("@CHEQUE_NO", TbxCHEQUE_NO.Text.Trim())


            Dim dr As SqlDataReader = sqlcmd.ExecuteReader()
            If dr.Read Then
                TbxCHEQUE_NO.Text = dr("CHEQUE_NO").ToString
                TbxPAY_DATE.Text = dr("PAY_DATE").ToString
                TbxCHEQUE_DATE.Text = dr("CHEQUE_DATE").ToString
                TbxVCODE.EditValue = dr("CUST_CODE").ToString
                TbxVNAME.Text = dr("CUST_NAME").ToString
                ' Val reads the leading number, so "1500.00" gives 1500 and text that is not a
                ' number gives 0.
                TbxAmount.EditValue = Val(dr("AMOUNT").ToString)
                ' "1" ticks A/C payee. This matches the "1"/"0" that SaveData writes as @p_Type.
                CheckAC.Checked = IIf(dr("CHEQUE_TYPE").ToString = "1", True, False)
                RdoBank.Text = dr("BANK").ToString
                TbxPAY_NO.Text = dr("PAY_NO").ToString
                btnCANCEL.Enabled = True
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            sqlconn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills the payment number and amount from the first purchase of type '8' on the pay date for
    ''' the supplier chosen through the mapping. A purchase below 1000 gets the cash bank code
    ''' '11100' instead of the vendor's bank. If nothing matches, PAY_NO and the amount stay blank.
    ''' </summary>
    Private Sub LoadPayment()

        TbxPAY_NO.Text = ""
        TbxAmount.Text = ""

        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            sqlcmd.CommandText = " select P.PS_NO, P.VCODE, V.VNAME, V.VADR1, V.VADR2  " & vbCrLf & _
                                 " " & vbTab & ", CASE WHEN P.PS_AMT < 1000 THEN 'เงินสด' ELSE B.BANK_NAME END BANK_NAME  " & vbCrLf & _
                                 " " & vbTab & ", CASE WHEN P.PS_AMT < 1000 THEN '11100' ELSE B.PS_BANK_CODE END PS_BANK_CODE  " & vbCrLf & _
                                 " " & vbTab & ", P.PS_AMT + P.VAT_AMT DEBIT_AMT, P.PS_AMT CREDIT_AMT, P.VAT_AMT TAX_AMT, P.PS_AMT TOTAL_AMT  " & vbCrLf & _
                                 " " & vbTab & ", CASE WHEN P.PS_AMT < 1000 THEN '*' ELSE NULL END CASH_FLAG, SERVICE_FLAG  " & vbCrLf & _
                                 " from PS_PURCHASE P, PS_BANK B, PS_VENDER V LEFT JOIN PS_PURCHASE_MAPPING M ON V.VCODE = M.VCODE AND [YEAR] = YEAR(@DATE) " & vbCrLf & _
                                 " where P.VCODE = V.VCODE  " & vbCrLf & _
                                 "   and V.PS_BANK_CODE = B.PS_BANK_CODE  " & vbCrLf & _
                                 "   and P.ACTYPE = '8'  " & vbCrLf & _
                                 "   and P.PS_DATE = @DATE  " & vbCrLf & _
                                 "   and M.ACC_NO = @ACCNO "
            sqlcmd.Parameters.AddWithValue("@DATE", ThDate2DBDate(TbxPAY_DATE.Text.Trim))
            ' The selected supplier code is matched against the mapping's ACC_NO, not directly
            ' against P.VCODE.
            sqlcmd.Parameters.AddWithValue("@ACCNO", TbxVCODE.EditValue)


            Dim dr As SqlDataReader = sqlcmd.ExecuteReader()
            If dr.Read Then
                TbxPAY_NO.Text = dr("PS_NO").ToString
                TbxAmount.EditValue = Val(dr("TOTAL_AMT").ToString)
                ' A bank code of BTMU selects index 0 (new Tokyo-Mitsubishi layout). Any other
                ' code, cash included, selects index 3 (Sumitomo).
                RdoBank.SelectedIndex = IIf(dr("PS_BANK_CODE").ToString = "BTMU", 0, 3)
                ' A matched payment always ticks A/C payee, whatever the bank.
                CheckAC.Checked = True
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            sqlconn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Checks the fields in screen order and stops at the first empty one, showing a prompt and
    ''' moving focus there. It returns True only when all five are filled.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        If TbxCHEQUE_NO.Text.Trim = "" Then
            MsgBox("กรุณากรอก [เลขที่ cheque] ก่อนบันทึกข้อมูล")
            TbxCHEQUE_NO.Focus()
            Return False
        ElseIf TbxPAY_DATE.Text.Trim = "" Then
            MsgBox("กรุณากรอก [วันที่จ่ายจริง] ก่อนบันทึกข้อมูล")
            TbxPAY_DATE.Focus()
            Return False
        ElseIf TbxCHEQUE_DATE.Text.Trim = "" Then
            MsgBox("กรุณากรอก [วันที่ใน cheque] ก่อนบันทึกข้อมูล")
            TbxCHEQUE_DATE.Focus()
            Return False
        ElseIf TbxVCODE.EditValue = Nothing Then
            MsgBox("กรุณากรอก [รหัสเจ้าหนี้] ก่อนบันทึกข้อมูล")
            TbxVCODE.Focus()
            Return False
        ElseIf TbxAmount.Text.Trim = "" Then
            MsgBox("กรุณากรอก [จำนวนเงิน] ก่อนบันทึกข้อมูล")
            TbxAmount.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends the form to APP07_PROC001. It returns True only after ExecuteNonQuery completes; any
    ''' exception is shown and turned into False. Both dates pass through ThDate2DBDate before
    ''' binding.
    ''' </summary>
    Private Function SaveData() As Boolean

        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.CommandText = "[APP07_PROC001]"

            sqlcmd.Parameters.AddWithValue("@p_CHEQUE_NO", TbxCHEQUE_NO.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@p_PAY_DATE", ThDate2DBDate(TbxPAY_DATE.Text.Trim))
            sqlcmd.Parameters.AddWithValue("@p_CHEQUE_DATE", ThDate2DBDate(TbxCHEQUE_DATE.Text.Trim))
            sqlcmd.Parameters.AddWithValue("@p_VCODE", TbxVCODE.EditValue)
            sqlcmd.Parameters.AddWithValue("@p_VNAME", TbxVNAME.Text.Trim)
            ' Val on the editor value stores 0 for an amount that is not a number.
            sqlcmd.Parameters.AddWithValue("@p_AMOUNT", Val(TbxAmount.EditValue))
            sqlcmd.Parameters.AddWithValue("@p_Type", IIf(CheckAC.Checked = True, "1", "0"))
            sqlcmd.Parameters.AddWithValue("@p_Bank", RdoBank.EditValue)
            ' IIf returns Object, which lets DBNull and a string share one parameter. A blank pay
            ' number is stored as NULL.
            sqlcmd.Parameters.AddWithValue("@p_PAY_NO", IIf(TbxPAY_NO.Text.Trim = "", DBNull.Value, TbxPAY_NO.Text.Trim))
            ' When no LoginUser is set, DomainUser is recorded as the acting user.
            sqlcmd.Parameters.AddWithValue("@P_USER_ID", IIf(LoginUser = "", DomainUser, LoginUser))

            sqlcmd.ExecuteNonQuery()
            SaveData = True

        Catch myerror As System.Exception
            MsgBox(myerror.Message)
            SaveData = False
        Finally
            sqlconn.Close()
        End Try

    End Function
    ''' <summary>
    ''' Deletes through APP07_PROC002 using the same cheque, pay number and user rules as SaveData.
    ''' Errors are shown and swallowed, so btnCANCEL_Click clears the form whether or not the delete
    ''' worked.
    ''' </summary>
    Private Sub DeleteData()
        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.CommandText = "[APP07_PROC002]"
            sqlcmd.Parameters.AddWithValue("@p_CHEQUE_NO", TbxCHEQUE_NO.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@p_PAY_NO", IIf(TbxPAY_NO.Text.Trim = "", DBNull.Value, TbxPAY_NO.Text.Trim))
            sqlcmd.Parameters.AddWithValue("@P_USER_ID", IIf(LoginUser = "", DomainUser, LoginUser))
            sqlcmd.ExecuteNonQuery()
            MsgBox("ลบข้อมูลเรียบร้อยแล้ว")
        Catch myerror As System.Exception
            MsgBox(myerror.Message)
        Finally
            sqlconn.Close()
        End Try


    End Sub


    Private Sub CH01Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Re-enables the MainPage menu item once this form closes.
        MainPage.BarButtonItem2.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the supplier lookup, sets the cheque date to today, selects the first bank and
    ''' disables Print until a preview succeeds. It then takes the default pay date from
    ''' CS_LOV_MASTER. Fill opens and closes the closed connection by itself.
    ''' </summary>
    Private Sub CH01Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        sqlconn.ConnectionString = GetSqlConnString()

        Try
            Dim sqlda As New SqlDataAdapter
            sqlda.SelectCommand = sqlconn.CreateCommand()
            sqlda.SelectCommand.CommandText = " SELECT CUST_CODE,CUST_NAME_TH,CUST_NAME_ENG  " & _
                                              "FROM CS_SUPPLIER_CHEQUE "
            DataSet1.Clear()
            sqlda.Fill(DataTable1)
            TbxVCODE.Properties.DataSource = DataTable1
            TbxVCODE.Properties.Columns(0).FieldName = "CUST_CODE"
            TbxVCODE.Properties.Columns(1).FieldName = "CUST_NAME_TH"
            TbxVCODE.Properties.Columns(2).FieldName = "CUST_NAME_ENG"
            ' Display and value are both CUST_CODE, so TbxVCODE.EditValue holds the supplier code
            ' string used by every query.
            TbxVCODE.Properties.DisplayMember = "CUST_CODE"
            TbxVCODE.Properties.ValueMember = "CUST_CODE"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        TbxCHEQUE_DATE.Text = THDateNow()
        RdoBank.SelectedIndex = 0

        BtnPrint.Enabled = False

        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            ' Only the first PAY_DATE row is used. If there is none, the pay date stays blank and
            ' LoadPayment cannot run until the user enters one.
            sqlcmd.CommandText = "select PARAM, VALUE from CS_LOV_MASTER where PARAM = 'PAY_DATE'"
            Dim dr As SqlDataReader = sqlcmd.ExecuteReader()
            If dr.Read Then
                TbxPAY_DATE.Text = dr("VALUE").ToString
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            sqlconn.Close()
        End Try


    End Sub

    Private Sub TbxPAY_DATE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbxPAY_DATE.Leave
        ' Same guard as the supplier handlers: a supplier, a pay date and no Tag flag are all
        ' required before the purchase lookup runs.
        If TbxVCODE.EditValue IsNot Nothing And TbxPAY_DATE.Text.Trim <> "" And TbxVCODE.Tag = Nothing Then
            LoadPayment()
        End If
    End Sub
    ''' <summary>
    ''' Shows the supplier name from the CUST_NAME_TH column when language index 0 is selected,
    ''' otherwise from CUST_NAME_ENG. It then tries the payment lookup.
    ''' </summary>
    Private Sub TbxVCODE_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbxVCODE.EditValueChanged
        TbxVNAME.Text = ""
        If Not (TbxVCODE.EditValue Is Nothing) Then
            If RdoLanguage.SelectedIndex = 0 Then
                TbxVNAME.Text = CStr(TbxVCODE.GetColumnValue("CUST_NAME_TH"))
            Else
                TbxVNAME.Text = CStr(TbxVCODE.GetColumnValue("CUST_NAME_ENG"))
            End If
        End If
        If TbxVCODE.EditValue IsNot Nothing And TbxPAY_DATE.Text.Trim <> "" And TbxVCODE.Tag = Nothing Then
            LoadPayment()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the name fill and lookup on leaving the field, so that a value typed without a
    ''' change event still updates the form.
    ''' </summary>
    Private Sub TbxVCODE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbxVCODE.Leave
        TbxVNAME.Text = ""
        If Not (TbxVCODE.EditValue Is Nothing) Then
            If RdoLanguage.SelectedIndex = 0 Then
                TbxVNAME.Text = CStr(TbxVCODE.GetColumnValue("CUST_NAME_TH"))
            Else
                TbxVNAME.Text = CStr(TbxVCODE.GetColumnValue("CUST_NAME_ENG"))
            End If
        End If
        If TbxVCODE.EditValue IsNot Nothing And TbxPAY_DATE.Text.Trim <> "" And TbxVCODE.Tag = Nothing Then
            LoadPayment()
        End If
    End Sub

    Private Sub TbxCHEQUE_NO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbxCHEQUE_NO.Leave
        ' A blank cheque number skips the load and leaves Tag as it was.
        If TbxCHEQUE_NO.Text.Trim <> "" Then
            TbxVCODE.Tag = "LOADING"
            LoadDetail()
            ' Tag stays non-Nothing after a cheque is loaded (LoadDetail enabled Cancel), so later
            ' supplier or pay-date changes skip LoadPayment. A number not stored resets it to
            ' Nothing, as the print handler does, so the payment lookup runs for a new cheque.
            TbxVCODE.Tag = IIf(btnCANCEL.Enabled, "cheque_no", Nothing)
        End If
    End Sub
    Private Sub btnCANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        ' On Yes, deletes the cheque and clears the form. The cheque number remains, because
        ' ClearControl does not touch it.
        If MessageBox.Show("ต้องการลบข้อมูลนี้ใช่หรือไม่ ?", "ยืนยันการทำงาน", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            DeleteData()
            ClearControl()
            ' Nothing rather than the "" that ClearControl set, so ValidateSave and the supplier
            ' guards treat the supplier as unset.
            TbxVCODE.EditValue = Nothing
            TbxVCODE.Focus()
        End If
    End Sub

    Private Sub BtnViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewReport.Click

        ' TypeBank, CustCode, TDate, Amount and ACPayee are set before validation runs, so they
        ' change even when the preview is refused.
        TypeBank = RdoBank.Properties.Items(RdoBank.SelectedIndex).Value
        CustCode = TbxVCODE.EditValue
        TDate = TbxCHEQUE_DATE.Text.Trim
        Amount = TbxAmount.Text.Trim
        If CheckAC.Checked = True Then
            ACPayee = 1
        Else
            ACPayee = 0
        End If

        If TbxVCODE.EditValue Is Nothing Then
            MsgBox("This [Supplier Code] = """)

            TbxVCODE.Focus()
        ElseIf TbxCHEQUE_DATE.Text = "" Then
            MsgBox("This [Date] = """)

            TbxCHEQUE_DATE.Focus()
        ElseIf TbxAmount.Text = "" Then
            MsgBox("This [Amount] = """)

            TbxAmount.Focus()
        Else


            ' Indexes 0 and 1 share the ViewTokyuNew layout. An index outside 0 to 4 initialises
            ' no report.
            If RdoBank.SelectedIndex = 0 Then
                ReportViewerMini1.InitReport(New ViewTokyuNew)
            ElseIf RdoBank.SelectedIndex = 1 Then
                ReportViewerMini1.InitReport(New ViewTokyuNew)
            ElseIf RdoBank.SelectedIndex = 2 Then
                ReportViewerMini1.InitReport(New ViewKbank)
            ElseIf RdoBank.SelectedIndex = 3 Then
                ReportViewerMini1.InitReport(New ViewSumi)
            ElseIf RdoBank.SelectedIndex = 4 Then
                ReportViewerMini1.InitReport(New ViewBay)
            End If

            ReportViewerMini1.ClearReport()

            Try
                Me.Cursor = Cursors.WaitCursor

                ReportViewerMini1.AddParameterWithValue("V_CUST_CODE", TbxVCODE.EditValue)
                ' Looks up the supplier's name row. If none is found, the Sub exits with Print
                ' still disabled, and Finally still restores the cursor.
                Dim r() As DataRow = DataTable1.Select("CUST_CODE = '" & TbxVCODE.EditValue & "' ", "CUST_CODE ASC")

                If r.Length > 0 Then
                    If RdoLanguage.SelectedIndex = 0 Then
                        ReportViewerMini1.AddParameterWithValue("V_CUST_NAME", r(0)("CUST_NAME_TH").ToString)
                        CustName = r(0)("CUST_NAME_TH").ToString
                    Else
                        ReportViewerMini1.AddParameterWithValue("V_CUST_NAME", r(0)("CUST_NAME_ENG").ToString)
                        CustName = r(0)("CUST_NAME_ENG").ToString
                    End If
                Else
                    Exit Sub
                End If

                ReportViewerMini1.AddParameterWithValue("V_DATE", TbxCHEQUE_DATE.Text.Trim)
                TDate = TbxCHEQUE_DATE.Text.Trim
                ReportViewerMini1.AddParameterWithValue("V_AMOUNT", TbxAmount.Text.Trim)
                ReportViewerMini1.AddParameterWithValue("V_AC_PAYEE", ACPayee)
                ReportViewerMini1.ViewReport()
                ' Hides the viewer's own print button, so printing goes through BtnPrint, which
                ' saves first.
                ReportViewerMini1.CrystalReportViewer1.ShowPrintButton = False
                BtnPrint.Enabled = True

            Catch myError As System.Exception
                Me.Cursor = Cursors.Default
                MsgBox(myError.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Saves the previewed cheque, reloads it from the database so that Cancel becomes enabled,
    ''' then opens CH03Form and prints its report.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click


        ' SaveData shows its errors and returns False, so a failed save is neither reloaded nor
        ' printed.
        If ValidateSave() = True AndAlso SaveData() Then
            TbxVCODE.Tag = "LOADING"
            LoadDetail()
            ' Clears the flag, so later supplier or pay-date changes run the payment lookup again.
            TbxVCODE.Tag = Nothing

            Dim ch3form As New CH03Form
            ch3form.Show()
            ch3form.ReportViewerMini1.PrintReport()

        End If

        ' Disabled whatever the outcome, so each print needs a fresh successful preview.
        BtnPrint.Enabled = False


    End Sub

    ''' <summary>
    ''' Clears the supplier and reloads the list, pointing column 1 at the name column for the
    ''' chosen language. Setting EditValue to Nothing raises EditValueChanged, which empties the
    ''' name and skips LoadPayment.
    ''' </summary>
    Private Sub RdoLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoLanguage.SelectedIndexChanged
        TbxVCODE.SelectionStart = 0
        TbxVCODE.ClosePopup()
        TbxVCODE.EditValue = Nothing
        TbxVCODE.Select()
        Try
            Dim sqlda As New SqlDataAdapter
            sqlda.SelectCommand = sqlconn.CreateCommand()
            sqlda.SelectCommand.CommandText = " SELECT CUST_CODE,CUST_NAME_TH,CUST_NAME_ENG FROM CS_SUPPLIER_CHEQUE "
            DataSet1.Clear()
            sqlda.Fill(DataTable1)

            TbxVCODE.Properties.DataSource = DataTable1
            TbxVCODE.Properties.Columns(0).FieldName = "CUST_CODE"
            If RdoLanguage.SelectedIndex = 0 Then
                TbxVCODE.Properties.Columns(1).FieldName = "CUST_NAME_TH"
            Else
                TbxVCODE.Properties.Columns(1).FieldName = "CUST_NAME_ENG"
            End If
            TbxVCODE.Properties.DisplayMember = "CUST_CODE"
            TbxVCODE.Properties.ValueMember = "CUST_CODE"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        ' Also empties the cheque number, which ClearControl leaves. The dates and CheckAC keep
        ' their values.
        ClearControl()
        TbxCHEQUE_NO.Text = ""
    End Sub

    ''' <summary>
    ''' Checks the typed pay number against PS_PAYMENT and replaces it with the stored value. If no
    ''' row is found, or the query fails, st stays empty, so a "not found" message follows any error
    ''' message and the field is cleared.
    ''' </summary>
    Private Sub TbxPAY_NO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbxPAY_NO.Leave

        Dim st As String = ""
        If TbxPAY_NO.Text.Trim = "" Then Exit Sub

        Try
            sqlconn.Open()
            Dim sqlcmd As SqlCommand = sqlconn.CreateCommand()
            sqlcmd.CommandText = " select PAY_NO FROM PS_PAYMENT WHERE PAY_NO = @PAY_NO "
            sqlcmd.Parameters.AddWithValue("@PAY_NO", TbxPAY_NO.Text.Trim)
            Dim dr As SqlDataReader = sqlcmd.ExecuteReader()
            If dr.Read Then
                st = dr("PAY_NO").ToString
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally

            sqlconn.Close()

        End Try
        If st <> "" Then
            TbxPAY_NO.Text = st
        Else
            MsgBox("ไม่มีเลขที่จ่ายนี้")
            TbxPAY_NO.Text = ""
        End If
    End Sub
End Class
