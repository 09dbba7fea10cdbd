<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CH04Form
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.TbxEndDate = New DevExpress.XtraEditors.TextEdit
        Me.TbxBeginDate = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.LookUpSupCode = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.BtnViewReport = New DevExpress.XtraEditors.SimpleButton
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DataSet1 = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        CType(Me.TbxEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxBeginDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpSupCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(251, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 11)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "-"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TbxEndDate
        '
        Me.TbxEndDate.EnterMoveNextControl = True
        Me.TbxEndDate.Location = New System.Drawing.Point(271, 48)
        Me.TbxEndDate.Name = "TbxEndDate"
        Me.TbxEndDate.Properties.Mask.EditMask = "([012][1-9]|[123]0|31)/(0[1-9]|1[012])/[0-9]{4}"
        Me.TbxEndDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TbxEndDate.Properties.Mask.ShowPlaceHolders = False
        Me.TbxEndDate.Size = New System.Drawing.Size(140, 20)
        Me.TbxEndDate.TabIndex = 59
        '
        'TbxBeginDate
        '
        Me.TbxBeginDate.EnterMoveNextControl = True
        Me.TbxBeginDate.Location = New System.Drawing.Point(105, 48)
        Me.TbxBeginDate.Name = "TbxBeginDate"
        Me.TbxBeginDate.Properties.Mask.EditMask = "([012][1-9]|[123]0|31)/(0[1-9]|1[012])/[0-9]{4}"
        Me.TbxBeginDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TbxBeginDate.Properties.Mask.ShowPlaceHolders = False
        Me.TbxBeginDate.Size = New System.Drawing.Size(140, 20)
        Me.TbxBeginDate.TabIndex = 57
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 16)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Cheque Date :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LookUpSupCode
        '
        Me.LookUpSupCode.EnterMoveNextControl = True
        Me.LookUpSupCode.Location = New System.Drawing.Point(105, 18)
        Me.LookUpSupCode.Name = "LookUpSupCode"
        Me.LookUpSupCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpSupCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CS_SUPPLIER_CHEQUE.CUST_CODE", "Supplier Code", 200, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CS_SUPPLIER_CHEQUE.CUST_NAME", "Supplier Name", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.LookUpSupCode.Properties.DisplayMember = "Table1.CUST_CODE"
        Me.LookUpSupCode.Properties.HeaderClickMode = DevExpress.XtraEditors.Controls.HeaderClickMode.AutoSearch
        Me.LookUpSupCode.Properties.NullText = ""
        Me.LookUpSupCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.LookUpSupCode.Properties.ValueMember = "Table1.CUST_NAME"
        Me.LookUpSupCode.Size = New System.Drawing.Size(109, 20)
        Me.LookUpSupCode.TabIndex = 61
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(30, 22)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl1.TabIndex = 62
        Me.LabelControl1.Text = "Supplier Code"
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Location = New System.Drawing.Point(511, 8)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (NEW VERSION)", "THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (NEW VERSION)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("THE BANK OF TOKYO-MITSUBISHI UFJ, LTD.", "THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (OLD VERSION)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("KASIKORNBANK", "KASIKORNBANK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SUMITOMO MITSUI BANKING CORPORATION", "SUMITOMO MITSUI BANKING CORPORATION"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "ALL")})
        Me.RadioGroup1.Size = New System.Drawing.Size(342, 89)
        Me.RadioGroup1.TabIndex = 64
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(435, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl2.TabIndex = 65
        Me.LabelControl2.Text = "Type of Bank :"
        '
        'BtnViewReport
        '
        Me.BtnViewReport.Location = New System.Drawing.Point(779, 103)
        Me.BtnViewReport.Name = "BtnViewReport"
        Me.BtnViewReport.Size = New System.Drawing.Size(85, 26)
        Me.BtnViewReport.TabIndex = 66
        Me.BtnViewReport.Text = "VIEW REPORT"
        '
        'GridControl1
        '
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(13, 103)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(760, 393)
        Me.GridControl1.TabIndex = 67
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowDetailButtons = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "SUPPLIER CODE"
        Me.GridColumn1.FieldName = "CUST_CODE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "SUPPLIER NAME"
        Me.GridColumn2.FieldName = "CUST_NAME"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "TYPE OF BANK"
        Me.GridColumn3.FieldName = "BANK"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "AMOUNT"
        Me.GridColumn4.FieldName = "AMOUNT"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "CHEQUE DATE"
        Me.GridColumn5.FieldName = "CHEQUE_DATE"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.DataTable1.TableName = "Table1"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "SUPPLIER_CODE"
        Me.DataColumn1.ColumnName = "CUST_CODE"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "SUPPLIER_NAME"
        Me.DataColumn2.ColumnName = "CUST_NAME_ENG"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "CUST_NAME_TH"
        '
        'CH04Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 522)
        Me.Controls.Add(Me.GridControl1)
        Me.Controls.Add(Me.BtnViewReport)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.RadioGroup1)
        Me.Controls.Add(Me.LookUpSupCode)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TbxEndDate)
        Me.Controls.Add(Me.TbxBeginDate)
        Me.Controls.Add(Me.Label5)
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "CH04Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CHEQUE REPORT"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TbxEndDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxBeginDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpSupCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TbxEndDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TbxBeginDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LookUpSupCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnViewReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
End Class
