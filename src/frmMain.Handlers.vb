Option Strict On
Option Explicit On 
Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms.ListView
Imports System.XML
Imports QQ登录器.HotkeyLib
Imports QQ登录器.ConsoleModule
Imports QQ登录器.LanguagePackModule

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码"

#End Region

#Region "条目的背景颜色和状态"
    ''' <summary>
    ''' Repaints every row from its current state, one row at a time through the single-row
    ''' overload.
    ''' </summary>
    Private Sub PaintItemBackgroundColor()
        For index As Integer = 0 To Me.lvAccounts.Items.Count - 1
            PaintItemBackgroundColor(index)
        Next
    End Sub

    ''' <summary>
    ''' Colour follows the state held in ImageIndex: Online is honeydew, Logging light yellow,
    ''' Queuing alice blue; Offline and any other value fall back to the list's own background, so a
    ''' row returns to normal when it goes offline.
    ''' </summary>
    Private Sub PaintItemBackgroundColor(ByVal index As Integer)
        Dim item As ListViewItem = Me.lvAccounts.Items(index)
        Select Case GetState(item)
            Case QQAccountState.Online
                item.BackColor = Color.Honeydew
            Case QQAccountState.Logging
                item.BackColor = Color.LightYellow
            Case QQAccountState.Queuing
                item.BackColor = Color.AliceBlue
            Case Else
                item.BackColor = Me.lvAccounts.BackColor
        End Select
    End Sub

    Private Function AllOnline(ByVal selectedItems As SelectedListViewItemCollection) As Boolean
        ' All returns True for an empty selection, which is why the menu handlers also test
        ' selected.Count > 0 before enabling login.
        Return selectedItems.Cast(Of ListViewItem)().All(Function(item) GetState(item) = QQAccountState.Online)
    End Function

    Private Function HaveOnline(ByVal selectedItems As SelectedListViewItemCollection) As Boolean
        ' Returns False for an empty selection.
        Return selectedItems.Cast(Of ListViewItem)().Any(Function(item) GetState(item) = QQAccountState.Online)
    End Function

    '条目的状态即其图标序号
    Private Shared Function GetState(ByVal item As ListViewItem) As QQAccountState
        ' ImageIndex doubles as the state, so the order of images in the list's image list must
        ' follow the values of QQAccountState.
        Return CType(item.ImageIndex, QQAccountState)
    End Function

    Private Sub SetState(ByVal item As ListViewItem, ByVal state As QQAccountState)
        ' Icon and background are set together here, so changing state only through SetState keeps
        ' the two in step.
        item.ImageIndex = state
        PaintItemBackgroundColor(item.Index)
    End Sub

    '客户端已退出的帐户显示为离线
    Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrStatus.Tick
        ' Each tick, an Online row whose process is missing or has exited gets its Process and
        ' MainWindow cleared and turns Offline, so a client the user closed directly shows as
        ' offline at the next tick.
        For Each item As ListViewItem In Me.lvAccounts.Items
            Dim account As QQAccount = DirectCast(item.Tag, QQAccount)
            If GetState(item) = QQAccountState.Online AndAlso (account.Process Is Nothing OrElse account.Process.HasExited) Then
                account.Process = Nothing
                account.MainWindow = Nothing
                SetState(item, QQAccountState.Offline)
            End If
        Next
    End Sub
#End Region

#Region "登录函数和事件函数"
    Private Sub LoginManager_BeginLogin(ByVal sender As Object, ByVal e As BeginLoginEventArgs) Handles LoginManager.BeginLogin
        ' Nothing when the row was deleted while its account was queued; the status label is still
        ' updated.
        Dim item As ListViewItem = FindListItem(e.Account)
        If item IsNot Nothing Then SetState(item, QQAccountState.Logging)
        Me.labInformation.Text = "正在登录 " & e.Account.Number
    End Sub
    Private Sub LoginManager_EndLogin(ByVal sender As Object, ByVal e As EndLoginEventArgs) Handles LoginManager.EndLogin
        Dim item As ListViewItem = FindListItem(e.Account)
        ' Failed logins are also added to the error window's list, tagged with the event's
        ' account, even when the row no longer exists.
        If e.Result = QQLoginResult.Succeed Then
            Me.labInformation.Text = e.Account.Number & " " & GetResultString(e.Result)
        Else
            Me.labInformation.Text = e.Account.Number & " 登录失败：" & GetResultString(e.Result)
            Dim errorItem As ListViewItem = frmError.lvError.Items.Add(e.Account.NickName)
            errorItem.SubItems.Add(e.Account.Number)
            errorItem.SubItems.Add(GetResultString(e.Result))
            errorItem.Tag = e.Account
        End If
        ' From here on only the row's own account is updated, not e.Account.
        If item Is Nothing Then Return
        Dim account As QQAccount = DirectCast(item.Tag, QQAccount)
        If e.Result = QQLoginResult.Succeed Then
            '以其它状态登录的是帐户的副本
            account.Process = e.Account.Process
            account.MainWindow = e.Account.MainWindow
            ' Stored as text in the current culture's format; the list comparer parses it back
            ' with CDate when sorting by login time.
            account.LastLoginTime = DateTime.Now.ToString()
            item.SubItems(AccountListColumnIndices.LoginTime).Text = account.LastLoginTime
            SetState(item, QQAccountState.Online)
        Else
            ' Every failure returns the row to Offline, so it can be queued again;
            ' LoginSelectedAccounts queues only Offline rows.
            SetState(item, QQAccountState.Offline)
        End If
    End Sub
    ''' <summary>
    ''' Text for the status label and the error list; any value not listed reads as an unknown
    ''' result.
    ''' </summary>
    Private Function GetResultString(ByVal result As QQLoginResult) As String
        Select Case result
            Case QQLoginResult.Succeed
                Return "登录成功"
            Case QQLoginResult.Timeouted
                Return "登录超时"
            Case QQLoginResult.Closed
                Return "客户端拒绝登录并退出"
            Case QQLoginResult.Unexpected
                Return "无法启动客户端"
            Case Else
                Return "未知结果"
        End Select
    End Function
    ''' <summary>
    ''' Runs once the worker finds the queue empty. With AutoExit set, the main form closes, which
    ''' saves the profile in FormClosing; with AutoExitPrompt also set, any answer but OK keeps the
    ''' program open.
    ''' </summary>
    Private Sub LoginManager_QueueEmpty(ByVal sender As Object, ByVal e As EventArgs) Handles LoginManager.QueueEmpty
        Me.labInformation.Text = "登录完成"
        If Not Profile.ActualSettings.AutoExit Then Return
        If Profile.ActualSettings.AutoExitPrompt Then
            Using message As New frmMessage
                If message.ShowMessage(Me, "帐号已全部登录，是否退出登录器？", frmMessage.MessageIcon.Question, frmMessage.MessageButtons.OKCancel) <> frmMessage.MessageResult.OK Then Return
            End Using
        End If
        Me.Close()
    End Sub
#End Region

#Region "FormEvents"

    ''' <summary>
    ''' 关闭程序所有窗体
    ''' </summary>
    Public Shared Sub CloseForms()
        '关闭中的窗体会再次调用本过程
        If closingForms Then Return
        ' The flag is set before the loop so that a form whose closing calls CloseForms again
        ' returns at once instead of recursing; Finally clears it even if a Close throws.
        closingForms = True
        Try
            ' ToArray copies OpenForms first, because closing a form removes it from the
            ' collection being enumerated.
            For Each openForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                openForm.Close()
            Next
        Finally
            closingForms = False
        End Try
    End Sub
    ''' <summary>
    ''' Shared guard for CloseForms; True only while its loop runs.
    ''' </summary>
    Private Shared closingForms As Boolean

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Rows always start Offline, whether or not a client is already running; the timer only
        ' ever moves Online rows to Offline.
        For Each account As QQAccount In Profile.ActualSettings.Accounts
            AddListItem(account)
        Next
        ' Created during Load on the UI thread, so the manager captures this form's
        ' synchronization context and its events arrive on this thread; assigning the field is
        ' what attaches the Handles handlers.
        Me.LoginManager = New LoginManager
    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close path, including AutoExit and the Exit menu, saves the accounts and their
        ' order here.
        SaveProfile()
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        '设置了管理员密码时，验证通过前隐藏主窗体
        If Not Profile.ActualSettings.AdminPasswordIsEmpty Then
            Me.Hide()
            ' BeginInvoke defers the password dialog until after Shown has finished, while the
            ' form stays hidden.
            Me.BeginInvoke(New MethodInvoker(AddressOf ShowAdminDialog))
        End If
    End Sub

    '在 Shown 之后验证，frmAdmin 通过时再显示本窗体
    Private Sub ShowAdminDialog()
        ' Shown without an owner, because this form is hidden at this point.
        Using admin As New frmAdmin
            admin.ShowDialog()
        End Using
        '取消时本窗体已在对话框中关闭，Mono 的退出消息发给已销毁的窗体：放开它再结束程序的消息循环
        If Me.IsDisposed Then My.Application.ApplicationContext.MainForm = Nothing : Application.ExitThread()
    End Sub

    '把帐户加入列表
    Private Function AddListItem(ByVal account As QQAccount) As ListViewItem
        ' Every new row starts with the Offline image, which is also its Offline state; the three
        ' texts fill the columns in order.
        Dim item As New ListViewItem(New String() {account.NickName, account.Number, account.LastLoginTime}, QQAccountState.Offline)
        ' Every handler reads the account back from Tag, so Tag must hold the account before the
        ' row is used.
        item.Tag = account
        Me.lvAccounts.Items.Add(item)
        Return item
    End Function

    '帐户所在的条目
    Private Function FindListItem(ByVal account As QQAccount) As ListViewItem
        ' The first row whose account Equals the given one, checked row by row; Nothing when no
        ' row matches.
        Return Me.lvAccounts.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(item) account.Equals(DirectCast(item.Tag, QQAccount)))
    End Function

    ''' <summary>
    ''' A lazy iterator over the live SelectedItems, so rows must not be added or removed while a
    ''' caller enumerates it.
    ''' </summary>
    Private Iterator Function SelectedAccounts() As IEnumerable(Of QQAccount)
        For Each item As ListViewItem In Me.lvAccounts.SelectedItems
            Yield DirectCast(item.Tag, QQAccount)
        Next
    End Function

    '按列表顺序保存帐户到配置文件
    Private Sub SaveProfile()
        ' The profile's account list is rebuilt from the rows in display order, so the file
        ' follows the on-screen order, including moves.
        With Profile.ActualSettings
            .Accounts.Clear()
            .Accounts.AddRange(Me.lvAccounts.Items.Cast(Of ListViewItem)().Select(Function(item) DirectCast(item.Tag, QQAccount)))
            .Save()
        End With
        ' Cleared because the current order has just been saved.
        Me.ListItemMoved = False
    End Sub

    ''' <summary>
    ''' Gives every item passed the same Enabled value.
    ''' </summary>
    Private Shared Sub SetEnabled(ByVal enabled As Boolean, ByVal ParamArray items As ToolStripItem())
        For Each item As ToolStripItem In items
            item.Enabled = enabled
        Next
    End Sub

    Private Sub mnuOption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOption.Click
        Using options As New frmOption
            options.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnLoginError_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoginError.Click
        ' frmError is used through its type name, so every click refers to the same window, which
        ' keeps the failures EndLogin added; an open window is brought forward instead of being
        ' shown again.
        If frmError.Visible Then
            frmError.Activate()
        Else
            frmError.Show(Me)
        End If
    End Sub
#End Region

#Region "FileMenuEvents"
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFile.DropDownOpening
        Dim selected As SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        ' Login is enabled when something is selected and not every selected row is Online;
        ' Queuing and Logging rows still count here, although LoginSelectedAccounts then skips
        ' them.
        SetEnabled(selected.Count > 0 AndAlso Not AllOnline(selected), Me.mnuLoginAccount)
        SetEnabled(HaveOnline(selected), Me.mnuCloseAccount)
        SetEnabled(Me.lvAccounts.Items.Count > 0, Me.mnuExportAccount)
        SetEnabled(selected.Count > 0, Me.mnuCreateShortcuts)
    End Sub

    '右键登录：登录后隐藏客户端窗口
    Private Sub LoginAccount_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles mnuLoginAccount.MouseDown, cmLoginAccount.MouseDown, cmDefaultStatus.MouseDown, cmOnline.MouseDown, cmQMe.MouseDown, cmAway.MouseDown, cmBusy.MouseDown, cmMute.MouseDown, cmInvisible.MouseDown
        ' Records on press whether the right button started this login; the MouseUp handlers queue
        ' it only if this flag is still set.
        Me.MouseRightButtonLogin = (e.Button = MouseButtons.Right)
        ' Reset on every press so that a MouseLeave from an earlier press does not cancel this
        ' one.
        Me.LoginCancelKeyState = False
    End Sub

    Private Sub mnuLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles mnuLoginAccount.MouseUp
        If IsRightButtonLogin(e) Then
            ' The dropdown is hidden first; the logins are then queued with hiding, because
            ' MouseRightButtonLogin is still True.
            Me.mnuMain.Hide()
            LoginSelectedAccounts(True)
        End If
    End Sub

    Private Sub cmLoginAccountAsStatus_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cmDefaultStatus.MouseUp, cmOnline.MouseUp, cmQMe.MouseUp, cmAway.MouseUp, cmBusy.MouseUp, cmMute.MouseUp, cmInvisible.MouseUp
        If IsRightButtonLogin(e) Then
            Me.cmAccounts.Close()
            ' The status comes from the item's Tag, so each status item must hold a QQOnlineStatus
            ' value there.
            LoginSelectedAccountsWithStatus(CType(DirectCast(sender, ToolStripItem).Tag, QQOnlineStatus), True)
        End If
    End Sub

    Private Sub btnLoginAccount_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnLoginAccount.MouseDown
        LoginAccount_MouseDown(sender, e)
    End Sub
    Private Sub btnLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnLoginAccount.MouseUp
        If IsRightButtonLogin(e) Then LoginSelectedAccounts(True)
    End Sub

    '按下后离开按钮即取消这次右键登录
    Private Sub btnLoginAccount_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoginAccount.MouseLeave
        ' Leaving the button after pressing it cancels a pending right-button login, so a release
        ' elsewhere does nothing.
        Me.LoginCancelKeyState = True
    End Sub

    Private Sub cmLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cmLoginAccount.MouseUp
        If IsRightButtonLogin(e) Then
            Me.cmAccounts.Close()
            LoginSelectedAccounts(True)
        End If
    End Sub

    Private Function IsRightButtonLogin(ByVal e As MouseEventArgs) As Boolean
        ' All three must hold: the released button is the right one, the press was made with the
        ' right button, and no cancel was recorded in between.
        Return e.Button = MouseButtons.Right AndAlso Me.MouseRightButtonLogin AndAlso Not Me.LoginCancelKeyState
    End Function

    Private Sub LoginAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLoginAccount.Click, btnLoginAccount.Click, cmLoginAccount.Click
        ' After a left press, MouseDown has set the flag to False, so the client window is shown
        ' normally.
        LoginSelectedAccounts(True)
    End Sub
    Private Sub LoginAccountAsStatus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmDefaultStatus.Click, cmOnline.Click, cmQMe.Click, cmAway.Click, cmBusy.Click, cmMute.Click, cmInvisible.Click
        LoginSelectedAccountsWithStatus(CType(DirectCast(sender, ToolStripItem).Tag, QQOnlineStatus), True)
    End Sub

    Public Sub LoginSelectedAccounts(ByVal showPrompt As Boolean)
        ' The identity function queues the listed account object itself.
        LoginSelectedAccounts(Function(account) account, showPrompt)
    End Sub
    Public Sub LoginSelectedAccountsWithStatus(ByVal status As QQOnlineStatus, ByVal showPrompt As Boolean)
        ' Queues a copy carrying the chosen status, so the row's account keeps its own status;
        ' EndLogin copies the process back onto the row's account.
        LoginSelectedAccounts(Function(account) account.CloneWithStatus(status), showPrompt)
    End Sub

    '把选中的离线帐户加入登录队列；右键登录的登录后隐藏
    Private Sub LoginSelectedAccounts(ByVal prepare As Func(Of QQAccount, QQAccount), ByVal showPrompt As Boolean)
        ' When showPrompt is True and no client path is set, nothing is queued; with showPrompt
        ' False the check is skipped and the accounts are queued anyway.
        If showPrompt AndAlso String.IsNullOrEmpty(Profile.ActualSettings.ClientPath) Then
            MessageEx.ShowErrorMessage("请先在「工具 > 选项」中设置 QQ 客户端的路径。")
            Return
        End If
        For Each item As ListViewItem In Me.lvAccounts.SelectedItems
            ' Only Offline rows are queued; Queuing, Logging and Online rows are skipped, so
            ' repeated clicks do not queue an account twice.
            If GetState(item) = QQAccountState.Offline Then
                ' Marked Queuing before Login so that the row shows as waiting even before the
                ' worker raises BeginLogin.
                SetState(item, QQAccountState.Queuing)
                ' The right-button flag becomes the hide-after-login setting for every account in
                ' this batch.
                Me.LoginManager.Login(prepare(DirectCast(item.Tag, QQAccount)), Me.MouseRightButtonLogin)
            End If
        Next
        ' Reset so that a later login started from another path does not inherit hiding.
        Me.MouseRightButtonLogin = False
    End Sub

    Private Sub CloseAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCloseAccount.Click, btnCloseAccount.Click, cmCloseAccount.Click
        For Each account As QQAccount In SelectedAccounts()
            ' Only accounts with a recorded process are closed; the row turns Offline later, when
            ' the timer sees that the process has exited.
            If account.Process IsNot Nothing Then account.Close()
        Next
    End Sub
#End Region

#Region "模式菜单事件"
    Private Sub mnuImportAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImportAccount.Click
        ' Imported accounts are appended after the existing rows and saved at once; cancelling the
        ' dialog saves nothing.
        Using import As New frmImport With {.TransformMode = TransformMode.Import}
            If import.ShowDialog(Me) <> DialogResult.OK Then Return
            For Each account As QQAccount In import.Accounts
                AddListItem(account)
            Next
        End Using
        SaveProfile()
    End Sub
    Private Sub mnuExportAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportAccount.Click
        Using export As New frmImport With {.TransformMode = TransformMode.Export}
            ' The dialog receives a new list of the accounts in display order.
            export.Accounts = Me.lvAccounts.Items.Cast(Of ListViewItem)().Select(Function(item) DirectCast(item.Tag, QQAccount)).ToList()
            export.ShowDialog(Me)
        End Using
    End Sub

    '在桌面上为每个选中的帐户创建启动客户端登录的快捷方式
    Private Sub CreateShortcuts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCreateShortcuts.Click, cmCreateShortcuts.Click
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim client As String = Profile.ActualSettings.ClientPath
        ' WScript.Shell is driven through CallByName because Option Strict On forbids late-bound
        ' member calls on Object.
        Dim shell As Object = CreateObject("WScript.Shell")
        ' CreateDirectory does nothing when the desktop folder already exists.
        IO.Directory.CreateDirectory(desktop)
        For Each account As QQAccount In SelectedAccounts()
            ' For example, nickname A with number 12345 gives a shortcut named A(12345).lnk on the
            ' desktop.
            Dim link As Object = CallByName(shell, "CreateShortcut", CallType.Method, IO.Path.Combine(desktop, String.Format("{0}({1}).lnk", account.NickName, account.Number)))
            CallByName(link, "TargetPath", CallType.Let, client)
            ' Uses the same arguments as a login started from LoginManager, with the client's
            ' folder as the working directory.
            CallByName(link, "Arguments", CallType.Let, LoginManager.GetLoginArguments(account))
            CallByName(link, "WorkingDirectory", CallType.Let, IO.Path.GetDirectoryName(client))
            CallByName(link, "Save", CallType.Method)
        Next
    End Sub

#End Region

#Region "退出菜单事件"
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        ' Closing the main form runs FormClosing, which saves the profile.
        Me.Close()
    End Sub
#End Region

#Region "快捷菜单事件"
    Private Sub cmAccounts_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmAccounts.Opening
        Dim selected As SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        ' Follows the same rule as the File menu, with the status submenu enabled together with
        ' plain login.
        SetEnabled(selected.Count > 0 AndAlso Not AllOnline(selected), Me.cmLoginAccount, Me.cmLoginAccountAs)
        SetEnabled(HaveOnline(selected), Me.cmCloseAccount)
        SetEnabled(selected.Count > 0, Me.cmDeleteAccount, Me.cmCreateShortcuts)
        ' Editing needs exactly one selected row, because EditAccount_Click uses only the first
        ' one.
        SetEnabled(selected.Count = 1, Me.cmEditAccount)
        ' MoveTarget returns -1 unless exactly one row is selected and it is not already at that
        ' end.
        SetEnabled(MoveTarget(MoveDirection.Up) >= 0, Me.cmMoveUp)
        SetEnabled(MoveTarget(MoveDirection.Down) >= 0, Me.cmMoveDown)
    End Sub

    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEdit.DropDownOpening
        Dim selected As SelectedListViewItemCollection = Me.lvAccounts.SelectedItems
        SetEnabled(selected.Count > 0, Me.mnuDeleteAccount)
        SetEnabled(selected.Count = 1, Me.mnuEditAccount)
        SetEnabled(MoveTarget(MoveDirection.Up) >= 0, Me.mnuMoveUp)
        SetEnabled(MoveTarget(MoveDirection.Down) >= 0, Me.mnuMoveDown)
        SetEnabled(Me.lvAccounts.Items.Count > 0, Me.mnuSelectAll, Me.mnuSelectInverted)
    End Sub

    Private Sub AddAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddAccount.Click, btnAddAccount.Click, cmAddAccount.Click
        Using edit As New frmEdit With {.EditMode = EditAccountMode.Add}
            If edit.ShowDialog(Me) <> DialogResult.OK Then Return
            ' The selection is cleared so that only the new row ends up selected.
            Me.lvAccounts.SelectedItems.Clear()
            AddListItem(edit.Account).Selected = True
        End Using
        SaveProfile()
    End Sub


    Private Sub DeleteAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteAccount.Click, btnDeleteAccount.Click, cmDeleteAccount.Click
        If Me.lvAccounts.SelectedItems.Count = 0 Then Return
        ' ToArray copies the selection first, because removing rows changes SelectedItems during
        ' the loop.
        For Each item As ListViewItem In Me.lvAccounts.SelectedItems.Cast(Of ListViewItem)().ToArray()
            ' The account leaves the list and the status timer; a client it started keeps running.
            item.Remove()
        Next
        SaveProfile()
    End Sub
#End Region

#Region "编辑帐号事件"


    Private Sub EditAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditAccount.Click, btnEditAccount.Click, cmEditAccount.Click
        If Me.lvAccounts.SelectedItems.Count = 0 Then Return
        ' Only the first selected row is edited, even when several are selected.
        Dim item As ListViewItem = Me.lvAccounts.SelectedItems(0)
        ' The dialog is handed the row's account; after OK the nickname and number columns are
        ' refreshed from edit.Account, while Tag is left unchanged.
        Using edit As New frmEdit With {.EditMode = EditAccountMode.Edit, .Account = DirectCast(item.Tag, QQAccount)}
            If edit.ShowDialog(Me) <> DialogResult.OK Then Return
            item.SubItems(AccountListColumnIndices.Nickname).Text = edit.Account.NickName
            item.SubItems(AccountListColumnIndices.Account).Text = edit.Account.Number
        End Using
        SaveProfile()
    End Sub


#End Region

#Region "位置菜单事件"

    Private Sub MoveUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMoveUp.Click, btnMoveUp.Click, cmMoveUp.Click
        MoveSelectedItem(MoveDirection.Up)
    End Sub

    Private Sub MoveDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMoveDown.Click, btnMoveDown.Click, cmMoveDown.Click
        MoveSelectedItem(MoveDirection.Down)
    End Sub

    '上移或下移选中的一个帐户
    Private Sub MoveSelectedItem(ByVal direction As MoveDirection)
        ' For example, a selected row at index 2 moving Up gets 1; the row is removed, reinserted
        ' there and selected again.
        Dim index As Integer = MoveTarget(direction)
        If index < 0 Then Return
        Dim item As ListViewItem = Me.lvAccounts.SelectedItems(0)
        item.Remove()
        Me.lvAccounts.Items.Insert(index, item)
        item.Selected = True
        Me.ListItemMoved = True
        ' Saved at once so that the profile keeps the new order.
        SaveProfile()
    End Sub

    '选中的一个帐户移动后的位置；没有恰好选中一个或已在首尾时为 -1
    Private Function MoveTarget(ByVal direction As MoveDirection) As Integer
        If Me.lvAccounts.SelectedItems.Count <> 1 Then Return -1
        ' With 3 rows, moving Down from index 2 gives 3, which is out of range and returns -1;
        ' moving Up from index 0 gives -1 as well.
        Dim index As Integer = Me.lvAccounts.SelectedItems(0).Index + If(direction = MoveDirection.Up, -1, 1)
        Return If(index >= 0 AndAlso index < Me.lvAccounts.Items.Count, index, -1)
    End Function

#End Region

#Region "选择菜单事件"
    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectAll.Click
        For Each item As ListViewItem In Me.lvAccounts.Items
            ' Each row's selection is set one by one, so the list's selection events fire once per
            ' row.
            item.Selected = True
        Next
    End Sub

    Private Sub mnuSelectInverted_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectInverted.Click
        For Each item As ListViewItem In Me.lvAccounts.Items
            ' Each row's selection is flipped on its own, so a selection of 2 out of 5 rows
            ' becomes the other 3.
            item.Selected = Not item.Selected
        Next
    End Sub
#End Region

End Class
