Public Class StartTests

    <Fact>
    Sub TheProgramsStartShowsTheMainWindow()
        NewProfile()
        Dim shownForm As Form = Nothing
        WhenShown(Of frmMain)(Sub(f)
                                  shownForm = f
                                  f.Close()
                              End Sub)
        Dim app As New Global.QQ登录器.My.MyApplication
        app.Run(New String() {})
        Assert.IsType(Of frmMain)(shownForm)
        Assert.Same(shownForm, Global.QQ登录器.My.MyProject.Forms.frmMain)
    End Sub

End Class
