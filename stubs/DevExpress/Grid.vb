' Stand-in for the DevExpress grid (DevExpress.XtraGrid), written for this project on the WinForms
' DataGridView: only the members that the project's forms use.

Namespace DevExpress.XtraGrid
    ''' <summary>
    ''' A DataGridView bound to DataSource and DataMember, showing the columns of its main view.
    ''' </summary>
    Public Class GridControl
        Inherits DataGridView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        Public Property MainView As Views.Base.BaseView
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator

        Public ReadOnly Property IsFocused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Private ReadOnly Property View As Views.Grid.GridView
            Get
                Return TryCast(MainView, Views.Grid.GridView)
            End Get
        End Property

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If View IsNot Nothing Then View.FocusRow(CurrentCellAddress.Y)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            If View IsNot Nothing Then View.RaiseGotFocus()
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If View IsNot Nothing Then View.ApplySort()
        End Sub
    End Class

    Public Class ControlNavigator
        Public Property Name As String
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class GridColumn
        Inherits Component

        Public Property Name As String
        Public Property Caption As String
        Public Property FieldName As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public ReadOnly Property OptionsColumn As New GridOptions
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(ByVal column As GridColumn, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    ''' <summary>
    ''' The behaviour, customization, view and column options: everything is allowed unless set off.
    ''' </summary>
    Public Class GridOptions
        Public Property Editable As Boolean = True
        Public Property AllowEdit As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property GridControl As GridControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridView
        Inherits Views.Base.BaseView

        Private _focusedRow As Integer = -1

        Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As Views.Base.FocusedRowChangedEventArgs)
        Public Event GotFocus As EventHandler

        Public ReadOnly Property Columns As New List(Of Columns.GridColumn)
        ''' <summary>
        ''' Adding to SortInfo does not resort the rows by itself here. ApplySort applies the order
        ''' only when data binding completes, whereas DevExpress resorts as soon as the sort
        ''' changes.
        ''' </summary>
        Public ReadOnly Property SortInfo As New List(Of Columns.GridColumnSortInfo)
        Public ReadOnly Property OptionsBehavior As New Columns.GridOptions
        Public ReadOnly Property OptionsCustomization As New Columns.GridOptions
        Public ReadOnly Property OptionsView As New Columns.GridOptions

        Public ReadOnly Property RowCount As Integer
            Get
                Return GridControl.RowCount
            End Get
        End Property

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            If GridControl.CurrentRow Is Nothing Then Return Nothing
            ' Only rows bound to a DataRowView give a value here; DevExpress reads the field from
            ' any bound list.
            Dim row As DataRowView = TryCast(GridControl.CurrentRow.DataBoundItem, DataRowView)
            If row Is Nothing Then Return Nothing
            Return row(fieldName)
        End Function

        ''' <summary>
        ''' Once the designer has set the view up, the grid shows its visible columns in order.
        ''' </summary>
        Public Overrides Sub EndInit()
            Dim shown As List(Of Columns.GridColumn) = Columns.FindAll(Function(c) c.Visible)
            shown.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
            GridControl.Columns.Clear()
            For Each column As Columns.GridColumn In shown
                ' Every column becomes a text box column here, while the DevExpress grid picks an
                ' editor by data type, such as a check box for a Boolean field.
                GridControl.Columns.Add(New DataGridViewTextBoxColumn With {.Name = column.Name, .HeaderText = column.Caption, .DataPropertyName = column.FieldName, .ReadOnly = Not column.OptionsColumn.AllowEdit})
            Next
            ' Only these four options reach the grid. ShowGroupPanel and ShowDetailButtons change
            ' nothing here, while in DevExpress ShowGroupPanel shows the grouping panel above the
            ' rows.
            GridControl.ReadOnly = Not OptionsBehavior.Editable
            GridControl.RowHeadersVisible = OptionsView.ShowIndicator
            GridControl.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            GridControl.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
        End Sub

        Friend Sub FocusRow(ByVal row As Integer)
            If row = _focusedRow Then Return
            Dim previous As Integer = _focusedRow
            _focusedRow = row
            RaiseEvent FocusedRowChanged(Me, New Views.Base.FocusedRowChangedEventArgs(previous, row))
        End Sub

        Friend Sub RaiseGotFocus()
            RaiseEvent GotFocus(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Sorts the bound rows by SortInfo, so that rows added later take their places too.
        ''' </summary>
        Friend Sub ApplySort()
            If GridControl.DataSource Is Nothing OrElse GridControl.BindingContext Is Nothing Then Return
            Dim rows As DataView = TryCast(CType(GridControl.BindingContext(GridControl.DataSource, GridControl.DataMember), CurrencyManager).List, DataView)
            Dim order As New List(Of String)
            For Each info As Columns.GridColumnSortInfo In SortInfo
                order.Add("[" & info.Column.FieldName & "]" & If(info.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", " ASC"))
            Next
            If rows IsNot Nothing AndAlso rows.Sort <> String.Join(", ", order) Then rows.Sort = String.Join(", ", order)
        End Sub
    End Class
End Namespace
