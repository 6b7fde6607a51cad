''' <summary>
''' Edits one QQAccount: on Shown it takes the owner form, fills the status list from QQOnlineStatus
''' and either creates a new account (Add) or copies the existing account's fields into the
''' controls. The OK button writes the controls back into Account, and changes the password only if
''' tbPassword was edited, as tracked by SavedPasswordBuffer. Focus handlers find each field's label
''' by name (tb/cb prefix replaced by "lab"). Closing reactivates the owner captured on Shown.
''' </summary>
Friend Class frmEdit
    Private prevForm As Form
    ''' <summary>为 True 时 tbPassword 中是所编辑帐户已保存的密码，而不是新输入的密码。</summary>
    Private SavedPasswordBuffer As Boolean

    ''' <summary>添加新帐户，或编辑 Account。</summary>
    Friend Property EditMode As EditAccountMode
    ''' <summary>所编辑的帐户；添加时在窗体显示后创建。</summary>
    Friend Property Account As QQAccount

    Private Sub frmEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '把焦点还给打开本窗体的窗体
        If Me.prevForm IsNot Nothing Then Me.prevForm.Activate()
    End Sub
    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .tbNickName.BackColor = .BackColor
            .tbAccount.BackColor = .BackColor
            .tbPassword.BackColor = .BackColor
            .tbRemark.BackColor = .BackColor
            .cbStatus.BackColor = .BackColor
            .cbStatus.Cursor = Cursors.Hand
        End With
    End Sub
    Private Sub frmEdit_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.prevForm = Me.Owner
        Me.cbStatus.DataSource = [Enum].GetValues(GetType(QQOnlineStatus))
        If Me.EditMode = EditAccountMode.Add Then
            Me.Text = "添加帐号"
            Me.Account = New QQAccount
        Else
            Me.Text = "编辑帐号"
            Me.tbAccount.Text = Me.Account.Number
            ' Setting Text raises TextChanged, which clears SavedPasswordBuffer, so the flag must
            ' be set to True after this line.
            Me.tbPassword.Text = Me.Account.Password
            Me.tbNickName.Text = Me.Account.NickName
            Me.tbRemark.Text = Me.Account.Remark
            Me.SavedPasswordBuffer = True
        End If
        ' In Add mode this selects the default Status of the new QQAccount.
        Me.cbStatus.SelectedItem = Me.Account.Status
    End Sub
    Private Sub tbPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPassword.TextChanged
        '输入了新密码
        SavedPasswordBuffer = False
    End Sub
    '帐户字段所在的文本框或组合框；其它控件引发 InvalidCastException
    Private Function CTypeText(ByVal c As Control) As Control
        If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox Then Return c
        Throw New InvalidCastException(c.Name)
    End Function
    '与字段配对的标签：tbNickName 与 labNickName，cbStatus 与 labStatus……
    Private Function ComplementControl(ByVal c As Control) As Control
        ' Drops the two-letter prefix: "cbStatus" gives "labStatus".
        Return Me.Controls("lab" & c.Name.Substring(2))
    End Function
    Private Sub cbStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbStatus.KeyDown
        ' Marking every key as handled stops the combo box from processing keys, so the status is
        ' picked with the mouse (hence the hand cursor).
        e.Handled = True
    End Sub
    Private Sub lnkCancelAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelAll.LinkClicked
        'lnkCancelAll 取消全部，按下将清空所有文本框
        For Each c As Control In Me.Controls
            Try
                ' Non-field controls throw inside CTypeText, and a ComboBox fails the conversion
                ' to TextBox. The empty Catch skips both, so only text boxes are cleared.
                Dim tb As TextBox = CTypeText(c)
                tb.Clear()
            Catch
            End Try
        Next
    End Sub
    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNickName.GotFocus, tbAccount.GotFocus, tbPassword.GotFocus, tbRemark.GotFocus, cbStatus.GotFocus
        Dim focusedCtrl As Control = sender

        For Each c As Control In Me.Controls
            ' Any control whose name contains "tb" or "cb" must be a text or combo box with a
            ' matching label, or this throws.
            If c.Name.Contains("tb") Or c.Name.Contains("cb") Then
                Dim fieldLabel As Control = ComplementControl(CTypeText(c))
                fieldLabel.BackColor = fieldLabel.Parent.BackColor
            End If
        Next

        ComplementControl(focusedCtrl).Parent = focusedCtrl.Parent
        ComplementControl(focusedCtrl).Visible = False
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With Me.Account
            .Number = Me.tbAccount.Text
            '没有输入新密码时保留原来的密码
            If Not SavedPasswordBuffer Then .Password = Me.tbPassword.Password
            .NickName = Me.tbNickName.Text
            .Status = CType(Me.cbStatus.SelectedItem, QQOnlineStatus)
            .Remark = Me.tbRemark.Text
        End With
        ' After saving, the next edit to tbPassword counts as a new password.
        SavedPasswordBuffer = False
    End Sub


End Class
