''' <summary>
''' The program's start, run as My.Application runs it.
''' </summary>
<TestFixture, Order(1)>
Public Class StartTests

    ''' <summary>
    ''' This fixture runs first and starts the program the way My.Application does.
    ''' </summary>
    <Test>
    Public Sub StartShowsMainPageWhoseItemsOpenTheirScreens()
        Dim app As BRIDEDOR.My.MyApplication = BRIDEDOR.My.MyProject.Application
        Dim forms As BRIDEDOR.My.MyProject.MyForms = BRIDEDOR.My.MyProject.Forms
        Dim failure As Exception = Nothing
        ' DomainUser is cleared so the last assert shows that the start itself sets it to the
        ' login name.
        BRIDEDOR.Configuration.DomainUser = ""
        ' Run blocks until MainPage closes, so the checks run in a timer tick inside its message
        ' loop. The tick stops the timer so it runs once, closes MainPage even on failure so Run
        ' returns, and hands any failure out to be rethrown.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Try
                                       Assert.AreSame(forms.MainPage, app.OpenForms(0))
                                       forms.MainPage.MainMenuStrip.Items(0).PerformClick()
                                       Assert.IsTrue(forms.CH02Form.Visible)
                                       ' MainPage's first menu item opens CH02Form and disables
                                       ' BarButtonItem1 until that form closes.
                                       Assert.IsFalse(forms.MainPage.BarButtonItem1.Enabled)
                                       forms.CH02Form.Close()
                                       Assert.IsTrue(forms.MainPage.BarButtonItem1.Enabled)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   forms.MainPage.Close()
                               End Sub
        timer.Start()
        app.Run(New String() {})
        If failure IsNot Nothing Then Throw failure
        Assert.AreEqual(Environment.UserName, BRIDEDOR.Configuration.DomainUser)
    End Sub

End Class
