' Does the same job as the BAY pair for ChequeBankKBANK.rpt. ChequeBankKBANK fixes where the
' engine finds the layout and gives typed, position-based access to five sections and five
' parameters. CachedChequeBankKBANK is the ICachedReport entry point: the cache asks CreateReport
' for new instances, and the caching policy is hard-coded in getters whose setters discard their
' values.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

''' <summary>
''' Only resource names and accessors live here; ReportClass does the loading and rendering.
''' </summary>
Public Class ChequeBankKBANK
    Inherits ReportClass

    Public Sub New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must stay the same file name as the one inside FullResourceName, or the two
            ' properties name different resources.
            Return "ChequeBankKBANK.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True; assigning to it has no effect.
            Return True
        End Get
        Set(ByVal Value As Boolean)
            'Do Nothing
        End Set
    End Property

    ''' <summary>
    ''' The report is loaded from the resource with this name, so it must match the embedded file,
    ''' including the BRIDEDOR prefix.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "BRIDEDOR.ChequeBankKBANK.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region " Report Definition "

    ''' <summary>
    ''' Each accessor returns ReportDefinition.Sections at a fixed index, with the detail section at
    ''' 2 and the page footer last at 4. If the .rpt layout gains or reorders sections, these names
    ''' point at the wrong ones.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' ParameterFields is read by index, so V_CUST_NAME, V_DATE, V_CUST_CODE, V_AMOUNT and
    ''' V_AC_PAYEE must keep positions 0 to 4 in the report file.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_V_CUST_NAME() As IParameterField
        Get
            Return DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_V_DATE() As IParameterField
        Get
            Return DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_V_CUST_CODE() As IParameterField
        Get
            Return DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_V_AMOUNT() As IParameterField
        Get
            Return DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_V_AC_PAYEE() As IParameterField
        Get
            Return DataDefinition.ParameterFields(4)
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Takes its toolbox bitmap from the assembly holding ExportOptions.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedChequeBankKBANK
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

    ''' <summary>
    ''' True, so the cache may keep and reuse what CreateReport returns.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            'Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
          'Do Nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The shared default timeout applies, and the setter ignores any other value.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Copying Site gives the new ChequeBankKBANK the same container as this component; each call
    ''' returns a separate instance.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As ChequeBankKBANK = New ChequeBankKBANK
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Always Nothing, whatever request is passed.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String
        key = Nothing
        Return key
    End Function

End Class
