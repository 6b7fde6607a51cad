Partial Class frmOption

    ''' <summary>
    ''' Mirrors cbSupports.SelectedIndex through cbSupports_SelectedIndexChanged, and btnOK_Click
    ''' saves this value rather than reading the combo box directly.
    ''' </summary>
    Private ClientIndex As Integer
    ''' <summary>
    ''' Captured from Owner in Load so FormClosing can hand focus back; it stays Nothing when the
    ''' form is shown without an owner.
    ''' </summary>
    Private prevForm As Form

    '支持的 QQ 客户端版本范围，顺序与 cbSupports 中的名称相同
    Private Shared ReadOnly SupportedVersions As QQVersionRange() = {
        New QQVersionRange(New Version(1, 40, 0, 0), New Version(1, 49, 65535, 65535)),
        New QQVersionRange(New Version(1, 50, 0, 0), New Version(1, 59, 65535, 65535)),
        New QQVersionRange(New Version(1, 60, 0, 0), New Version(1, 99, 65535, 65535))}

    '开机自动运行：系统在此读取要运行的程序
    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' Load reads and btnOK_Click writes or deletes this value name under the Run key, so both
    ''' places must use the same name.
    ''' </summary>
    Private Const RunName As String = "QQ登录器"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmOption_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        '把焦点还给打开本窗体的窗体
        If Me.prevForm IsNot Nothing Then Me.prevForm.Activate()
    End Sub

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.prevForm = Me.Owner
        '从配置载入选项；先填路径，再选保存的客户端版本
        With Profile.ActualSettings
            Me.tbPath.Text = .ClientPath
            ' Setting the path has already fired tbPath_TextChanged, which may pick a version from
            ' the file; this line then overrides that guess with the saved choice.
            Me.cbSupports.SelectedIndex = .ClientIndex
            Me.chkAutoExit.Checked = .AutoExit
            Me.chkAutoExitPrompt.Checked = .AutoExitPrompt
        End With
        ' Registry.GetValue returns the Nothing default when the value is absent, so the box is
        ' ticked only while a Run entry exists.
        Me.chkAutoRun.Checked = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\" & RunKey, RunName, Nothing) IsNot Nothing
    End Sub

    Private Sub frmOption_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Always opens on the general tab, whatever tab was last selected.
        Me.tabPages.SelectedTab = Me.tpGeneric
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim settings = Profile.ActualSettings
        '修改管理员密码：三项都为空时不修改；出错时不保存，窗体保持打开
        If Me.tbOldPassword.TextLength + Me.tbNewPassword.TextLength + Me.tbNewPasswordAgain.TextLength > 0 Then
            ' When no admin password exists yet, the old-password field is not checked.
            If Not settings.AdminPasswordIsEmpty AndAlso Not settings.AdminPasswordIsCorrect(Me.tbOldPassword.Password) Then
                MessageEx.ShowErrorMessage("原密码错误，请重新输入")
                Return
            End If
            If Me.tbNewPassword.Password <> Me.tbNewPasswordAgain.Password Then
                MessageEx.ShowErrorMessage("两次输入的新密码不一致，请重新输入")
                Return
            End If
            ' If only the old field is filled, both new fields are empty and equal, so the
            ' password becomes an empty string.
            settings.AdminPassword = Me.tbNewPassword.Password
        End If

        settings.ClientPath = Me.tbPath.Text
        settings.ClientIndex = Me.ClientIndex
        settings.AutoExit = Me.chkAutoExit.Checked
        settings.AutoExitPrompt = Me.chkAutoExitPrompt.Checked
        ' Settings are saved before the registry is touched, so a registry failure leaves them
        ' saved but the dialog still open.
        settings.Save()

        '开机自动运行
        Using run = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RunKey)
            If Me.chkAutoRun.Checked Then
                run.SetValue(RunName, Application.ExecutablePath)
            Else
                ' Passing False means no exception is thrown when the entry was never created.
                run.DeleteValue(RunName, False)
            End If
        End Using

        ' For a form shown with ShowDialog, this closes it and raises FormClosing.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cbSupports_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbSupports.SelectedIndexChanged
        Me.ClientIndex = Me.cbSupports.SelectedIndex
    End Sub

    Private Sub chkAutoExit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAutoExit.CheckedChanged
        Me.chkAutoExitPrompt.Enabled = Me.chkAutoExit.Checked
    End Sub

    Private Sub btnAutoDetect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoDetect.Click
        'QQ 在注册表中记录它的安装目录
        Dim folder = TryCast(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Tencent\QQ", "Install", Nothing), String)
        ' An empty string makes File.Exists return False, so a missing Install value ends in the
        ' error message.
        Dim file = If(folder Is Nothing, "", IO.Path.Combine(folder, "QQ.exe"))
        If IO.File.Exists(file) Then
            Me.tbPath.Text = file
        Else
            MessageEx.ShowErrorMessage("没有找到 QQ，请点击浏览选择 QQ.exe")
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Using dialog As New OpenFileDialog
            dialog.Title = "选择 QQ 程序"
            dialog.Filter = "QQ 程序 (QQ.exe)|QQ.exe"
            ' Assigning the path raises tbPath_TextChanged, which auto-selects the client version.
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Me.tbPath.Text = dialog.FileName
        End Using
    End Sub

    Private Sub tbPath_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbPath.TextChanged
        '按所选文件的版本选择支持的客户端
        If Not IO.File.Exists(Me.tbPath.Text) Then Return
        Dim info = FileVersionInfo.GetVersionInfo(Me.tbPath.Text)
        ' Built from the numeric parts, so 1.52.1234.0 falls in the second range and selects index
        ' 1.
        Dim version As New Version(info.FileMajorPart, info.FileMinorPart, info.FileBuildPart, info.FilePrivatePart)
        Dim index = Array.FindIndex(SupportedVersions, Function(range) range.IsMatch(version))
        If index >= 0 Then Me.cbSupports.SelectedIndex = index
    End Sub
End Class
