Friend Class frmImport

    ''' <summary>打开窗体的表单对象</summary>
    Private prevForm As Form

    Private Sub frmImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '把返回值传会跳转过来的窗体
        If Me.prevForm Is Nothing Then Return
        ' Copies OK or Cancel to the calling form. This is skipped when neither lookup in Load
        ' found a caller.
        Me.prevForm.DialogResult = Me.DialogResult
    End Sub

    Private Sub frmImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'load事件的时候，并不会获取prevForm对象
        '若prevForm对象为空，则从 ApplicationEx 中获取
        '若是 ApplicationEx 的返回值仍为空，则直接获取当前form的拥有者
        If Me.prevForm Is Nothing Then Me.prevForm = ApplicationEx.ActiveForm
        ' Owner is only a fallback, used when ApplicationEx gives nothing.
        If Me.prevForm Is Nothing Then Me.prevForm = Me.Owner
    End Sub

    Private Sub frmImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '默认将插入框中的内容和右键菜单关联
        Me.btnInsert.ContextMenuStrip = Me.cmInsert
        '设置分隔符的下拉菜单默认值（选择 comma ）
        Me.cbSeparator.SelectedIndex = 3
        '设置文本框只读
        Me.tbFile.ReadOnly = True

    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        '判断选择的“分隔符号”参数，
        '若是只读的，提示错误并抛出……
        '若不为此值，则往列表文本框插入相应的字符串
        Select Case Me.cbSeparator.SelectedIndex
            ' Indexes 2 to 9 are semicolon through underscore in the designer list. Tab (0), space
            ' (1) and -1 (nothing picked, or typed text) go to Else.
            Case 2 To 9
                '可见字符 / 非只读
                Me.cbSeparator.ForeColor = Color.Black
            Case Else
                '灰色只读
                Me.cbSeparator.ForeColor = System.Drawing.SystemColors.GrayText
                '提示消息并结束本函数
                MessageEx.ShowErrorMessage("未选择【分隔符号】或者当前选择项为不可见字符。", "错误提示", frmMessage.MessageButtons.OK)
        End Select

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

    End Sub

    Private Sub tbFile_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFile.GotFocus
        ' Late-bound call, so sender must expose select(start, length).
        sender.select(0, 0)
    End Sub

    Private Sub lbFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbFormat.SelectedIndexChanged
        Dim state As Boolean = Me.lbFormat.SelectedIndex > -1
        ' Up is enabled only with at least two items and a selected row that is not the first.
        ' With no selection, -1 is not 0, so the Xor gives False. Example: with 3 items and row 2
        ' selected, Up is on and Down is off.
        Me.btnMoveUp.Enabled = (Me.lbFormat.Items.Count >= 2) AndAlso (state Xor (Me.lbFormat.SelectedIndex = 0))
        ' Down works the same way, but the row must not be the last one.
        Me.btnMoveDown.Enabled = (Me.lbFormat.Items.Count >= 2) AndAlso (state Xor (Me.lbFormat.SelectedIndex = Me.lbFormat.Items.Count - 1))
        Me.btnRemove.Enabled = state
    End Sub

    Private Sub cmInsert_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmInsert.Opening
        If Me.lbFormat.SelectedIndex = -1 Then
            '没有选择，拒绝显示“插入位置”
            Me.cmInsert.Items(Me.cmInsertSeparator1.GetCurrentParent.Items.IndexOf(Me.cmInsertSeparator1)).Enabled = False
        Else
            Me.cmInsert.Items(Me.cmInsertSeparator1.GetCurrentParent.Items.IndexOf(Me.cmInsertSeparator1)).Enabled = True
        End If
    End Sub

    Private Sub cmNickName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNickName.Click

    End Sub

    Private Sub cmStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmStatus.Click

    End Sub

    Private Sub cmRemark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRemark.Click

    End Sub
    Private Sub cmPlaceholder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPlaceholder.Click

    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click

    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click

    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        MessageEx.ShowErrorMessage("浏览操作失败。未知错误。")

    End Sub
End Class
