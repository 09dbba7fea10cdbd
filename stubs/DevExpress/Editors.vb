' Stand-in for the DevExpress WinForms editors, written for this project on System.Windows.Forms:
' only the members that the project's forms use. Fonts, colours, ReadOnly, MaxLength and
' CharacterCasing reach the WinForms control; other look-and-feel settings are kept and ignored.

Namespace DevExpress.Utils
    Public Enum FormatType
        None
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    ''' <summary>
    ''' Font and BackColor are passed on to the control that owns the appearance, if any.
    ''' </summary>
    Public Class AppearanceObject
        Private ReadOnly _owner As Control
        Private _font As Font
        Private _backColor As Color

        Public Sub New(Optional ByVal owner As Control = Nothing)
            _owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                If _owner IsNot Nothing Then _owner.Font = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                If _owner IsNot Nothing Then _owner.BackColor = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Flat
        HotFlat
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum HeaderClickMode
        [Default]
        AutoSearch
    End Enum

    Public Enum TextEditStyles
        Standard
    End Enum

    Public Class EditorButton
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public ReadOnly Property Kind As ButtonPredefines
    End Class

    ''' <summary>
    ''' A column of a LookUpEdit's drop-down: the field it shows, its caption and width.
    ''' </summary>
    Public Class LookUpColumnInfo
        ''' <summary>
        ''' This stub ignores formatType, formatString, alignment and sortOrder, so the drop-down
        ''' shows each value by ToString, left-aligned and in table order, unlike DevExpress, which
        ''' formats, aligns and sorts the column by them.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As DevExpress.Utils.FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As DevExpress.Utils.HorzAlignment, Optional ByVal sortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.None)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.Visible = visible
        End Sub

        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property Visible As Boolean
    End Class

    Public Class RadioGroupItem
        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Property Value As Object
        Public Property Description As String
    End Class

    ''' <summary>
    ''' Tells its RadioGroup each time an item is added, so that the group shows a button for it.
    ''' </summary>
    Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)

        Friend Changed As Action

        Public Sub AddRange(ByVal items As RadioGroupItem())
            For Each item As RadioGroupItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
        RegEx
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property ShowPlaceHolders As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>
    ''' The settings of an editor. The designer brackets them with BeginInit and EndInit; EndInit
    ''' passes them on to the editor that owns them.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly Owner As Control

        Public Sub New(Optional ByVal owner As Control = Nothing)
            Me.Owner = owner
            Appearance = New DevExpress.Utils.AppearanceObject(owner)
        End Sub

        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property AccessibleName As String
        Public Property AccessibleDescription As String
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Friend ReadOnly Property IsLoading As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _IsLoading = True
        End Sub

        ''' <summary>
        ''' In this stub, ReadOnly, MaxLength, CharacterCasing and a check box's Caption reach the
        ''' control only when EndInit runs, so a change made after it has no effect until the next
        ''' EndInit, unlike DevExpress, where a change to Properties takes effect at once.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _IsLoading = False
            If Owner IsNot Nothing Then Apply()
        End Sub

        Protected Overridable Sub Apply()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public Sub New(Optional ByVal owner As Control = Nothing)
            MyBase.New(owner)
        End Sub

        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property CharacterCasing As CharacterCasing
        Public Property MaxLength As Integer
        Public Property [ReadOnly] As Boolean

        Protected Overrides Sub Apply()
            Dim box As TextBox = CType(Owner, TextBox)
            box.CharacterCasing = CharacterCasing
            If MaxLength > 0 Then box.MaxLength = MaxLength
            box.ReadOnly = [ReadOnly]
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public Property Caption As String

        Protected Overrides Sub Apply()
            Owner.Text = Caption
        End Sub
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public Sub New(ByVal owner As DevExpress.XtraEditors.RadioGroup)
            MyBase.New(owner)
            Items.Changed = AddressOf owner.BuildButtons
        End Sub

        Public ReadOnly Property Items As New DevExpress.XtraEditors.Controls.RadioGroupItemCollection
    End Class

    ''' <summary>
    ''' The rows of a LookUpEdit come from DataSource, a DataTable; DisplayMember names the field
    ''' shown in the box and ValueMember the field that is the editor's value.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItem

        Public Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property NullText As String = ""
        ''' <summary>
        ''' HeaderClickMode and TextEditStyle are kept but ignored in this stub: the box always
        ''' takes typed text, and the drop-down has no column headers to click.
        ''' </summary>
        Public Property HeaderClickMode As DevExpress.XtraEditors.Controls.HeaderClickMode
        Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
        Public ReadOnly Property Columns As New List(Of DevExpress.XtraEditors.Controls.LookUpColumnInfo)
        Public ReadOnly Property Buttons As New List(Of DevExpress.XtraEditors.Controls.EditorButton)

        Friend ReadOnly Property Rows As DataRow()
            Get
                Dim table As DataTable = TryCast(DataSource, DataTable)
                If table Is Nothing Then Return New DataRow() {}
                Return table.Select()
            End Get
        End Property

        ''' <summary>
        ''' The first row whose field holds the value, or Nothing.
        ''' </summary>
        Friend Function FindRow(ByVal field As String, ByVal value As Object) As DataRow
            For Each row As DataRow In Rows
                If value IsNot Nothing AndAlso row.Table.Columns.Contains(field) AndAlso row(field).Equals(value) Then Return row
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Widens each drop-down column to its caption and its longest value.
        ''' </summary>
        Public Sub BestFit()
            For Each column As DevExpress.XtraEditors.Controls.LookUpColumnInfo In Columns
                Dim width As Integer = TextRenderer.MeasureText(column.Caption, Owner.Font).Width
                For Each row As DataRow In Rows
                    If row.Table.Columns.Contains(column.FieldName) Then width = Math.Max(width, TextRenderer.MeasureText(row(column.FieldName).ToString, Owner.Font).Width)
                Next
                column.Width = width + 8
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class LabelControl
        Inherits Label

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
            AutoSize = True
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Sub New()
            Appearance = New DevExpress.Utils.AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property ButtonStyle As DevExpress.XtraEditors.Controls.BorderStyles
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public Sub New()
            Properties = New Repository.RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemCheckEdit
    End Class

    Friend Module EditorKeys
        ''' <summary>
        ''' Enter moves the focus on to the next control when the editor asks for it.
        ''' </summary>
        Friend Sub MoveOnEnter(ByVal editor As Control, ByVal moveNext As Boolean, ByVal e As KeyEventArgs)
            If moveNext AndAlso e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                editor.Parent.SelectNextControl(editor, True, True, True, True)
            End If
        End Sub
    End Module

    ''' <summary>
    ''' A text box whose EditValue follows its text. With a Numeric mask the value is the number the
    ''' text holds and is shown in the EditMask format; with a RegEx mask a text that does not match
    ''' the whole pattern is refused on validation and the last good text comes back.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Private _goodText As String = ""

        Public Sub New()
            Properties = New Repository.RepositoryItemTextEdit(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit
        Public Property EnterMoveNextControl As Boolean

        Public Property EditValue As Object
            Get
                Dim number As Decimal
                If Properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso Decimal.TryParse(Text, number) Then Return number
                Return Text
            End Get
            Set(ByVal value As Object)
                If Properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso value IsNot Nothing AndAlso Not TypeOf value Is String Then
                    Text = Convert.ToDecimal(value).ToString(Properties.Mask.EditMask)
                Else
                    Text = If(value Is Nothing, "", value.ToString)
                End If
            End Set
        End Property

        Private Function Fits(ByVal value As String) As Boolean
            Dim number As Decimal
            Select Case Properties.Mask.MaskType
                Case Mask.MaskType.Numeric
                    Return value = "" OrElse Decimal.TryParse(value, number)
                Case Mask.MaskType.RegEx
                    Return value = "" OrElse System.Text.RegularExpressions.Regex.IsMatch(value, "^(?:" & Properties.Mask.EditMask & ")$")
            End Select
            Return True
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Fits(Text) Then _goodText = Text
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' In this stub any text can be typed, and one that breaks the mask is only put back to the
        ''' last fitting text here on validation; for a RegEx mask of three digits, typing 12 and
        ''' leaving the box puts back the text from before, unlike DevExpress masks, which refuse
        ''' each keystroke that breaks the mask as it is typed.
        ''' </summary>
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If Not Fits(Text) Then Text = _goodText
            If Properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso Text <> "" Then EditValue = EditValue
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MoveOnEnter(Me, EnterMoveNextControl, e)
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down over the rows of Properties.DataSource. EditValue is the ValueMember field of
    ''' the chosen row (Nothing when none); the box shows its DisplayMember field, and typing a
    ''' display text chooses that row. The list shows Properties.Columns side by side.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox

        Private _value As Object
        Private _settingText As Boolean
        Private _listRows As DataRow() = New DataRow() {}

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Properties = New Repository.RepositoryItemLookUpEdit(Me)
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemLookUpEdit
        Public Property EnterMoveNextControl As Boolean

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                Dim row As DataRow = Properties.FindRow(Properties.ValueMember, value)
                ShowText(If(row Is Nothing, Properties.NullText, row(Properties.DisplayMember).ToString))
                ChangeValue(value)
            End Set
        End Property

        Public Function GetColumnValue(ByVal fieldName As String) As Object
            Dim row As DataRow = Properties.FindRow(Properties.ValueMember, _value)
            If row Is Nothing OrElse Not row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return row(fieldName)
        End Function

        Public Sub ClosePopup()
            DroppedDown = False
        End Sub

        Private Sub ShowText(ByVal value As String)
            _settingText = True
            Text = value
            _settingText = False
        End Sub

        Private Sub ChangeValue(ByVal value As Object)
            If Object.Equals(value, _value) Then Return
            _value = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Choosing an item of the list chooses its row, even when the box's text stays the same.
        ''' </summary>
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _settingText AndAlso SelectedIndex >= 0 Then ChooseRowOfText()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _settingText Then ChooseRowOfText()
        End Sub

        Private Sub ChooseRowOfText()
            Dim row As DataRow = Properties.FindRow(Properties.DisplayMember, Text)
            ChangeValue(If(row Is Nothing, Nothing, row(Properties.ValueMember)))
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            FillList()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            FillList()
            MyBase.OnDropDown(e)
        End Sub

        ''' <summary>
        ''' The list holds the rows that the data source holds when the editor is entered or opened;
        ''' rows removed from their table since then are not drawn.
        ''' </summary>
        Private Sub FillList()
            Dim shown As String = Text
            _settingText = True
            _listRows = Properties.Rows
            Items.Clear()
            Dim width As Integer = 0
            For Each row As DataRow In _listRows
                Items.Add(If(row.Table.Columns.Contains(Properties.DisplayMember), row(Properties.DisplayMember).ToString, ""))
            Next
            For Each column As Controls.LookUpColumnInfo In Properties.Columns
                width += column.Width
            Next
            DropDownWidth = Math.Max(Me.Width, width)
            Text = shown
            _settingText = False
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < _listRows.Length AndAlso _listRows(e.Index).RowState <> DataRowState.Detached Then
                Dim x As Integer = e.Bounds.X
                For Each column As Controls.LookUpColumnInfo In Properties.Columns
                    If column.Visible AndAlso _listRows(e.Index).Table.Columns.Contains(column.FieldName) Then
                        TextRenderer.DrawText(e.Graphics, _listRows(e.Index)(column.FieldName).ToString, e.Font, New Rectangle(x, e.Bounds.Y, column.Width, e.Bounds.Height), e.ForeColor, TextFormatFlags.Left)
                        x += column.Width
                    End If
                Next
            End If
            e.DrawFocusRectangle()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MoveOnEnter(Me, EnterMoveNextControl, e)
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>
    ''' One radio button for each of Properties.Items. EditValue decides the selection: the first
    ''' item whose Value equals it (Nothing matching Nothing) is the selected one.
    ''' </summary>
    Public Class RadioGroup
        Inherits Panel

        Private _value As Object
        Private _shownIndex As Integer = -1

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Properties = New Repository.RepositoryItemRadioGroup(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemRadioGroup

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = value
                ShowSelection()
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                For i As Integer = 0 To Properties.Items.Count - 1
                    If Object.Equals(Properties.Items(i).Value, _value) Then Return i
                Next
                Return -1
            End Get
            Set(ByVal value As Integer)
                EditValue = Properties.Items(value).Value
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                Return If(_value Is Nothing, "", _value.ToString)
            End Get
            Set(ByVal value As String)
                EditValue = value
            End Set
        End Property

        Friend Sub BuildButtons()
            Controls.Clear()
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim button As New RadioButton With {.Text = Properties.Items(i).Description, .AutoCheck = False, .Tag = i}
                AddHandler button.Click, Sub(sender, e) SelectedIndex = CInt(CType(sender, Control).Tag)
                Controls.Add(button)
            Next
            ShowSelection()
        End Sub

        ''' <summary>
        ''' Checks the selected item's button; a change of index is announced unless the designer is
        ''' still setting the group up.
        ''' </summary>
        Private Sub ShowSelection()
            Dim index As Integer = SelectedIndex
            For Each button As RadioButton In Controls
                button.Checked = CInt(button.Tag) = index
            Next
            If index = _shownIndex Then Return
            _shownIndex = index
            If Not Properties.IsLoading Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            For Each button As Control In Controls
                Dim rowHeight As Integer = Height \ Controls.Count
                button.SetBounds(0, CInt(button.Tag) * rowHeight, Width, rowHeight)
            Next
        End Sub
    End Class
End Namespace
