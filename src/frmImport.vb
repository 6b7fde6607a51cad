''' <summary>
''' Imports accounts from a text file or exports them to one, following a line format that the user
''' builds in lbFormat as an ordered list of field names and separator items. Shown seeds the
''' format; the insert, move and remove controls edit it. When the dialog closes with OK,
''' FormClosing runs TransformAccounts, which reads or writes one line per account through
''' ReadAccount or WriteAccount. A failure cancels the close so the path or format can be corrected.
''' The final DialogResult is copied to the calling form found in Load.
''' </summary>
Friend Class frmImport

    ''' <summary>打开窗体的表单对象</summary>
    Private prevForm As Form

    ''' <summary>导入或导出</summary>
    Friend Property TransformMode As TransformMode

    ''' <summary>导入时由“确定”填入读到的帐号；导出时由调用者给出要写出的帐号</summary>
    Friend Property Accounts As List(Of QQAccount)

    ''' <summary>分隔符号下拉框各项（按索引）对应的字符</summary>
    Private Const Separators As String = vbTab & " ;,/\|:-_"

    ''' <summary>
    ''' Format items are matched against these texts, and against the menu item texts for the other
    ''' fields, in both ReadAccount and WriteAccount; changing one text changes which list entries
    ''' count as that field.
    ''' </summary>
    Private Const FieldNumber As String = "帐号"
    Private Const FieldPassword As String = "密码"

    Private Sub frmImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '确定时读写文件，出错则保持窗体打开（Mono 在 btnOK 的 Click 之前就关闭窗体）
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK AndAlso Not Me.TransformAccounts() Then
            e.Cancel = True
            ' Returning here keeps prevForm from receiving OK while this dialog stays open after a
            ' failed read or write.
            Return
        End If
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

    ''' <summary>
    ''' The default format adds the combo's own item object at index 3 rather than a literal
    ''' character, so SeparatorOf finds it by IndexOf and maps it to the comma in Separators.
    ''' </summary>
    Private Sub frmImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '默认将插入框中的内容和右键菜单关联
        Me.btnInsert.ContextMenuStrip = Me.cmInsert
        '设置分隔符的下拉菜单默认值（选择 comma ）
        Me.cbSeparator.SelectedIndex = 3
        '设置文本框只读
        Me.tbFile.ReadOnly = True
        '默认格式：帐号,密码
        Me.lbFormat.Items.AddRange(New Object() {FieldNumber, Me.cbSeparator.SelectedItem, FieldPassword})
        '导出时改用导出的标题
        If Me.TransformMode = TransformMode.Export Then
            Me.labFile.Text = "导出文件名:"
            Me.Text = Me.Text.Replace("导入", "导出")
        End If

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
                ' The combo's item object itself is inserted, which is how SeparatorOf later tells
                ' separators from fields.
                Me.InsertItem(Me.cbSeparator.SelectedItem)
            Case Else
                '灰色只读
                Me.cbSeparator.ForeColor = System.Drawing.SystemColors.GrayText
                '提示消息并结束本函数
                MessageEx.ShowErrorMessage("未选择【分隔符号】或者当前选择项为不可见字符。", "错误提示", frmMessage.MessageButtons.OK)
        End Select

    End Sub

    ''' <summary>
    ''' 按格式导入或导出帐号；出错时提示并返回 False
    ''' </summary>
    Private Function TransformAccounts() As Boolean
        ' Any exception, such as from file access or from Enum.Parse on a bad status, is shown
        ' here and turned into False, which FormClosing turns into a cancelled close.
        Try
            If Me.TransformMode = TransformMode.Import Then
                '按格式读取每一个非空行
                Dim result As New List(Of QQAccount)
                ' Lines that are empty or only whitespace are skipped. Accounts is replaced only
                ' after every line has parsed, so a failure partway leaves it as it was.
                For Each line In System.IO.File.ReadAllLines(Me.tbFile.Text)
                    If line.Trim.Length > 0 Then result.Add(Me.ReadAccount(line))
                Next
                Me.Accounts = result
            Else
                '每个帐号按格式写一行
                System.IO.File.WriteAllLines(Me.tbFile.Text, Me.Accounts.Select(AddressOf Me.WriteAccount))
            End If
            Return True
        Catch ex As Exception
            MessageEx.ShowErrorMessage(ex.Message, "错误提示")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 按格式从一行读出帐号：字段取到下一个分隔符为止（没有则到行尾）
    ''' </summary>
    Private Function ReadAccount(ByVal line As String) As QQAccount
        Dim account As New QQAccount
        ' position walks the line left to right. Example: format [帐号, ",", 密码] and line "123,abc":
        ' the number runs up to the comma at 3, the separator step moves to 4, and the password
        ' takes "abc" to the end of the line.
        Dim position = 0
        For i = 0 To Me.lbFormat.Items.Count - 1
            If Me.SeparatorOf(Me.lbFormat.Items(i)) IsNot Nothing Then
                '跳过分隔符
                position = Math.Min(position + 1, line.Length)
                Continue For
            End If
            Dim [end] = line.Length
            If i + 1 < Me.lbFormat.Items.Count AndAlso Me.SeparatorOf(Me.lbFormat.Items(i + 1)) IsNot Nothing Then
                Dim found = line.IndexOf(Me.SeparatorOf(Me.lbFormat.Items(i + 1)), position, StringComparison.Ordinal)
                ' If the next separator is missing, this field takes the rest of the line, and
                ' every later field reads as "". An empty Status then makes Enum.Parse throw.
                If found >= 0 Then [end] = found
            End If
            Dim text = line.Substring(position, [end] - position)
            position = [end]
            Select Case Me.lbFormat.Items(i)
                Case FieldNumber : account.Number = text
                ' Text that already decodes as a 16-byte Base64 value is kept as is, so a file
                ' written by WriteAccount, which writes the stored Password, is read back without
                ' being hashed a second time.
                Case FieldPassword : account.Password = If(IsHash(text), text, PasswordTextBox.GetHash(text))
                Case Me.cmNickName.Text : account.NickName = text
                Case Me.cmStatus.Text : account.Status = [Enum].Parse(GetType(QQOnlineStatus), text, True)
                Case Me.cmRemark.Text : account.Remark = text
            End Select
        Next
        Return account
    End Function

    ''' <summary>
    ''' 按格式把帐号写成一行（密码写保存的散列）
    ''' </summary>
    Private Function WriteAccount(ByVal account As QQAccount) As String
        ' Fields and separators are appended in list order with nothing added between them.
        ' Example: [帐号, ",", 密码] gives "Number,Password".
        Dim line As New System.Text.StringBuilder
        For Each item In Me.lbFormat.Items
            Select Case item
                Case FieldNumber : line.Append(account.Number)
                Case FieldPassword : line.Append(account.Password)
                Case Me.cmNickName.Text : line.Append(account.NickName)
                Case Me.cmStatus.Text : line.Append(account.Status.ToString)
                Case Me.cmRemark.Text : line.Append(account.Remark)
                Case Else : line.Append(Me.SeparatorOf(item))
            End Select
        Next
        Return line.ToString
    End Function

    ''' <summary>格式项是分隔符时返回它的字符，是字段时返回 Nothing</summary>
    Private Function SeparatorOf(ByVal item As Object) As String
        ' The position of an item in cbSeparator.Items is used as an index into Separators, so
        ' both must keep the same order and length. Field names are not combo items, so they give
        ' -1 and Nothing.
        Dim index = Me.cbSeparator.Items.IndexOf(item)
        If index < 0 Then Return Nothing
        Return Separators.Substring(index, 1)
    End Function

    ''' <summary>是否已是密码散列（16 字节的 Base64）</summary>
    Private Shared Function IsHash(ByVal text As String) As Boolean
        Try
            ' Any text that decodes to exactly 16 bytes counts as a hash. Malformed Base64 throws
            ' FormatException and counts as plain text.
            Return Convert.FromBase64String(text).Length = 16
        Catch ex As FormatException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 在选中行之后插入一项（没有选中时加在末尾），并选中新项
    ''' </summary>
    Private Sub InsertItem(ByVal item As Object)
        ' With no selection, SelectedIndex is -1, so index becomes 0 and is replaced by Count,
        ' which appends. Example: with 3 items and row 1 selected, the new item goes to index 2.
        Dim index = Me.lbFormat.SelectedIndex + 1
        If index = 0 Then index = Me.lbFormat.Items.Count
        Me.lbFormat.Items.Insert(index, item)
        Me.lbFormat.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' 把选中行移动 offset 行，并保持选中
    ''' </summary>
    Private Sub MoveSelectedItem(ByVal offset As Integer)
        ' This relies on the move buttons being enabled only when index + offset stays inside the
        ' list.
        Dim index = Me.lbFormat.SelectedIndex
        Dim item = Me.lbFormat.Items(index)
        Me.lbFormat.Items.RemoveAt(index)
        Me.lbFormat.Items.Insert(index + offset, item)
        Me.lbFormat.SelectedIndex = index + offset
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
        ' Remove needs only a selected row.
        Me.btnRemove.Enabled = state
    End Sub

    Private Sub cmInsert_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmInsert.Opening
        ' The separator's index is looked up in its current parent and then applied to cmInsert's
        ' Items, so it assumes that parent is cmInsert.
        If Me.lbFormat.SelectedIndex = -1 Then
            '没有选择，拒绝显示“插入位置”
            Me.cmInsert.Items(Me.cmInsertSeparator1.GetCurrentParent.Items.IndexOf(Me.cmInsertSeparator1)).Enabled = False
        Else
            Me.cmInsert.Items(Me.cmInsertSeparator1.GetCurrentParent.Items.IndexOf(Me.cmInsertSeparator1)).Enabled = True
        End If
    End Sub

    Private Sub cmNickName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNickName.Click
        ' The menu item's text becomes the format entry, and the same text is matched in
        ' ReadAccount and WriteAccount.
        Me.InsertItem(Me.cmNickName.Text)
    End Sub

    Private Sub cmStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmStatus.Click
        Me.InsertItem(Me.cmStatus.Text)
    End Sub

    Private Sub cmRemark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRemark.Click
        Me.InsertItem(Me.cmRemark.Text)
    End Sub
    Private Sub cmPlaceholder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPlaceholder.Click

    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        Me.MoveSelectedItem(-1)
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        Me.MoveSelectedItem(1)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Math.Min with Count - 1 gives -1 when the list becomes empty, which clears the selection
        ' and, through SelectedIndexChanged, disables the edit buttons.
        Dim index = Me.lbFormat.SelectedIndex
        Me.lbFormat.Items.RemoveAt(index)
        '选中原位置的项（删除的是末行时选中新的末行）
        Me.lbFormat.SelectedIndex = Math.Min(index, Me.lbFormat.Items.Count - 1)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Only the chosen path is stored in tbFile. No file is read or written until OK triggers
        ' TransformAccounts.
        Try
            '导入时打开文件，导出时保存文件
            Using dialog As FileDialog = If(Me.TransformMode = TransformMode.Import, New OpenFileDialog, CType(New SaveFileDialog, FileDialog))
                dialog.Filter = "文本文件 (*.txt)|*.txt|所有文件 (*.*)|*.*"
                If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then Me.tbFile.Text = dialog.FileName
            End Using
        Catch ex As Exception
            ' Any failure shows a generic message and leaves tbFile unchanged.
            MessageEx.ShowErrorMessage("浏览操作失败。未知错误。")
        End Try
    End Sub
End Class
