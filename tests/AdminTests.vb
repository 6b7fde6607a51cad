''' <summary>
''' Tests the admin-password gate (frmAdmin) that stands between start-up and the main window. A
''' wrong password clears the box and keeps the gate up, and the right one reveals the main window.
''' Cancel ends the whole program run. Gate looks up the open gate form, so each test can assert
''' that it has gone. A last test checks PasswordTextBox's plain and hash modes.
''' </summary>
Public Class AdminTests

    ''' <summary>
    ''' Returns Nothing when no frmAdmin is open, so Assert.Null(Gate()) means the gate has closed.
    ''' </summary>
    Private Shared Function Gate() As frmAdmin
        Return Application.OpenForms.OfType(Of frmAdmin)().FirstOrDefault()
    End Function

    <Fact>
    Sub NoPasswordLetsTheMainWindowThrough()
        Dim main = OpenMain()
        Assert.Null(Gate())
        main.Hide()
        ' The gate is shown by hand over a hidden main window with the profile OpenMain set up; it
        ' should close itself and reveal main, which WaitFor polls for.
        Call New frmAdmin().Show()
        Assert.True(WaitFor(Function() main.Visible AndAlso Gate() Is Nothing))
        main.Close()
    End Sub

    <Fact>
    Sub AWrongPasswordIsRefusedAndTheRightOneShowsTheMainWindow()
        ' mainShown starts True so that the assertion fails if the gate handler never runs;
        ' afterWrong records the box's text after the wrong try.
        Dim afterWrong As String = Nothing, mainShown As Boolean = True
        NewProfile()
        Profile.ActualSettings.AdminPassword = PasswordTextBox.GetHash("admin")
        Dim main As New frmMain
        ' Registered before main.Show, because showing main is what brings the gate up; mainShown
        ' captures whether main was already visible at that moment.
        WhenShown(Of frmAdmin)(Sub(gate)
                                   mainShown = main.Visible
                                   ' The wrong password brings up a message box, and this closes
                                   ' it so the OK click can return.
                                   WhenShown(Of Form)(Sub(box) box.Close(), Function(box) box.GetType().Name = "MessageBoxForm")
                                   gate.tbPassword.Text = "wrong"
                                   gate.btnOK.PerformClick()
                                   afterWrong = gate.tbPassword.Text
                                   gate.tbPassword.Text = "admin"
                                   gate.btnOK.PerformClick()
                               End Sub)
        main.Show()
        Assert.True(WaitFor(Function() main.Visible AndAlso Gate() Is Nothing))
        Assert.False(mainShown)
        ' The wrong attempt empties the password box.
        Assert.Equal("", afterWrong)
        main.Close()
    End Sub

    <Fact>
    Sub CancelEndsTheProgram()
        NewProfile()
        Profile.ActualSettings.AdminPassword = PasswordTextBox.GetHash("a")
        WhenShown(Of frmAdmin)(Sub(f) f.btnCancel.PerformClick())
        ' The program's own start; a run still going after a few seconds is ended by the guard and the test fails.
        Dim app = Global.QQ登录器.My.MyProject.Application
        Dim hung = False
        ' The 5000 ms guard's Tick runs on app.Run's own message loop, so it can end a run that
        ' never returns.
        Dim guard As New Timer With {.Interval = 5000}
        AddHandler guard.Tick, Sub()
                                   hung = True
                                   app.ApplicationContext.MainForm = Nothing
                                   Application.ExitThread()
                               End Sub
        guard.Start()
        app.Run(New String() {})
        guard.Dispose()
        ' The ended run leaves a quit message that would end the next test's modal loop at once.
        WaitFor(Function() False, 500)
        Assert.False(hung)
        ' A cancelled gate leaves no form open, and the profile file has already been written by
        ' start-up.
        Assert.Equal(0, Application.OpenForms.Count)
        Assert.True(File.Exists(Profile.FileName))
    End Sub

    <Fact>
    Sub PasswordBoxGivesTheHashInHashMode()
        Using box As New PasswordTextBox With {.Text = "abc"}
            Assert.Equal("abc", box.Password)
            ' Switching to Hash mode makes Password return the hash of the same Text instead of
            ' the Text.
            box.InputType = PasswordTextBox.InputTypes.Hash
            Assert.Equal("kAHHuPzBC9QOgt10VAS/im==", box.Password)
            box.Text = ""
            ' Empty text gives an empty Password even in hash mode, not a hash of the empty
            ' string.
            Assert.Equal("", box.Password)
        End Using
    End Sub

End Class
