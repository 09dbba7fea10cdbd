Imports System.Reflection

''' <summary>
''' What a user does on the screen: leaving a field, and reading and answering message boxes.
''' </summary>
Friend Module Screen

    ''' <summary>
    ''' Runs the action, answering each message box that it shows with the next of the answers (OK
    ''' once they run out), and returns the boxes' texts.
    ''' </summary>
    Friend Function MessagesOf(ByVal action As Action, ByVal ParamArray answers As String()) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For index As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                       Dim box As Form = Application.OpenForms(index)
                                       If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso Not answered.Contains(box) Then
                                           answered.Add(box)
                                           texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                           Dim answer As String = If(texts.Count <= answers.Length, answers(texts.Count - 1), "OK")
                                           For Each button As Control In box.Controls
                                               If button.Text = answer Then CType(button, Button).PerformClick()
                                           Next
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Puts the focus on the field and moves it on, as a user leaving the field does.
    ''' </summary>
    Friend Sub LeaveField(ByVal field As Control)
        field.Focus()
        field.FindForm().SelectNextControl(field, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Opens the box's drop-down, lets it draw, and clicks the item at the index in Mono's list.
    ''' </summary>
    Friend Sub ChooseFromList(ByVal box As ComboBox, ByVal index As Integer)
        box.DroppedDown = True
        Application.DoEvents()
        Dim list As Control = CType(GetType(ComboBox).GetField("listbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box), Control)
        list.GetType().GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {New MouseEventArgs(MouseButtons.Left, 1, 2, index * box.ItemHeight + 2, 0)})
        Application.DoEvents()
    End Sub

End Module
