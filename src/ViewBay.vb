Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The preview report of the embedded ViewBay.rpt template.
''' </summary>
Public Class ViewBay
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ViewBay.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
