''' <summary>
''' The main window. Each menu item opens its screen and stays disabled until that screen closes
''' and enables it again.
''' </summary>
Public Class MainPage

    Private Sub BarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        BarButtonItem1.Enabled = False
        CH02Form.Show()
    End Sub

    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        BarButtonItem2.Enabled = False
        CH01Form.Show()
    End Sub

    Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        BarButtonItem5.Enabled = False
        CH04Form.Show()
    End Sub

End Class
