Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shows a report in CrystalReportViewer1 with the parameter values gathered since the last
''' ClearReport, and prints it.
''' </summary>
Public Class ReportViewerMini

    Private report As ReportDocument
    Private ReadOnly parameters As New List(Of KeyValuePair(Of String, Object))

    Public Sub InitReport(ByVal report As ReportDocument)
        Me.report = report
    End Sub

    Public Sub ClearReport()
        parameters.Clear()
    End Sub

    Public Sub AddParameterWithValue(ByVal name As String, ByVal value As Object)
        parameters.Add(New KeyValuePair(Of String, Object)(name, value))
    End Sub

    ''' <summary>
    ''' Sets the gathered values on the report, which loads its template, and shows it.
    ''' </summary>
    Public Sub ViewReport()
        For Each parameter As KeyValuePair(Of String, Object) In parameters
            report.SetParameterValue(parameter.Key, parameter.Value)
        Next
        CrystalReportViewer1.ReportSource = report
    End Sub

    Public Sub PrintReport()
        report.PrintToPrinter(1, False, 0, 0)
    End Sub

End Class
