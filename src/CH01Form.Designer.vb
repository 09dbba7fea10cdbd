<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CH01Form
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
        Me.BtnViewReport = New DevExpress.XtraEditors.SimpleButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TbxAmount = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TbxCHEQUE_DATE = New DevExpress.XtraEditors.TextEdit()
        Me.RdoBank = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.BtnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.ServiceController1 = New System.ServiceProcess.ServiceController()
        Me.TbxVCODE = New DevExpress.XtraEditors.LookUpEdit()
        Me.DataSet1 = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.CheckAC = New System.Windows.Forms.CheckBox()
        Me.RdoLanguage = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.TbxCHEQUE_NO = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.TbxPAY_DATE = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.TbxVNAME = New DevExpress.XtraEditors.TextEdit()
        Me.btnCANCEL = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TbxPAY_NO = New DevExpress.XtraEditors.TextEdit()
        Me.BtnClear = New DevExpress.XtraEditors.SimpleButton()
        Me.ReportViewerMini1 = New BRIDEDOR.ReportViewerMini()
        CType(Me.TbxAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxCHEQUE_DATE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RdoBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxVCODE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RdoLanguage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxCHEQUE_NO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxPAY_DATE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxVNAME.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TbxPAY_NO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnViewReport
        '
        Me.BtnViewReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnViewReport.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.BtnViewReport.Location = New System.Drawing.Point(770, 167)
        Me.BtnViewReport.Name = "BtnViewReport"
        Me.BtnViewReport.Size = New System.Drawing.Size(99, 51)
        Me.BtnViewReport.TabIndex = 19
        Me.BtnViewReport.Text = "VIEW REPORT"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(108, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Amount"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TbxAmount
        '
        Me.TbxAmount.EnterMoveNextControl = True
        Me.TbxAmount.Location = New System.Drawing.Point(156, 96)
        Me.TbxAmount.Name = "TbxAmount"
        Me.TbxAmount.Properties.Mask.EditMask = "n2"
        Me.TbxAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.TbxAmount.Size = New System.Drawing.Size(276, 20)
        Me.TbxAmount.TabIndex = 10
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(82, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Supplier Code"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(121, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TbxCHEQUE_DATE
        '
        Me.TbxCHEQUE_DATE.EnterMoveNextControl = True
        Me.TbxCHEQUE_DATE.Location = New System.Drawing.Point(156, 75)
        Me.TbxCHEQUE_DATE.Name = "TbxCHEQUE_DATE"
        Me.TbxCHEQUE_DATE.Properties.Mask.EditMask = "([012][1-9]|[123]0|31)/(0[1-9]|1[012])/[0-9]{4}"
        Me.TbxCHEQUE_DATE.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TbxCHEQUE_DATE.Properties.Mask.ShowPlaceHolders = False
        Me.TbxCHEQUE_DATE.Size = New System.Drawing.Size(109, 20)
        Me.TbxCHEQUE_DATE.TabIndex = 8
        '
        'RdoBank
        '
        Me.RdoBank.EditValue = "THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (NEW VERSION)"
        Me.RdoBank.Location = New System.Drawing.Point(538, 27)
        Me.RdoBank.Name = "RdoBank"
        Me.RdoBank.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RdoBank.Properties.Appearance.Options.UseBackColor = True
        Me.RdoBank.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RdoBank.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (NEW VERSION)", "THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (NEW VERSION)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (OLD VERSION)", "THE BANK OF TOKYO-MITSUBISHI UFJ, LTD. (OLD VERSION)"), New DevExpress.XtraEditors.Controls.RadioGroupItem("KASIKORNBANK", "KASIKORNBANK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SUMITOMO MITSUI BANKING CORPORATION", "SUMITOMO MITSUI BANKING CORPORATION"), New DevExpress.XtraEditors.Controls.RadioGroupItem("KRUNGSRI", "KRUNGSRI")})
        Me.RdoBank.Size = New System.Drawing.Size(326, 96)
        Me.RdoBank.TabIndex = 14
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(465, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Type of Bank :"
        '
        'BtnPrint
        '
        Me.BtnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPrint.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.BtnPrint.Location = New System.Drawing.Point(770, 224)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(99, 45)
        Me.BtnPrint.TabIndex = 20
        Me.BtnPrint.Text = "PRINT"
        '
        'TbxVCODE
        '
        Me.TbxVCODE.EnterMoveNextControl = True
        Me.TbxVCODE.Location = New System.Drawing.Point(156, 29)
        Me.TbxVCODE.Name = "TbxVCODE"
        Me.TbxVCODE.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TbxVCODE.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CS_SUPPLIER_CHEQUE.CUST_CODE", "CUST_CODE", 200, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CS_SUPPLIER_CHEQUE.CUST_NAME_TH", "Supplier Name TH", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CS_SUPPLIER_CHEQUE.CUST_NAME_ENG", "Supplier Name ENG", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.TbxVCODE.Properties.HeaderClickMode = DevExpress.XtraEditors.Controls.HeaderClickMode.AutoSearch
        Me.TbxVCODE.Properties.NullText = ""
        Me.TbxVCODE.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.TbxVCODE.Size = New System.Drawing.Size(109, 20)
        Me.TbxVCODE.TabIndex = 5
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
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
        'CheckAC
        '
        Me.CheckAC.AutoSize = True
        Me.CheckAC.Location = New System.Drawing.Point(156, 117)
        Me.CheckAC.Name = "CheckAC"
        Me.CheckAC.Size = New System.Drawing.Size(107, 17)
        Me.CheckAC.TabIndex = 17
        Me.CheckAC.Text = "A/C PAYEE ONLY"
        Me.CheckAC.UseVisualStyleBackColor = True
        '
        'RdoLanguage
        '
        Me.RdoLanguage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RdoLanguage.EditValue = "Eng"
        Me.RdoLanguage.Location = New System.Drawing.Point(538, 119)
        Me.RdoLanguage.Name = "RdoLanguage"
        Me.RdoLanguage.Properties.AccessibleDescription = ""
        Me.RdoLanguage.Properties.AccessibleName = ""
        Me.RdoLanguage.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RdoLanguage.Properties.Appearance.Options.UseBackColor = True
        Me.RdoLanguage.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RdoLanguage.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("th", "Thai"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Eng", "Eng")})
        Me.RdoLanguage.Size = New System.Drawing.Size(48, 46)
        Me.RdoLanguage.TabIndex = 16
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(481, 124)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "Language :"
        '
        'TbxCHEQUE_NO
        '
        Me.TbxCHEQUE_NO.EnterMoveNextControl = True
        Me.TbxCHEQUE_NO.Location = New System.Drawing.Point(156, 4)
        Me.TbxCHEQUE_NO.Name = "TbxCHEQUE_NO"
        Me.TbxCHEQUE_NO.Properties.Appearance.BackColor = System.Drawing.Color.Azure
        Me.TbxCHEQUE_NO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TbxCHEQUE_NO.Properties.Appearance.Options.UseBackColor = True
        Me.TbxCHEQUE_NO.Properties.Appearance.Options.UseFont = True
        Me.TbxCHEQUE_NO.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.TbxCHEQUE_NO.Size = New System.Drawing.Size(183, 24)
        Me.TbxCHEQUE_NO.TabIndex = 1
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl8.Location = New System.Drawing.Point(17, 8)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(131, 16)
        Me.LabelControl8.TabIndex = 0
        Me.LabelControl8.Text = "หมายเลขใน Cheque :"
        '
        'TbxPAY_DATE
        '
        Me.TbxPAY_DATE.EnterMoveNextControl = True
        Me.TbxPAY_DATE.Location = New System.Drawing.Point(430, 7)
        Me.TbxPAY_DATE.Name = "TbxPAY_DATE"
        Me.TbxPAY_DATE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbxPAY_DATE.Properties.Appearance.Options.UseFont = True
        Me.TbxPAY_DATE.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.TbxPAY_DATE.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbxPAY_DATE.Properties.Mask.EditMask = "([012][1-9]|[123]0|31)/(0[1-9]|1[012])/[0-9]{4}"
        Me.TbxPAY_DATE.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.TbxPAY_DATE.Properties.Mask.ShowPlaceHolders = False
        Me.TbxPAY_DATE.Size = New System.Drawing.Size(105, 24)
        Me.TbxPAY_DATE.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl4.Location = New System.Drawing.Point(354, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(80, 16)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "วันที่จ่ายจริง :"
        '
        'TbxVNAME
        '
        Me.TbxVNAME.Location = New System.Drawing.Point(156, 50)
        Me.TbxVNAME.Name = "TbxVNAME"
        Me.TbxVNAME.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TbxVNAME.Properties.Appearance.Options.UseFont = True
        Me.TbxVNAME.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.TbxVNAME.Properties.ReadOnly = True
        Me.TbxVNAME.Size = New System.Drawing.Size(379, 24)
        Me.TbxVNAME.TabIndex = 6
        Me.TbxVNAME.TabStop = False
        '
        'btnCANCEL
        '
        Me.btnCANCEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCANCEL.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnCANCEL.Appearance.Options.UseFont = True
        Me.btnCANCEL.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnCANCEL.Location = New System.Drawing.Point(770, 487)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(99, 42)
        Me.btnCANCEL.TabIndex = 22
        Me.btnCANCEL.Text = "Cancel"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(120, 144)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Pay No"
        '
        'TbxPAY_NO
        '
        Me.TbxPAY_NO.EnterMoveNextControl = True
        Me.TbxPAY_NO.Location = New System.Drawing.Point(156, 137)
        Me.TbxPAY_NO.Name = "TbxPAY_NO"
        Me.TbxPAY_NO.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TbxPAY_NO.Properties.Appearance.Options.UseFont = True
        Me.TbxPAY_NO.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.TbxPAY_NO.Size = New System.Drawing.Size(129, 24)
        Me.TbxPAY_NO.TabIndex = 12
        '
        'BtnClear
        '
        Me.BtnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClear.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.BtnClear.Location = New System.Drawing.Point(770, 436)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(99, 45)
        Me.BtnClear.TabIndex = 21
        Me.BtnClear.Text = "CLEAR"
        '
        'ReportViewerMini1
        '
        Me.ReportViewerMini1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportViewerMini1.Location = New System.Drawing.Point(12, 167)
        Me.ReportViewerMini1.Margin = New System.Windows.Forms.Padding(4)
        Me.ReportViewerMini1.Name = "ReportViewerMini1"
        Me.ReportViewerMini1.Size = New System.Drawing.Size(742, 362)
        Me.ReportViewerMini1.TabIndex = 18
        '
        'CH01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 535)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.TbxPAY_NO)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.TbxVNAME)
        Me.Controls.Add(Me.TbxCHEQUE_NO)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.TbxPAY_DATE)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.RdoLanguage)
        Me.Controls.Add(Me.CheckAC)
        Me.Controls.Add(Me.TbxVCODE)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.RdoBank)
        Me.Controls.Add(Me.ReportViewerMini1)
        Me.Controls.Add(Me.BtnViewReport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TbxAmount)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TbxCHEQUE_DATE)
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "CH01Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CHEQUE MANAGAMENT"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.TbxAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxCHEQUE_DATE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RdoBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxVCODE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RdoLanguage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxCHEQUE_NO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxPAY_DATE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxVNAME.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TbxPAY_NO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportViewerMini1 As BRIDEDOR.ReportViewerMini
    Friend WithEvents BtnViewReport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TbxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TbxCHEQUE_DATE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RdoBank As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ServiceController1 As System.ServiceProcess.ServiceController
    Friend WithEvents TbxVCODE As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents CheckAC As System.Windows.Forms.CheckBox
    Friend WithEvents RdoLanguage As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TbxCHEQUE_NO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TbxPAY_DATE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TbxVNAME As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnCANCEL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TbxPAY_NO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BtnClear As DevExpress.XtraEditors.SimpleButton
End Class
