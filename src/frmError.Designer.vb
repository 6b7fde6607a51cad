<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmError))
        Me.gbError = New System.Windows.Forms.GroupBox
        Me.lvError = New System.Windows.Forms.ListView
        Me.chNickName = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chAccount = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chErrorCode = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.panBottom = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ilSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.cmError = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmGotoAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmRetryLogin = New System.Windows.Forms.ToolStripMenuItem
        Me.cmErrorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmListClear = New System.Windows.Forms.ToolStripMenuItem
        Me.cmRemoveAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.cmErrorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.gbError.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.cmError.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbError
        '
        Me.gbError.Controls.Add(Me.lvError)
        Me.gbError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbError.Location = New System.Drawing.Point(0, 0)
        Me.gbError.Name = "gbError"
        Me.gbError.Padding = New System.Windows.Forms.Padding(3)
        Me.gbError.Size = New System.Drawing.Size(300, 161)
        Me.gbError.TabIndex = 0
        Me.gbError.TabStop = False
        '
        'lvError
        '
        Me.lvError.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chNickName, Me.chAccount, Me.chErrorCode})
        Me.lvError.ContextMenuStrip = Me.cmError
        Me.lvError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvError.FullRowSelect = True
        Me.lvError.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvError.Location = New System.Drawing.Point(3, 17)
        Me.lvError.Name = "lvError"
        Me.lvError.Size = New System.Drawing.Size(294, 141)
        Me.lvError.SmallImageList = Me.ilSmallIcons
        Me.lvError.TabIndex = 0
        Me.lvError.UseCompatibleStateImageBehavior = False
        Me.lvError.View = System.Windows.Forms.View.Details
        '
        'chNickName
        '
        Me.chNickName.Text = "昵称"
        Me.chNickName.Width = 95
        '
        'chAccount
        '
        Me.chAccount.Text = "帐号"
        Me.chAccount.Width = 90
        '
        'chErrorCode
        '
        Me.chErrorCode.Text = "登录结果"
        Me.chErrorCode.Width = 104
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.btnClose)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 161)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(300, 38)
        Me.panBottom.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(216, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "关闭(&C)"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ilSmallIcons
        '
        Me.ilSmallIcons.ImageStream = CType(resources.GetObject("ilSmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilSmallIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ilSmallIcons.Images.SetKeyName(0, "Sharp Online Account.ico")
        Me.ilSmallIcons.Images.SetKeyName(1, "Sharp User.ico")
        '
        'cmError
        '
        Me.cmError.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmGotoAccount, Me.cmRetryLogin, Me.cmErrorSeparator1, Me.cmListClear, Me.cmRemoveAccount, Me.cmErrorSeparator2})
        Me.cmError.Name = "cmError"
        Me.cmError.ShowImageMargin = False
        Me.cmError.Size = New System.Drawing.Size(94, 126)
        '
        'cmGotoAccount
        '
        Me.cmGotoAccount.Name = "cmGotoAccount"
        Me.cmGotoAccount.Size = New System.Drawing.Size(93, 22)
        Me.cmGotoAccount.Text = "转到            "
        '
        'cmRetryLogin
        '
        Me.cmRetryLogin.Name = "cmRetryLogin"
        Me.cmRetryLogin.Size = New System.Drawing.Size(93, 22)
        Me.cmRetryLogin.Text = "重新登录"
        '
        'cmErrorSeparator1
        '
        Me.cmErrorSeparator1.Name = "cmErrorSeparator1"
        Me.cmErrorSeparator1.Size = New System.Drawing.Size(90, 6)
        '
        'cmListClear
        '
        Me.cmListClear.Name = "cmListClear"
        Me.cmListClear.Size = New System.Drawing.Size(93, 22)
        Me.cmListClear.Text = "清除列表"
        '
        'cmRemoveAccount
        '
        Me.cmRemoveAccount.Name = "cmRemoveAccount"
        Me.cmRemoveAccount.Size = New System.Drawing.Size(93, 22)
        Me.cmRemoveAccount.Text = "移除帐号"
        '
        'cmErrorSeparator2
        '
        Me.cmErrorSeparator2.Name = "cmErrorSeparator2"
        Me.cmErrorSeparator2.Size = New System.Drawing.Size(90, 6)
        '
        'frmError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 199)
        Me.Controls.Add(Me.gbError)
        Me.Controls.Add(Me.panBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmError"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "错误信息"
        Me.gbError.ResumeLayout(False)
        Me.panBottom.ResumeLayout(False)
        Me.cmError.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbError As System.Windows.Forms.GroupBox
    Friend WithEvents lvError As System.Windows.Forms.ListView
    Friend WithEvents chNickName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chAccount As System.Windows.Forms.ColumnHeader
    Friend WithEvents chErrorCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ilSmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents cmError As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmGotoAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmRetryLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmErrorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmListClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmRemoveAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmErrorSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
