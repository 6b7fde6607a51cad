Public Class AdminTests

    Private Shared Function OpenWithPassword(password As String) As frmMain
        NewProfile()
        Profile.ActualSettings.AdminPassword = PasswordTextBox.GetHash(password)
        Dim main As New frmMain
        main.Show()
        Return main
    End Function

    Private Shared Function Gate() As frmAdmin
        Return Application.OpenForms.OfType(Of frmAdmin)().FirstOrDefault()
    End Function

    <Fact>
    Sub NoPasswordLetsTheMainWindowThrough()
        Dim main = OpenMain()
        Assert.Null(Gate())
        main.Hide()
        Call New frmAdmin().Show()
        Assert.True(WaitFor(Function() main.Visible AndAlso Gate() Is Nothing))
        main.Close()
    End Sub

    <Fact>
    Sub AWrongPasswordIsRefusedAndTheRightOneShowsTheMainWindow()
        Dim main = OpenWithPassword("admin")
        Assert.True(WaitFor(Function() Gate() IsNot Nothing AndAlso Gate().Visible))
        Assert.False(main.Visible)
        WhenShown(Of Form)(Sub(f) f.Close(), Function(f) f.GetType().Name = "MessageBoxForm")
        Gate().tbPassword.Text = "wrong"
        Gate().btnOK.PerformClick()
        Assert.Equal("", Gate().tbPassword.Text)
        Assert.False(main.Visible)
        Gate().tbPassword.Text = "admin"
        Gate().btnOK.PerformClick()
        Assert.True(WaitFor(Function() main.Visible AndAlso Gate() Is Nothing))
        main.Close()
    End Sub

    <Fact>
    Sub PasswordBoxGivesTheHashInHashMode()
        Using box As New PasswordTextBox With {.Text = "abc"}
            Assert.Equal("abc", box.Password)
            box.InputType = PasswordTextBox.InputTypes.Hash
            Assert.Equal("kAFQmDzST7DWlj99KOF/cg==", box.Password)
            box.Text = ""
            Assert.Equal("", box.Password)
        End Using
    End Sub

End Class
