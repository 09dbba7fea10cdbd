<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CH03Form
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ReportViewerMini1 = New BRIDEDOR.ReportViewerMini
        Me.SuspendLayout()
        '
        'ReportViewerMini1
        '
        Me.ReportViewerMini1.Location = New System.Drawing.Point(12, 12)
        Me.ReportViewerMini1.Name = "ReportViewerMini1"
        Me.ReportViewerMini1.Size = New System.Drawing.Size(796, 508)
        Me.ReportViewerMini1.TabIndex = 30
        '
        'CH03Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 532)
        Me.Controls.Add(Me.ReportViewerMini1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CH03Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CH03Form"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewerMini1 As BRIDEDOR.ReportViewerMini
End Class
