''' <summary>
''' Lists accounts whose login failed and lets the user act on the selected rows: send them back to
''' the owning main window's login queue, remove them, or clear the list. Each row carries its
''' account object in Tag, which the retry path reads. The owner is captured on load, so the form
''' must be shown with an owner before any close, Escape or retry action, since these hide this
''' window and restore and focus that owner. A user close only hides the form, so the list survives
''' between showings.
''' </summary>
Friend Class frmError

    ''' <summary>
    ''' Taken from Owner on load; the retry path casts it to frmMain, so the owner must be that main
    ''' form.
    ''' </summary>
    Private prevForm As Form

    Private Sub frmError_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '用户关闭时只隐藏，保留列表
        If e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling keeps the form and its items alive; other close reasons, such as
            ' application shutdown, still close it.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.prevForm = Me.Owner
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
        Me.prevForm.WindowState = FormWindowState.Normal
        Me.prevForm.Focus()
    End Sub

    Private Sub cmError_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmError.Opening
        ' The menu opens only when at least one row is selected, so its actions are never offered
        ' for an empty selection.
        If Me.lvError.SelectedItems.Count > 0 Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub cmRetryLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRetryLogin.Click
        RetryLoginSelectedAccount()
    End Sub

    Private Sub RetryLoginSelectedAccount()
        '重新加入主窗体的登录队列
        Dim main As frmMain = DirectCast(Me.prevForm, frmMain)
        ' The selection is copied to an array first, because removing items while walking
        ' SelectedItems would change that collection mid-loop.
        For Each item As ListViewItem In Me.lvError.SelectedItems.Cast(Of ListViewItem)().ToArray()
            main.LoginManager.Login(DirectCast(item.Tag, QQAccount), False)
            item.Remove()
        Next
    End Sub

    Private Sub cmRemoveAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRemoveAccount.Click
        RemoveSelectedAccount()
    End Sub

    Private Sub RemoveSelectedAccount()
        For Each item As ListViewItem In Me.lvError.SelectedItems.Cast(Of ListViewItem)().ToArray()
            item.Remove()
        Next
    End Sub

    Private Sub cmGotoAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmGotoAccount.Click
        Me.Hide()
        Me.prevForm.WindowState = FormWindowState.Normal
        Me.prevForm.Focus()
    End Sub

    Private Sub cmListClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmListClear.Click
        Me.lvError.Items.Clear()
        Me.Hide()
        Me.prevForm.WindowState = FormWindowState.Normal
        Me.prevForm.Focus()
    End Sub

    Private Sub lvError_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvError.KeyDown
        Select Case e.KeyData
            Case Keys.Delete
                ' The click handlers ignore their arguments, so passing Nothing is enough to reuse
                ' them from the keyboard.
                cmRemoveAccount_Click(Nothing, Nothing)
            Case Keys.Enter
                cmRetryLogin_Click(Nothing, Nothing)
            Case Keys.Escape
                Me.Hide()
                Me.prevForm.WindowState = FormWindowState.Normal
                Me.prevForm.Focus()
        End Select
    End Sub

    Private Sub lvError_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvError.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            cmRetryLogin_Click(Nothing, Nothing)
        End If
    End Sub

End Class
