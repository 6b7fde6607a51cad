''' <summary>
''' Tests the account edit dialog opened from frmMain's menu, toolbar button and context menu.
''' Adding an account saves the hash of the typed password to the profile and adds a list row with
''' the nickname first and the number second. Editing keeps the stored hash unless a new password is
''' typed, and Cancel on either dialog changes nothing. Each test sets the dialog's action before
''' the click that opens it.
''' </summary>
Public Class EditTests

    <Fact>
    Sub AddsAnAccountThroughTheEditDialog()
        Dim main = OpenMain()
        ' The handler types the values and clicks OK, so by the time the menu click returns the
        ' profile on disk already holds the new account.
        WhenShown(Of frmEdit)(Sub(f)
                                  f.tbAccount.Text = "10001"
                                  f.tbPassword.Text = "secret"
                                  f.tbNickName.Text = "Ann"
                                  f.cbStatus.SelectedItem = QQOnlineStatus.Busy
                                  f.tbRemark.Text = "r"
                                  f.btnOK.PerformClick()
                              End Sub)
        main.mnuAddAccount.PerformClick()
        Dim saved = Profile.Load(Profile.FileName).Accounts.Single()
        ' The profile stores the hash of "secret", never the typed text.
        Assert.Equal({"10001", PasswordTextBox.GetHash("secret"), "Ann", "r"}, {saved.Number, saved.Password, saved.NickName, saved.Remark})
        Assert.Equal(QQOnlineStatus.Busy, saved.Status)
        Assert.Equal({"Ann", "10001"}, {main.lvAccounts.Items(0).Text, main.lvAccounts.Items(0).SubItems(1).Text})
        main.Close()
    End Sub

    <Fact>
    Sub EditKeepsThePasswordUnlessANewOneIsTyped()
        Dim main = OpenMain("1")
        ' The row's Tag is the same QQAccount the dialog edits, so account shows the edit once OK
        ' is clicked.
        Dim account = DirectCast(main.lvAccounts.Items(0).Tag, QQAccount)
        Dim oldHash = account.Password
        SelectRows(main, 0)
        WhenShown(Of frmEdit)(Sub(f)
                                  Assert.Equal({"1", "N1"}, {f.tbAccount.Text, f.tbNickName.Text})
                                  f.tbNickName.Text = "Bob"
                                  f.btnOK.PerformClick()
                              End Sub)
        main.mnuEditAccount.PerformClick()
        ' An empty password box leaves the old hash in place.
        Assert.Equal(oldHash, account.Password)
        Assert.Equal("Bob", main.lvAccounts.Items(0).Text)
        Assert.Equal("Bob", Profile.Load(Profile.FileName).Accounts(0).NickName)

        WhenShown(Of frmEdit)(Sub(f)
                                  f.tbPassword.Text = "new"
                                  f.btnOK.PerformClick()
                              End Sub)
        ' The same row is still selected, and this time the toolbar button opens the dialog;
        ' typing a password replaces the hash.
        main.btnEditAccount.PerformClick()
        Assert.Equal(PasswordTextBox.GetHash("new"), account.Password)
        main.Close()
    End Sub

    <Fact>
    Sub CancelChangesNothing()
        Dim main = OpenMain("1")
        SelectRows(main, 0)
        WhenShown(Of frmEdit)(Sub(f)
                                  f.tbNickName.Text = "Changed"
                                  f.btnCancel.PerformClick()
                              End Sub)
        ' The edit dialog and then the add dialog are both cancelled, each opened from the context
        ' menu.
        main.cmEditAccount.PerformClick()
        WhenShown(Of frmEdit)(Sub(f) f.btnCancel.PerformClick())
        main.cmAddAccount.PerformClick()
        Assert.Equal("N1", DirectCast(main.lvAccounts.Items(0).Tag, QQAccount).NickName)
        ' The cancelled add dialog left no new row.
        Assert.Equal(1, main.lvAccounts.Items.Count)
        main.Close()
    End Sub

End Class
