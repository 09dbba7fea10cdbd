Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

''' <summary>
''' Controls and the File menu are created by InitializeComponent in the designer file.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

End Class
