' Stand-in for the DevExpress bars (DevExpress.XtraBars), written for this project: the main menu
' bar becomes the form's MenuStrip, sub items its menus and button items their entries. Only the
' members that the project's forms use.

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
    End Enum

    Public Enum BarCanDockStyle
        All
        Bottom
    End Enum

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New List(Of Bar)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New List(Of BarItem)
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public Property Form As Control
        Public Property MainMenu As Bar
        ''' <summary>
        ''' The status bar, and each bar's dock settings and options, are kept but never shown in
        ''' this stub, unlike DevExpress, which docks each bar on the form and draws it there.
        ''' </summary>
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Puts the main menu bar on the form as its menu strip.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim owner As Form = TryCast(Form, Form)
            If owner Is Nothing OrElse MainMenu Is Nothing Then Return
            For Each item As BarItem In Items
                Dim subItem As BarSubItem = TryCast(item, BarSubItem)
                If subItem IsNot Nothing Then
                    For Each link As LinkPersistInfo In subItem.LinksPersistInfo
                        subItem.MenuItem.DropDownItems.Add(link.Item.MenuItem)
                    Next
                End If
            Next
            Dim strip As New MenuStrip
            For Each link As LinkPersistInfo In MainMenu.LinksPersistInfo
                strip.Items.Add(link.Item.MenuItem)
            Next
            owner.Controls.Add(strip)
            owner.MainMenuStrip = strip
        End Sub
    End Class

    Public Class Bar
        Inherits Component

        Public Property BarName As String
        Public Property CanDockStyle As BarCanDockStyle
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Text As String
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly Property OptionsBar As New BarOptions
    End Class

    Public Class LinkPersistInfo
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    ''' <summary>
    ''' Each item is shown as a menu entry; its Caption and Enabled are the entry's.
    ''' </summary>
    Public Class BarItem
        Inherits Component

        Friend ReadOnly MenuItem As New ToolStripMenuItem

        Public Property Id As Integer
        Public Property Name As String

        Public Property Caption As String
            Get
                Return MenuItem.Text
            End Get
            Set(ByVal value As String)
                MenuItem.Text = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return MenuItem.Enabled
            End Get
            Set(ByVal value As Boolean)
                MenuItem.Enabled = value
            End Set
        End Property
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        ''' <summary>
        ''' Clicking the entry raises only this item's ItemClick in this stub; DevExpress also
        ''' raises the manager's own ItemClick for each item clicked, which this stub leaves out.
        ''' </summary>
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            AddHandler MenuItem.Click, Sub(sender, e) RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)
    End Class

    Public Class BarEditItem
        Inherits BarItem

        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class

    Public Class BarDockControl
        Inherits Control
    End Class
End Namespace
