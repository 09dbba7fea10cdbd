Public Class CH03Form
    Private Sub CH03Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CH01Form.Visible = False
    End Sub

    Private Sub CH03Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DateArr() As String
        DateArr = Configuration.TDate.Trim.Split("/"c)
        ' Fewer than three slash-separated parts throws here, outside the Try; extra parts are
        ' dropped. "a/b/c" becomes "abc". This overwrites the shared value; unless it is reset, a
        ' later load finds no slash and fails.
        Configuration.TDate = DateArr(0) & DateArr(1) & DateArr(2)
        ' Exact, case-sensitive match; any other bank gets the Tokyo layout.
        If Configuration.TypeBank = "KRUNGSRI" Then
            ReportViewerMini1.InitReport(New ChequeBankBAY)
        ElseIf Configuration.TypeBank = "KASIKORNBANK" Then
            ReportViewerMini1.InitReport(New ChequeBankKBANK)
        Else
            ReportViewerMini1.InitReport(New ChequeBankTokyo)
        End If
        ReportViewerMini1.ClearReport()
        Try
            Cursor = Cursors.WaitCursor
            ReportViewerMini1.AddParameterWithValue("V_CUST_CODE", Configuration.CustCode)
            ReportViewerMini1.AddParameterWithValue("V_CUST_NAME", Configuration.CustName)
            ReportViewerMini1.AddParameterWithValue("V_DATE", Configuration.TDate)
            ReportViewerMini1.AddParameterWithValue("V_AMOUNT", Configuration.Amount)
            ReportViewerMini1.AddParameterWithValue("V_AC_PAYEE", Configuration.ACPayee)
            ReportViewerMini1.ViewReport()
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
