Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The preview report of the embedded ViewTokyuNew.rpt template.
''' </summary>
Public Class ViewTokyuNew
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ViewTokyuNew.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
