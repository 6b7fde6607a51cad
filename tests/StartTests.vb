Public Class StartTests

    <Fact>
    Sub TheProgramsStartShowsTheMainWindow()
        NewProfile()
        Dim shownForm As Form = Nothing, isMainForm As Boolean
        WhenShown(Of frmMain)(Sub(f)
                                  shownForm = f
                                  isMainForm = f Is Global.QQ登录器.My.MyProject.Forms.frmMain
                                  f.Close()
                              End Sub)
        Dim app As New Global.QQ登录器.My.MyApplication
        app.Run(New String() {})
        ' The ended run leaves a quit message that would end the next test's modal loop at once.
        WaitFor(Function() False, 500)
        Assert.IsType(Of frmMain)(shownForm)
        Assert.True(isMainForm)
    End Sub

End Class
