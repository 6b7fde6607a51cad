Public Class LoginTests

    ''' <summary>
    ''' Resolved two folders up from the test binaries, to stubs/bin/QQ.exe.
    ''' </summary>
    Shared ReadOnly Client As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "bin", "QQ.exe"))

    Private Shared Function OpenWithClient(ParamArray numbers As String()) As frmMain
        Dim main = OpenMain(numbers)
        Profile.ActualSettings.ClientPath = Client
        main.LoginManager.LoginWait = 2000
        Return main
    End Function

    Private Shared Function State(main As frmMain, row As Integer) As QQAccountState
        ' The row's ImageIndex doubles as its QQAccountState, so the icon is the state.
        Return CType(main.lvAccounts.Items(row).ImageIndex, QQAccountState)
    End Function

    Private Shared Function Account(main As frmMain, row As Integer) As QQAccount
        Return DirectCast(main.lvAccounts.Items(row).Tag, QQAccount)
    End Function

    Private Shared Sub Finish(main As frmMain)
        For Each item As ListViewItem In main.lvAccounts.Items
            Dim p = DirectCast(item.Tag, QQAccount).Process
            ' Only clients that are still running are killed; a refused client has already exited.
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
        Next
        main.Close()
    End Sub

    <Fact>
    Sub LogsInThroughTheClientAndARefusedLoginGoesToTheErrorList()
        ' The stub refuses "12x" because it is not all digits, and exits with code 1.
        Dim main = OpenWithClient("1001", "12x")
        SelectRows(main, 0, 1)
        main.mnuLoginAccount.PerformClick()
        ' Checked right after the click: the second selected account waits its turn while the
        ' first one logs in.
        Assert.Equal(QQAccountState.Queuing, State(main, 1))
        Assert.True(WaitFor(Function() main.labInformation.Text = "登录完成", 20000))
        Assert.Equal(QQAccountState.Online, State(main, 0))
        Assert.False(Account(main, 0).Process.HasExited)
        ' Column 2 of the row is filled in once the login succeeds.
        Assert.NotEmpty(main.lvAccounts.Items(0).SubItems(2).Text)
        Assert.Equal(QQAccountState.Offline, State(main, 1))
        Dim errors = Global.QQ登录器.My.MyProject.Forms.frmError.lvError.Items.Cast(Of ListViewItem)()
        Assert.Contains(errors, Function(i) i.SubItems(1).Text = "12x" AndAlso i.SubItems(2).Text = "客户端拒绝登录并退出")
        Assert.DoesNotContain(errors, Function(i) i.SubItems(1).Text = "1001")
        Finish(main)
    End Sub

    <Fact>
    Sub LogsInAsAStatusAndCloseEndsTheClient()
        Dim main = OpenWithClient("2002")
        SelectRows(main, 0)
        main.cmBusy.PerformClick()
        Assert.True(WaitFor(Function() State(main, 0) = QQAccountState.Online))
        Dim client = Account(main, 0).Process
        ' The status is passed to the client as /STAT: with the enum's numeric value, after the
        ' number and the hash.
        Assert.EndsWith("QQUIN:2002 PWDHASH:" & PasswordTextBox.GetHash("2002") & " /STAT:" & CInt(QQOnlineStatus.Busy), client.StartInfo.Arguments)
        ' Logging in with a status leaves the account's own Status at None.
        Assert.Equal(QQOnlineStatus.None, Account(main, 0).Status)
        main.mnuCloseAccount.PerformClick()
        Assert.True(WaitFor(Function() State(main, 0) = QQAccountState.Offline))
        Assert.True(client.HasExited)
        Finish(main)
    End Sub

    <Fact>
    Sub AStatusCopyMadeWhileItsAccountClosesClosesItsOwnClient()
        ' The first account is closed before it has a main window. A status copy made from it gets
        ' its own process and window, and closing the copy must end that process within 3 seconds.
        Dim closing As New QQAccount With {.Number = "6006", .Password = PasswordTextBox.GetHash("6006")}
        Dim arguments = LoginManager.GetLoginArguments(closing)
        closing.Process = Process.Start(Client, arguments)
        closing.Close()
        Dim copy = closing.CloneWithStatus(QQOnlineStatus.Busy)
        copy.Process = Process.Start(Client, arguments)
        copy.MainWindow = New QQMainWindow(copy.Process)
        copy.Close()
        Dim closed = copy.Process.WaitForExit(3000)
        ' Both stubs are killed whatever the outcome, so no client outlives the test.
        If Not closed Then copy.Process.Kill()
        closing.Process.Kill()
        Assert.True(closed)
    End Sub

    <Fact>
    Sub RetryFromTheErrorListLogsInAgain()
        Dim main = OpenWithClient("3003")
        ' A path that does not exist makes the client start fail, which puts the account in the
        ' error list.
        Profile.ActualSettings.ClientPath = Client & ".missing"
        SelectRows(main, 0)
        main.btnLoginAccount.PerformClick()
        Dim errorForm = Global.QQ登录器.My.MyProject.Forms.frmError
        Dim failed As Func(Of ListViewItem) = Function() errorForm.lvError.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.SubItems(1).Text = "3003")
        Assert.True(WaitFor(Function() failed() IsNot Nothing))
        Assert.Equal("无法启动客户端", failed().SubItems(2).Text)
        main.btnLoginError.PerformClick()
        Assert.True(errorForm.Visible)
        Profile.ActualSettings.ClientPath = Client
        failed().Selected = True
        errorForm.lvError.ContextMenuStrip.Items("cmRetryLogin").PerformClick()
        ' Retrying removes the row from the error list at once.
        Assert.Null(failed())
        Assert.True(WaitFor(Function() State(main, 0) = QQAccountState.Online))
        errorForm.btnClose.PerformClick()
        Assert.False(errorForm.Visible)
        Finish(main)
    End Sub

    <Fact>
    Sub AHiddenLoginHidesTheClientAndAutoExitAsksFirst()
        Dim main = OpenWithClient("4004")
        ' With AutoExit on, a question is asked once every account is logged in; the handler
        ' answers it with the first button.
        Profile.ActualSettings.AutoExit = True
        Dim question As String = Nothing
        WhenShown(Of frmMessage)(Sub(m)
                                     question = m.labText.Text
                                     m.btnButton1.PerformClick()
                                 End Sub)
        main.LoginManager.Login(Account(main, 0), True)
        ' Answering the question closes the main window.
        Assert.True(WaitFor(Function() main.IsDisposed))
        Assert.Equal("帐号已全部登录，是否退出登录器？", question)
        Dim client = Account(main, 0).Process
        ' The True passed to Login above gives the client a hidden window.
        Assert.Equal(ProcessWindowStyle.Hidden, client.StartInfo.WindowStyle)
        client.Kill()
    End Sub

End Class
