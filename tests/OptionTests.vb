''' <summary>
''' Tests the options dialog opened from frmMain's Tools menu. OK saves the client path, the
''' supported version and the auto-exit choices, and auto-run writes a value under the current
''' user's Run key; a new dialog reads all of these back. The admin password changes only when the
''' old one is right and the new one is typed twice the same. Auto-detect finds the stub client in
''' the install folder it records. ShowOption keeps a reference to the dialog so its result can be
''' read after it closes.
''' </summary>
Public Class OptionTests

    Const RunKey = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"

    ' Opens the dialog from frmMain's Tools menu and runs the action once it shows; the action must close it.
    Private Shared Function ShowOption(action As Action(Of frmOption)) As DialogResult
        Dim dialog As frmOption = Nothing
        WhenShown(Of frmOption)(Sub(f)
                                    dialog = f
                                    action(f)
                                End Sub)
        Using main As New frmMain
            main.mnuOption.PerformClick()
        End Using
        ' dialog is Nothing here if the options dialog never appeared.
        Return dialog.DialogResult
    End Function

    <Fact>
    Sub OKSavesTheOptionsAndTheDialogLoadsThemAgain()
        NewProfile()
        Dim promptEnabled As Boolean = True
        Dim result = ShowOption(Sub(f)
                                    ' Read before chkAutoExit is ticked, because the prompt box is
                                    ' disabled while auto-exit is off.
                                    promptEnabled = f.chkAutoExitPrompt.Enabled
                                    f.tbPath.Text = "C:\QQ\QQ.exe"
                                    f.cbSupports.SelectedIndex = 2
                                    f.chkAutoExit.Checked = True
                                    f.chkAutoExitPrompt.Checked = False
                                    f.chkAutoRun.Checked = True
                                    f.btnOK.PerformClick()
                                End Sub)
        Assert.Equal(DialogResult.OK, result)
        Assert.False(promptEnabled)
        Dim saved = Profile.Load(Profile.FileName)
        Assert.Equal(New Object() {"C:\QQ\QQ.exe", 2, True, False}, New Object() {saved.ClientPath, saved.ClientIndex, saved.AutoExit, saved.AutoExitPrompt})
        ' Auto-run stores the executable path under the value name QQ登录器.
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.GetValue(RunKey, "QQ登录器", Nothing))

        ' Cleared so that the values the second dialog shows cannot come from the object changed
        ' above.
        Profile.ActualSettings = Nothing
        Dim loaded As Object() = Nothing
        ShowOption(Sub(f)
                       loaded = {f.tbPath.Text, f.cbSupports.SelectedIndex, f.chkAutoExit.Checked, f.chkAutoExitPrompt.Enabled, f.chkAutoExitPrompt.Checked, f.chkAutoRun.Checked}
                       f.chkAutoRun.Checked = False
                       f.btnOK.PerformClick()
                   End Sub)
        Assert.Equal(New Object() {"C:\QQ\QQ.exe", 2, True, True, False, True}, loaded)
        ' Unticking auto-run removes the Run value.
        Assert.Null(Microsoft.Win32.Registry.GetValue(RunKey, "QQ登录器", Nothing))
    End Sub

    ' Passwords are plain text here; "" is no admin password. A refused change shows an error (answered here) and keeps the dialog open.
    <Theory>
    <InlineData("abc", "abc", "xyz", "xyz", "xyz", False)>
    <InlineData("", "", "xyz", "xyz", "xyz", False)>
    <InlineData("abc", "", "", "", "abc", False)>
    <InlineData("abc", "abd", "xyz", "xyz", "abc", True)>
    <InlineData("abc", "abc", "xyz", "xyZ", "abc", True)>
    Sub TheAdminPasswordChangesOnlyWithTheRightOldOneAndTheNewOneTwice(initial As String, old As String, [new] As String, again As String, expected As String, refused As Boolean)
        ' The rows, in order: the right old password with a matching new one changes it. With no
        ' admin password an empty old one counts as right. All three boxes empty keeps the
        ' password. A wrong old password is refused, and new passwords that differ only in case
        ' are refused.
        NewProfile()
        ' An empty password maps to empty, not to the hash of empty, matching how "no admin
        ' password" is stored.
        Dim hash = Function(p As String) If(p = "", "", PasswordTextBox.GetHash(p))
        Profile.ActualSettings.AdminPassword = hash(initial)
        Dim errorShown, stayedOpen As Boolean
        ShowOption(Sub(f)
                       f.tbOldPassword.Text = old
                       f.tbNewPassword.Text = [new]
                       f.tbNewPasswordAgain.Text = again
                       If refused Then WhenShown(Of frmMessage)(Sub(m)
                                                                    errorShown = True
                                                                    m.btnButton1.PerformClick()
                                                                End Sub)
                       f.btnOK.PerformClick()
                       ' DialogResult stays None when OK is refused and the dialog stays up.
                       stayedOpen = f.DialogResult = DialogResult.None
                       If stayedOpen Then f.btnCancel.PerformClick()
                   End Sub)
        Assert.Equal({refused, refused}, {errorShown, stayedOpen})
        Assert.Equal(hash(expected), Profile.ActualSettings.AdminPassword)
        ' A refused change writes no profile file; an accepted one writes it.
        Assert.Equal(Not refused, File.Exists(Profile.FileName))
        If Not refused Then Assert.Equal(hash(expected), Profile.Load(Profile.FileName).AdminPassword)
    End Sub

    <Fact>
    Sub AutoDetectFindsTheClientWhereItRecordsItselfAndSelectsItsVersion()
        NewProfile()
        Dim client = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../stubs/bin/QQ.exe"))
        ' Run under mono with no arguments, the stub records its own folder in the registry, which
        ' is where auto-detect looks.
        Process.Start("mono", """" & client & """").WaitForExit()
        Dim found As String = Nothing, supported As Object = Nothing
        ShowOption(Sub(f)
                       f.btnAutoDetect.PerformClick()
                       found = f.tbPath.Text
                       supported = f.cbSupports.SelectedItem
                       f.btnOK.PerformClick()
                   End Sub)
        Assert.Equal(client, Path.GetFullPath(found))
        Assert.Equal("QQ2010", supported)
        ' QQ2010 is item 1 in the version list, and that index is what gets saved.
        Assert.Equal(1, Profile.Load(Profile.FileName).ClientIndex)
    End Sub

End Class
