' Stand-in for Crystal Reports, written for this project. Crystal Reports is a report renderer,
' so this is a plain replacement: a report loads its template, takes parameter values, shows its
' name and parameters on a page in the viewer, and "prints" that page to a text file (the printer
' is a device) in the folder that the CRYSTAL_PRINTER_DIR setting names, or "printed" beside the
' program. Only the members that the project's code uses.

Namespace CrystalDecisions.Shared
    Public Interface IParameterField
    End Interface

    Public Class ExportOptions
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Class RequestContext
    End Class

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(1)
    End Class

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine
    Public Class Section
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public Property CurrentValue As Object
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New List(Of ParameterFieldDefinition)
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    ''' <summary>
    ''' A report: its sections, and the parameters with the values given to them.
    ''' </summary>
    Public Class ReportDocument
        Inherits Component

        Private _loaded As Boolean
        Private ReadOnly _dataDefinition As New DataDefinition
        Private ReadOnly _reportDefinition As New ReportDefinition

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Load()
                Return _dataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Load()
                Return _reportDefinition
            End Get
        End Property

        Private Sub Load()
            If _loaded Then Return
            LoadTemplate()
            For Each name As String In {"ReportHeaderSection1", "PageHeaderSection1", "DetailSection1", "ReportFooterSection1", "PageFooterSection1"}
                _reportDefinition.Sections.Add(New Section(name))
            Next
            _loaded = True
        End Sub

        ''' <summary>
        ''' Reads the report's template; a report made in code has none to read.
        ''' </summary>
        Protected Overridable Sub LoadTemplate()
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Dim field As ParameterFieldDefinition = DataDefinition.ParameterFields.Find(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            If field Is Nothing Then
                field = New ParameterFieldDefinition(name)
                DataDefinition.ParameterFields.Add(field)
            End If
            field.CurrentValue = val
        End Sub

        ''' <summary>
        ''' The page: the report's name, then each parameter with its value.
        ''' </summary>
        Friend Function PageLines() As List(Of String)
            Dim lines As New List(Of String) From {Me.GetType().Name}
            For Each field As ParameterFieldDefinition In DataDefinition.ParameterFields
                lines.Add(field.Name & " = " & Convert.ToString(field.CurrentValue))
            Next
            Return lines
        End Function

        ''' <summary>
        ''' Writes the page, once for each copy, into the printer stand-in's folder.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim folder As String = Environment.GetEnvironmentVariable("CRYSTAL_PRINTER_DIR")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printed")
            Directory.CreateDirectory(folder)
            For copy As Integer = 1 To Math.Max(1, nCopies)
                File.WriteAllLines(Path.Combine(folder, Me.GetType().Name & "-" & DateTime.Now.ToString("yyyyMMddHHmmssfff") & "-" & copy & ".txt"), PageLines().ToArray())
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A report whose template is embedded in its own class's assembly under FullResourceName.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String

        Public Overridable Property NewGenerator As Boolean

        Public Overridable Property FullResourceName As String
            Get
                Return Me.GetType().Namespace & "." & ResourceName
            End Get
            Set(ByVal value As String)
            End Set
        End Property

        Protected Overrides Sub LoadTemplate()
            Using template As Stream = Me.GetType().Assembly.GetManifestResourceStream(FullResourceName)
                If template Is Nothing Then Throw New IOException("Load report failed: the template " & FullResourceName & " was not found.")
            End Using
        End Sub
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ''' <summary>
    ''' Shows ReportSource's page below a tool bar whose print button prints it.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _page As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White, .AutoScroll = True}
        Private ReadOnly _printButton As New ToolStripButton("Print")
        Private _reportSource As Object

        Public Sub New()
            Dim bar As New ToolStrip
            bar.Items.Add(_printButton)
            AddHandler _printButton.Click, Sub(sender, e) CType(_reportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).PrintToPrinter(1, False, 0, 0)
            AddHandler _page.Paint, AddressOf PaintPage
            Controls.Add(_page)
            Controls.Add(bar)
        End Sub

        Public Property ShowPrintButton As Boolean
            Get
                Return _printButton.Available
            End Get
            Set(ByVal value As Boolean)
                _printButton.Available = value
            End Set
        End Property

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                _page.Invalidate()
            End Set
        End Property

        Private Sub PaintPage(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(_reportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If report Is Nothing Then Return
            Dim y As Integer = 10
            For Each line As String In report.PageLines()
                e.Graphics.DrawString(line, Font, Brushes.Black, 10, y)
                y += Font.Height + 4
            Next
        End Sub
    End Class
End Namespace
