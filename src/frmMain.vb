Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent runs, so any setup
    ''' that touches the controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat this method as outside user code, so stepping
    ''' passes over it when "Just My Code" is on.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws, so the form's window handle is still released.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched, so only the base cleanup in the Finally block runs then.
            If disposing AndAlso components IsNot Nothing Then
                ' The container owns every component built with Me.components in
                ' InitializeComponent: cmAccounts, ilSmallIcons and tmrStatus. Disposing it stops
                ' the timer and frees the image list and the context menu.
                components.Dispose()
            End If
        Finally
            ' This runs for both values of disposing, so the base Form always gets its own cleanup
            ' after this form's components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New QQ登录器.ExpandedMenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoginAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImportAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreateShortcuts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectInverted = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnLoginAccount = New System.Windows.Forms.ToolStripButton()
        Me.btnCloseAccount = New System.Windows.Forms.ToolStripButton()
        Me.barToolSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAddAccount = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteAccount = New System.Windows.Forms.ToolStripButton()
        Me.btnEditAccount = New System.Windows.Forms.ToolStripButton()
        Me.barToolSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.cmLoginAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmLoginAccountAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCloseAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAccountsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmAddAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDeleteAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmEditAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAccountsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAccountsSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmCreateShortcuts = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmDefaultStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmStatusSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmQMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmAway = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmBusy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmMute = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmInvisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.labInformation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.barStatusSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLoginError = New System.Windows.Forms.ToolStripButton()
        Me.barTool = New System.Windows.Forms.ToolStrip()
        Me.barStatus = New QQ登录器.ExpandedStatusStrip()
        Me.lvAccounts = New QQ登录器.OptimizedListView()
        Me.chNickName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chAccount = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chLastLoginTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmAccounts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ilSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.barTool.SuspendLayout()
        Me.barStatus.SuspendLayout()
        Me.cmAccounts.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuTool})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(384, 25)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoginAccount, Me.mnuCloseAccount, Me.mnuFileSeparator1, Me.mnuImportAccount, Me.mnuExportAccount, Me.mnuFileSeparator2, Me.mnuCreateShortcuts, Me.mnuFileSeparator3, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "文件(&F)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddAccount, Me.mnuDeleteAccount, Me.mnuEditAccount, Me.mnuEditSeparator1, Me.mnuMoveUp, Me.mnuMoveDown, Me.mnuEditSeparator2, Me.mnuSelectAll, Me.mnuSelectInverted})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "编辑(&E)"
        '
        'mnuTool
        '
        Me.mnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOption})
        Me.mnuTool.Name = "mnuTool"
        Me.mnuTool.Text = "工具(&T)"
        '
        'mnuLoginAccount
        '
        Me.mnuLoginAccount.Name = "mnuLoginAccount"
        Me.mnuLoginAccount.Text = "登录帐号(&L)"
        '
        'mnuCloseAccount
        '
        Me.mnuCloseAccount.Name = "mnuCloseAccount"
        Me.mnuCloseAccount.Text = "关闭帐号(&C)"
        '
        'mnuFileSeparator1
        '
        Me.mnuFileSeparator1.Name = "mnuFileSeparator1"
        '
        'mnuImportAccount
        '
        Me.mnuImportAccount.Name = "mnuImportAccount"
        Me.mnuImportAccount.Text = "导入帐号(&I)..."
        '
        'mnuExportAccount
        '
        Me.mnuExportAccount.Name = "mnuExportAccount"
        Me.mnuExportAccount.Text = "导出帐号(&X)..."
        '
        'mnuFileSeparator2
        '
        Me.mnuFileSeparator2.Name = "mnuFileSeparator2"
        '
        'mnuCreateShortcuts
        '
        Me.mnuCreateShortcuts.Name = "mnuCreateShortcuts"
        Me.mnuCreateShortcuts.Text = "创建桌面快捷方式(&S)"
        '
        'mnuFileSeparator3
        '
        Me.mnuFileSeparator3.Name = "mnuFileSeparator3"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "退出(&Q)"
        '
        'mnuAddAccount
        '
        Me.mnuAddAccount.Name = "mnuAddAccount"
        Me.mnuAddAccount.Text = "添加帐号(&A)..."
        '
        'mnuDeleteAccount
        '
        Me.mnuDeleteAccount.Name = "mnuDeleteAccount"
        Me.mnuDeleteAccount.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuDeleteAccount.Text = "删除帐号(&D)"
        '
        'mnuEditAccount
        '
        Me.mnuEditAccount.Name = "mnuEditAccount"
        Me.mnuEditAccount.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuEditAccount.Text = "编辑帐号(&E)..."
        '
        'mnuEditSeparator1
        '
        Me.mnuEditSeparator1.Name = "mnuEditSeparator1"
        '
        'mnuMoveUp
        '
        Me.mnuMoveUp.Name = "mnuMoveUp"
        Me.mnuMoveUp.Text = "上移(&U)"
        '
        'mnuMoveDown
        '
        Me.mnuMoveDown.Name = "mnuMoveDown"
        Me.mnuMoveDown.Text = "下移(&N)"
        '
        'mnuEditSeparator2
        '
        Me.mnuEditSeparator2.Name = "mnuEditSeparator2"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAll.Text = "全部选择(&A)"
        '
        'mnuSelectInverted
        '
        Me.mnuSelectInverted.Name = "mnuSelectInverted"
        Me.mnuSelectInverted.Text = "反向选择(&I)"
        '
        'mnuOption
        '
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.Text = "选项(&O)..."
        '
        'barTool
        '
        Me.barTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLoginAccount, Me.btnCloseAccount, Me.barToolSeparator1, Me.btnAddAccount, Me.btnDeleteAccount, Me.btnEditAccount, Me.barToolSeparator2, Me.btnMoveUp, Me.btnMoveDown})
        Me.barTool.Location = New System.Drawing.Point(0, 25)
        Me.barTool.Name = "barTool"
        Me.barTool.Size = New System.Drawing.Size(384, 25)
        Me.barTool.TabIndex = 1
        '
        'btnLoginAccount
        '
        Me.btnLoginAccount.Name = "btnLoginAccount"
        Me.btnLoginAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnLoginAccount.Text = "登录"
        '
        'btnCloseAccount
        '
        Me.btnCloseAccount.Name = "btnCloseAccount"
        Me.btnCloseAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnCloseAccount.Text = "关闭"
        '
        'barToolSeparator1
        '
        Me.barToolSeparator1.Name = "barToolSeparator1"
        '
        'btnAddAccount
        '
        Me.btnAddAccount.Name = "btnAddAccount"
        Me.btnAddAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAddAccount.Text = "添加"
        '
        'btnDeleteAccount
        '
        Me.btnDeleteAccount.Name = "btnDeleteAccount"
        Me.btnDeleteAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDeleteAccount.Text = "删除"
        '
        'btnEditAccount
        '
        Me.btnEditAccount.Name = "btnEditAccount"
        Me.btnEditAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnEditAccount.Text = "编辑"
        '
        'barToolSeparator2
        '
        Me.barToolSeparator2.Name = "barToolSeparator2"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnMoveUp.Text = "上移"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnMoveDown.Text = "下移"
        '
        'barStatus
        '
        Me.barStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labInformation, Me.barStatusSeparator1, Me.btnLoginError})
        Me.barStatus.Location = New System.Drawing.Point(0, 339)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(384, 22)
        Me.barStatus.TabIndex = 3
        '
        'labInformation
        '
        Me.labInformation.Name = "labInformation"
        Me.labInformation.Spring = True
        Me.labInformation.Text = "就绪"
        Me.labInformation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'barStatusSeparator1
        '
        Me.barStatusSeparator1.Name = "barStatusSeparator1"
        '
        'btnLoginError
        '
        Me.btnLoginError.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnLoginError.Name = "btnLoginError"
        Me.btnLoginError.Text = "登录错误"
        '
        'lvAccounts
        '
        Me.lvAccounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNickName, Me.chAccount, Me.chLastLoginTime})
        Me.lvAccounts.ContextMenuStrip = Me.cmAccounts
        Me.lvAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAccounts.FullRowSelect = True
        Me.lvAccounts.HideSelection = False
        Me.lvAccounts.Location = New System.Drawing.Point(0, 50)
        Me.lvAccounts.Name = "lvAccounts"
        Me.lvAccounts.Size = New System.Drawing.Size(384, 289)
        Me.lvAccounts.SmallImageList = Me.ilSmallIcons
        Me.lvAccounts.TabIndex = 2
        Me.lvAccounts.UseCompatibleStateImageBehavior = False
        Me.lvAccounts.View = System.Windows.Forms.View.Details
        '
        'chNickName
        '
        Me.chNickName.Text = "昵称"
        Me.chNickName.Width = 120
        '
        'chAccount
        '
        Me.chAccount.Text = "帐号"
        Me.chAccount.Width = 110
        '
        'chLastLoginTime
        '
        Me.chLastLoginTime.Text = "最后登录"
        Me.chLastLoginTime.Width = 140
        '
        'cmAccounts
        '
        Me.cmAccounts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmLoginAccount, Me.cmLoginAccountAs, Me.cmCloseAccount, Me.cmAccountsSeparator1, Me.cmAddAccount, Me.cmDeleteAccount, Me.cmEditAccount, Me.cmAccountsSeparator2, Me.cmMoveUp, Me.cmMoveDown, Me.cmAccountsSeparator3, Me.cmCreateShortcuts})
        Me.cmAccounts.Name = "cmAccounts"
        '
        'cmLoginAccount
        '
        Me.cmLoginAccount.Name = "cmLoginAccount"
        Me.cmLoginAccount.Text = "登录(&L)"
        '
        'cmLoginAccountAs
        '
        Me.cmLoginAccountAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmDefaultStatus, Me.cmStatusSeparator1, Me.cmOnline, Me.cmQMe, Me.cmAway, Me.cmBusy, Me.cmMute, Me.cmInvisible})
        Me.cmLoginAccountAs.Name = "cmLoginAccountAs"
        Me.cmLoginAccountAs.Text = "登录为(&S)"
        '
        'cmCloseAccount
        '
        Me.cmCloseAccount.Name = "cmCloseAccount"
        Me.cmCloseAccount.Text = "关闭(&C)"
        '
        'cmAccountsSeparator1
        '
        Me.cmAccountsSeparator1.Name = "cmAccountsSeparator1"
        '
        'cmAddAccount
        '
        Me.cmAddAccount.Name = "cmAddAccount"
        Me.cmAddAccount.Text = "添加(&A)..."
        '
        'cmDeleteAccount
        '
        Me.cmDeleteAccount.Name = "cmDeleteAccount"
        Me.cmDeleteAccount.Text = "删除(&D)"
        '
        'cmEditAccount
        '
        Me.cmEditAccount.Name = "cmEditAccount"
        Me.cmEditAccount.Text = "编辑(&E)..."
        '
        'cmAccountsSeparator2
        '
        Me.cmAccountsSeparator2.Name = "cmAccountsSeparator2"
        '
        'cmMoveUp
        '
        Me.cmMoveUp.Name = "cmMoveUp"
        Me.cmMoveUp.Text = "上移(&U)"
        '
        'cmMoveDown
        '
        Me.cmMoveDown.Name = "cmMoveDown"
        Me.cmMoveDown.Text = "下移(&N)"
        '
        'cmAccountsSeparator3
        '
        Me.cmAccountsSeparator3.Name = "cmAccountsSeparator3"
        '
        'cmCreateShortcuts
        '
        Me.cmCreateShortcuts.Name = "cmCreateShortcuts"
        Me.cmCreateShortcuts.Text = "创建桌面快捷方式(&S)"
        '
        'cmDefaultStatus
        '
        Me.cmDefaultStatus.Name = "cmDefaultStatus"
        Me.cmDefaultStatus.Tag = QQ登录器.QQOnlineStatus.None
        Me.cmDefaultStatus.Text = "默认状态"
        '
        'cmStatusSeparator1
        '
        Me.cmStatusSeparator1.Name = "cmStatusSeparator1"
        '
        'cmOnline
        '
        Me.cmOnline.Name = "cmOnline"
        Me.cmOnline.Tag = QQ登录器.QQOnlineStatus.Online
        Me.cmOnline.Text = "在线"
        '
        'cmQMe
        '
        Me.cmQMe.Name = "cmQMe"
        Me.cmQMe.Tag = QQ登录器.QQOnlineStatus.QMe
        Me.cmQMe.Text = "Q我吧"
        '
        'cmAway
        '
        Me.cmAway.Name = "cmAway"
        Me.cmAway.Tag = QQ登录器.QQOnlineStatus.Away
        Me.cmAway.Text = "离开"
        '
        'cmBusy
        '
        Me.cmBusy.Name = "cmBusy"
        Me.cmBusy.Tag = QQ登录器.QQOnlineStatus.Busy
        Me.cmBusy.Text = "忙碌"
        '
        'cmMute
        '
        Me.cmMute.Name = "cmMute"
        Me.cmMute.Tag = QQ登录器.QQOnlineStatus.Mute
        Me.cmMute.Text = "请勿打扰"
        '
        'cmInvisible
        '
        Me.cmInvisible.Name = "cmInvisible"
        Me.cmInvisible.Tag = QQ登录器.QQOnlineStatus.Invisible
        Me.cmInvisible.Text = "隐身"
        '
        'ilSmallIcons
        '
        Me.ilSmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        '帐户状态的图标，按 QQAccountState 的顺序（空白占位图）
        For Each state As String In [Enum].GetNames(GetType(QQ登录器.QQAccountState))
            Me.ilSmallIcons.Images.Add(state, New System.Drawing.Bitmap(16, 16))
        Next
        '
        'tmrStatus
        '
        Me.tmrStatus.Enabled = True
        Me.tmrStatus.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 361)
        Me.Controls.Add(Me.lvAccounts)
        Me.Controls.Add(Me.barStatus)
        Me.Controls.Add(Me.barTool)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QQ登录器"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.barTool.ResumeLayout(False)
        Me.barTool.PerformLayout()
        Me.barStatus.ResumeLayout(False)
        Me.barStatus.PerformLayout()
        Me.cmAccounts.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' The field is typed as the base MenuStrip, but InitializeComponent assigns an
    ''' ExpandedMenuStrip. Members that exist only on that subtype are reached through a cast.
    ''' </summary>
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' In InitializeComponent its drop-down gets nine items in a fixed order, with three separators
    ''' splitting login/close, import/export, shortcuts and exit.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Login, close, add, delete, edit, move up and move down are each declared three times: here
    ''' under the menu bar, as btn toolbar buttons and as cm context menu items.
    ''' </summary>
    Friend WithEvents mnuLoginAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImportAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' cmCreateShortcuts in the list's context menu shows the same text, so a change to this
    ''' action's wording or behaviour has two places to update.
    ''' </summary>
    Friend WithEvents mnuCreateShortcuts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuEdit lists add, delete and edit, then move up and down, then the select-all and
    ''' inverted-selection items, with separators between the groups.
    ''' </summary>
    Friend WithEvents mnuAddAccount As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Delete is set as this item's ShortcutKeys, so pressing Delete while the form is active
    ''' raises the item's Click without opening the menu.
    ''' </summary>
    Friend WithEvents mnuDeleteAccount As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' F2 is this item's shortcut key, so it reaches the same Click handler as choosing the item
    ''' from the menu.
    ''' </summary>
    Friend WithEvents mnuEditAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' cmAccounts is assigned as lvAccounts.ContextMenuStrip, so right-clicking the account list
    ''' opens its twelve items, this separator among them.
    ''' </summary>
    Friend WithEvents cmAccountsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAccountsSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmCreateShortcuts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnView As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tmLargeIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmSmallIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrErrorPrompt As System.Windows.Forms.Timer
    Friend WithEvents tipAccountInfo As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' InitializeComponent enables it with a 500 ms interval, so Tick starts at construction and
    ''' fires on the UI thread about twice a second. It stops only when disabled or when components
    ''' is disposed.
    ''' </summary>
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrHotkey As System.Windows.Forms.Timer
    Friend WithEvents cmTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTraySeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTraySeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenClient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrSelected As System.Windows.Forms.Timer
    Friend WithEvents mnuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The drop-down starts with the default-status item and a separator, then six status items.
    ''' Each status item carries a QQOnlineStatus value in its Tag, so a single handler can read Tag
    ''' to pick the status instead of testing which item was clicked.
    ''' </summary>
    Friend WithEvents cmLoginAccountAs As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its Tag is QQOnlineStatus.None, which sets it apart from the six explicit status items below
    ''' the separator.
    ''' </summary>
    Friend WithEvents cmDefaultStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmStatusSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmQMe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAway As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBusy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMute As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Tag holds QQOnlineStatus.Invisible, and the Tag is boxed as Object, so reading it back needs
    ''' a cast to QQOnlineStatus.
    ''' </summary>
    Friend WithEvents cmInvisible As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHideOnMinimized As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQQPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labSearchPrompt As System.Windows.Forms.Label
    Friend WithEvents cbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' These icon names are plain strings, so a key that is misspelt here or where it is looked up
    ''' fails only at run time.
    ''' </summary>
    Private Const ICON_ERROR As String = "LoginError"
    ''' <summary>
    ''' The reverse icon is a second image key for the same error indicator, kept as its own
    ''' constant beside ICON_ERROR.
    ''' </summary>
    Private Const ICON_ERROR_REVERSE As String = "LoginErrorReverse"
    ''' <summary>
    ''' Each pair names the two states of one indicator, topmost on or off and online or offline, so
    ''' a new state needs its own constant.
    ''' </summary>
    Private Const ICON_TOPMOST As String = "TopMostON"
    Private Const ICON_NOT_TOPMOST As String = "TopMostOFF"
    ''' <summary>
    ''' These two keys are independent of the topmost pair, so an online/offline image and a topmost
    ''' image can be looked up separately.
    ''' </summary>
    Private Const ICON_ONLINE As String = "Online"
    Private Const ICON_OFFLINE As String = "Offline"


    ''' <summary>
    ''' Boolean fields start as False, so each flag reads as unset until some code assigns it.
    ''' </summary>
    Private UserCancel As Boolean
    ''' <summary>
    ''' Public and writable, so code outside this form can set or clear the flag as well as read it.
    ''' </summary>
    Public ListItemMoved As Boolean

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new LoginManager unhooks Handles-bound handlers
    ''' from the old instance and hooks them to the new one. Setting it to Nothing stops those
    ''' events from reaching this form.
    ''' </summary>
    Friend WithEvents LoginManager As LoginManager

    ''' <summary>
    ''' Both flags are instance state, so a value set by one event survives until some later code
    ''' resets it.
    ''' </summary>
    Private MouseRightButtonLogin As Boolean
    Private LoginCancelKeyState As Boolean

End Class
