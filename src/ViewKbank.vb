Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The preview report of the embedded ViewKbank.rpt template.
''' </summary>
Public Class ViewKbank
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ViewKbank.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
