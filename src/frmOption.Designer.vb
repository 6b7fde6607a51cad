<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabPages = New System.Windows.Forms.TabControl()
        Me.tpGeneric = New System.Windows.Forms.TabPage()
        Me.gbQQClient = New System.Windows.Forms.GroupBox()
        Me.labPath = New System.Windows.Forms.Label()
        Me.tbPath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnAutoDetect = New System.Windows.Forms.Button()
        Me.labSupports = New System.Windows.Forms.Label()
        Me.cbSupports = New System.Windows.Forms.ComboBox()
        Me.chkAutoRun = New System.Windows.Forms.CheckBox()
        Me.chkAutoExit = New System.Windows.Forms.CheckBox()
        Me.chkAutoExitPrompt = New System.Windows.Forms.CheckBox()
        Me.tpSecurity = New System.Windows.Forms.TabPage()
        Me.labSecurityPrompt = New System.Windows.Forms.Label()
        Me.gbPassword = New System.Windows.Forms.GroupBox()
        Me.labOldPassword = New System.Windows.Forms.Label()
        Me.tbOldPassword = New QQ登录器.PasswordTextBox()
        Me.labNewPassword = New System.Windows.Forms.Label()
        Me.tbNewPassword = New QQ登录器.PasswordTextBox()
        Me.labNewPasswordAgain = New System.Windows.Forms.Label()
        Me.tbNewPasswordAgain = New QQ登录器.PasswordTextBox()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabPages.SuspendLayout()
        Me.tpGeneric.SuspendLayout()
        Me.gbQQClient.SuspendLayout()
        Me.tpSecurity.SuspendLayout()
        Me.gbPassword.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPages
        '
        Me.tabPages.Controls.Add(Me.tpGeneric)
        Me.tabPages.Controls.Add(Me.tpSecurity)
        Me.tabPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPages.Location = New System.Drawing.Point(0, 0)
        Me.tabPages.Name = "tabPages"
        Me.tabPages.SelectedIndex = 0
        Me.tabPages.Size = New System.Drawing.Size(384, 226)
        Me.tabPages.TabIndex = 0
        '
        'tpGeneric
        '
        Me.tpGeneric.Controls.Add(Me.gbQQClient)
        Me.tpGeneric.Controls.Add(Me.chkAutoRun)
        Me.tpGeneric.Controls.Add(Me.chkAutoExit)
        Me.tpGeneric.Controls.Add(Me.chkAutoExitPrompt)
        Me.tpGeneric.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneric.Name = "tpGeneric"
        Me.tpGeneric.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneric.Size = New System.Drawing.Size(376, 200)
        Me.tpGeneric.TabIndex = 0
        Me.tpGeneric.Text = "常规"
        Me.tpGeneric.UseVisualStyleBackColor = True
        '
        'gbQQClient
        '
        Me.gbQQClient.Controls.Add(Me.labPath)
        Me.gbQQClient.Controls.Add(Me.tbPath)
        Me.gbQQClient.Controls.Add(Me.btnBrowse)
        Me.gbQQClient.Controls.Add(Me.btnAutoDetect)
        Me.gbQQClient.Controls.Add(Me.labSupports)
        Me.gbQQClient.Controls.Add(Me.cbSupports)
        Me.gbQQClient.Location = New System.Drawing.Point(8, 8)
        Me.gbQQClient.Name = "gbQQClient"
        Me.gbQQClient.Size = New System.Drawing.Size(360, 108)
        Me.gbQQClient.TabIndex = 0
        Me.gbQQClient.TabStop = False
        Me.gbQQClient.Text = "QQ 客户端"
        '
        'labPath
        '
        Me.labPath.AutoSize = True
        Me.labPath.Location = New System.Drawing.Point(10, 22)
        Me.labPath.Name = "labPath"
        Me.labPath.Size = New System.Drawing.Size(77, 12)
        Me.labPath.TabIndex = 0
        Me.labPath.Text = "QQ 程序位置："
        '
        'tbPath
        '
        Me.tbPath.Location = New System.Drawing.Point(10, 40)
        Me.tbPath.Name = "tbPath"
        Me.tbPath.Size = New System.Drawing.Size(188, 21)
        Me.tbPath.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(204, 39)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(70, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "浏览..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnAutoDetect
        '
        Me.btnAutoDetect.Location = New System.Drawing.Point(280, 39)
        Me.btnAutoDetect.Name = "btnAutoDetect"
        Me.btnAutoDetect.Size = New System.Drawing.Size(70, 23)
        Me.btnAutoDetect.TabIndex = 3
        Me.btnAutoDetect.Text = "自动检测"
        Me.btnAutoDetect.UseVisualStyleBackColor = True
        '
        'labSupports
        '
        Me.labSupports.AutoSize = True
        Me.labSupports.Location = New System.Drawing.Point(10, 76)
        Me.labSupports.Name = "labSupports"
        Me.labSupports.Size = New System.Drawing.Size(77, 12)
        Me.labSupports.TabIndex = 4
        Me.labSupports.Text = "客户端版本："
        '
        'cbSupports
        '
        Me.cbSupports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSupports.FormattingEnabled = True
        Me.cbSupports.Items.AddRange(New Object() {"QQ2009", "QQ2010", "QQ2011"})
        Me.cbSupports.Location = New System.Drawing.Point(93, 72)
        Me.cbSupports.Name = "cbSupports"
        Me.cbSupports.Size = New System.Drawing.Size(257, 20)
        Me.cbSupports.TabIndex = 5
        '
        'chkAutoRun
        '
        Me.chkAutoRun.AutoSize = True
        Me.chkAutoRun.Location = New System.Drawing.Point(14, 126)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Size = New System.Drawing.Size(108, 16)
        Me.chkAutoRun.TabIndex = 1
        Me.chkAutoRun.Text = "开机时自动运行"
        Me.chkAutoRun.UseVisualStyleBackColor = True
        '
        'chkAutoExit
        '
        Me.chkAutoExit.AutoSize = True
        Me.chkAutoExit.Location = New System.Drawing.Point(14, 150)
        Me.chkAutoExit.Name = "chkAutoExit"
        Me.chkAutoExit.Size = New System.Drawing.Size(156, 16)
        Me.chkAutoExit.TabIndex = 2
        Me.chkAutoExit.Text = "全部登录完成后自动退出"
        Me.chkAutoExit.UseVisualStyleBackColor = True
        '
        'chkAutoExitPrompt
        '
        Me.chkAutoExitPrompt.AutoSize = True
        Me.chkAutoExitPrompt.Enabled = False
        Me.chkAutoExitPrompt.Location = New System.Drawing.Point(32, 174)
        Me.chkAutoExitPrompt.Name = "chkAutoExitPrompt"
        Me.chkAutoExitPrompt.Size = New System.Drawing.Size(84, 16)
        Me.chkAutoExitPrompt.TabIndex = 3
        Me.chkAutoExitPrompt.Text = "退出前提示"
        Me.chkAutoExitPrompt.UseVisualStyleBackColor = True
        '
        'tpSecurity
        '
        Me.tpSecurity.Controls.Add(Me.labSecurityPrompt)
        Me.tpSecurity.Controls.Add(Me.gbPassword)
        Me.tpSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tpSecurity.Name = "tpSecurity"
        Me.tpSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSecurity.Size = New System.Drawing.Size(376, 200)
        Me.tpSecurity.TabIndex = 1
        Me.tpSecurity.Text = "安全"
        Me.tpSecurity.UseVisualStyleBackColor = True
        '
        'labSecurityPrompt
        '
        Me.labSecurityPrompt.Location = New System.Drawing.Point(8, 10)
        Me.labSecurityPrompt.Name = "labSecurityPrompt"
        Me.labSecurityPrompt.Size = New System.Drawing.Size(360, 30)
        Me.labSecurityPrompt.TabIndex = 0
        Me.labSecurityPrompt.Text = "设置管理员密码后，启动程序时需要输入该密码。不修改密码时三项都请留空。"
        '
        'gbPassword
        '
        Me.gbPassword.Controls.Add(Me.labOldPassword)
        Me.gbPassword.Controls.Add(Me.tbOldPassword)
        Me.gbPassword.Controls.Add(Me.labNewPassword)
        Me.gbPassword.Controls.Add(Me.tbNewPassword)
        Me.gbPassword.Controls.Add(Me.labNewPasswordAgain)
        Me.gbPassword.Controls.Add(Me.tbNewPasswordAgain)
        Me.gbPassword.Location = New System.Drawing.Point(8, 44)
        Me.gbPassword.Name = "gbPassword"
        Me.gbPassword.Size = New System.Drawing.Size(360, 112)
        Me.gbPassword.TabIndex = 1
        Me.gbPassword.TabStop = False
        Me.gbPassword.Text = "管理员密码"
        '
        'labOldPassword
        '
        Me.labOldPassword.AutoSize = True
        Me.labOldPassword.Location = New System.Drawing.Point(10, 24)
        Me.labOldPassword.Name = "labOldPassword"
        Me.labOldPassword.Size = New System.Drawing.Size(53, 12)
        Me.labOldPassword.TabIndex = 0
        Me.labOldPassword.Text = "原密码："
        '
        'tbOldPassword
        '
        Me.tbOldPassword.InputType = QQ登录器.PasswordTextBox.InputTypes.Hash
        Me.tbOldPassword.Location = New System.Drawing.Point(93, 20)
        Me.tbOldPassword.Name = "tbOldPassword"
        Me.tbOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbOldPassword.Size = New System.Drawing.Size(257, 21)
        Me.tbOldPassword.TabIndex = 1
        '
        'labNewPassword
        '
        Me.labNewPassword.AutoSize = True
        Me.labNewPassword.Location = New System.Drawing.Point(10, 53)
        Me.labNewPassword.Name = "labNewPassword"
        Me.labNewPassword.Size = New System.Drawing.Size(53, 12)
        Me.labNewPassword.TabIndex = 2
        Me.labNewPassword.Text = "新密码："
        '
        'tbNewPassword
        '
        Me.tbNewPassword.InputType = QQ登录器.PasswordTextBox.InputTypes.Hash
        Me.tbNewPassword.Location = New System.Drawing.Point(93, 49)
        Me.tbNewPassword.Name = "tbNewPassword"
        Me.tbNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbNewPassword.Size = New System.Drawing.Size(257, 21)
        Me.tbNewPassword.TabIndex = 3
        '
        'labNewPasswordAgain
        '
        Me.labNewPasswordAgain.AutoSize = True
        Me.labNewPasswordAgain.Location = New System.Drawing.Point(10, 82)
        Me.labNewPasswordAgain.Name = "labNewPasswordAgain"
        Me.labNewPasswordAgain.Size = New System.Drawing.Size(77, 12)
        Me.labNewPasswordAgain.TabIndex = 4
        Me.labNewPasswordAgain.Text = "确认新密码："
        '
        'tbNewPasswordAgain
        '
        Me.tbNewPasswordAgain.InputType = QQ登录器.PasswordTextBox.InputTypes.Hash
        Me.tbNewPasswordAgain.Location = New System.Drawing.Point(93, 78)
        Me.tbNewPasswordAgain.Name = "tbNewPasswordAgain"
        Me.tbNewPasswordAgain.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbNewPasswordAgain.Size = New System.Drawing.Size(257, 21)
        Me.tbNewPasswordAgain.TabIndex = 5
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.btnCancel)
        Me.panBottom.Controls.Add(Me.btnOK)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 226)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(384, 40)
        Me.panBottom.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(297, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(216, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 266)
        Me.Controls.Add(Me.tabPages)
        Me.Controls.Add(Me.panBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选项"
        Me.tabPages.ResumeLayout(False)
        Me.tpGeneric.ResumeLayout(False)
        Me.tpGeneric.PerformLayout()
        Me.gbQQClient.ResumeLayout(False)
        Me.gbQQClient.PerformLayout()
        Me.tpSecurity.ResumeLayout(False)
        Me.gbPassword.ResumeLayout(False)
        Me.gbPassword.PerformLayout()
        Me.panBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tpSecurity As System.Windows.Forms.TabPage
    Friend WithEvents labSecurityPrompt As System.Windows.Forms.Label
    Friend WithEvents gbPassword As System.Windows.Forms.GroupBox
    Friend WithEvents tbNewPasswordAgain As PasswordTextBox
    Friend WithEvents tbNewPassword As PasswordTextBox
    Friend WithEvents tbOldPassword As PasswordTextBox
    Friend WithEvents labNewPasswordAgain As System.Windows.Forms.Label
    Friend WithEvents labNewPassword As System.Windows.Forms.Label
    Friend WithEvents labOldPassword As System.Windows.Forms.Label
    Friend WithEvents tpGeneric As System.Windows.Forms.TabPage
    Friend WithEvents gbQQClient As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents tbPath As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoExitPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnabledSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoExit As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents tabPages As System.Windows.Forms.TabControl
    Friend WithEvents labPath As System.Windows.Forms.Label
    Friend WithEvents btnAutoDetect As System.Windows.Forms.Button
    Friend WithEvents cbSupports As System.Windows.Forms.ComboBox
    Friend WithEvents labSupports As System.Windows.Forms.Label
End Class
