Option Explicit On
Option Strict On

Partial Friend Class frmAdmin
    '上一个 Form
    Private prevForm As Form

    '关闭窗体
    Private Sub frmAdmin_FormClosing(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not marked OK, including Cancel, Esc and the title-bar close button, ends the
        ' whole program. The OK branch needs prevForm to be set before closing.
        ' Application.Exit closes this form again: nothing more to do then.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Return
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            '关闭程序所有窗体
            frmMain.CloseForms()

            '关闭程序
            Application.Exit()
        Else
            '显示前一个 Form
            prevForm.Show()
        End If
    End Sub

    '窗体初始化
    Private Sub frmAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '设置窗体位置
        Me.SetFormPosition()
    End Sub

    '窗体初始化完成
    Private Sub frmAdmin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '没有设置管理员密码
        If Me.SettingInterface.AdminPasswordIsEmpty Then
            '获取前一个 Form
            Me.prevForm = ClassAllForms.GetForm(frmMain)

            '关闭自己
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' DialogResult is set to OK first, so FormClosing shows the previous form instead of
            ' exiting the program.
            Me.Close()
        Else
            '设置输入密码样式
            Me.tbPassword.InputType = PasswordTextBox.InputTypes.Hash
        End If
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '密码不为空
        If Me.tbPassword.Password.Length > 0 Then
            '密码正确
            If Me.SettingInterface.AdminPasswordIsCorrect(Me.tbPassword.Password) Then
                '获取前一个 Form
                Me.prevForm = ClassAllForms.GetForm(frmMain)

                '设置登录成功
                Me.DialogResult = Windows.Forms.DialogResult.OK

                '关闭自己
                Me.Close()
            Else
                ' The form stays open so the password can be entered again. An empty password is
                ' ignored entirely.
                MessageBox.Show(Me, "密码错误，请重新输入")

                '清空内容
                Me.tbPassword.Text = Nothing
            End If
        End If
    End Sub

    '载入的配置
    Private ReadOnly Property SettingInterface As Profile
        Get
            Return Profile.ActualSettings
        End Get
    End Property

    '设置窗体位置：屏幕中央
    Private Sub SetFormPosition()
        Me.CenterToScreen()
    End Sub
End Class
