Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The preview report of the embedded ViewSumi.rpt template.
''' </summary>
Public Class ViewSumi
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ViewSumi.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
