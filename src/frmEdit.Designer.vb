<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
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
    '可以用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.labAccount = New System.Windows.Forms.Label()
        Me.tbAccount = New System.Windows.Forms.TextBox()
        Me.labPassword = New System.Windows.Forms.Label()
        Me.tbPassword = New QQ登录器.PasswordTextBox()
        Me.labNickName = New System.Windows.Forms.Label()
        Me.tbNickName = New System.Windows.Forms.TextBox()
        Me.labStatus = New System.Windows.Forms.Label()
        Me.cbStatus = New System.Windows.Forms.ComboBox()
        Me.labRemark = New System.Windows.Forms.Label()
        Me.tbRemark = New System.Windows.Forms.TextBox()
        Me.lnkCancelAll = New System.Windows.Forms.LinkLabel()
        Me.panBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.btnOK)
        Me.panBottom.Controls.Add(Me.btnCancel)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 176)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(284, 40)
        Me.panBottom.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(116, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(197, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'labAccount
        '
        Me.labAccount.AutoSize = True
        Me.labAccount.Location = New System.Drawing.Point(12, 18)
        Me.labAccount.Name = "labAccount"
        Me.labAccount.Size = New System.Drawing.Size(41, 12)
        Me.labAccount.TabIndex = 0
        Me.labAccount.Text = "帐号："
        '
        'tbAccount
        '
        Me.tbAccount.Location = New System.Drawing.Point(59, 15)
        Me.tbAccount.Name = "tbAccount"
        Me.tbAccount.Size = New System.Drawing.Size(213, 21)
        Me.tbAccount.TabIndex = 1
        '
        'labPassword
        '
        Me.labPassword.AutoSize = True
        Me.labPassword.Location = New System.Drawing.Point(12, 46)
        Me.labPassword.Name = "labPassword"
        Me.labPassword.Size = New System.Drawing.Size(41, 12)
        Me.labPassword.TabIndex = 2
        Me.labPassword.Text = "密码："
        '
        'tbPassword
        '
        Me.tbPassword.InputType = QQ登录器.PasswordTextBox.InputTypes.Hash
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Location = New System.Drawing.Point(59, 43)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(213, 21)
        Me.tbPassword.TabIndex = 3
        '
        'labNickName
        '
        Me.labNickName.AutoSize = True
        Me.labNickName.Location = New System.Drawing.Point(12, 74)
        Me.labNickName.Name = "labNickName"
        Me.labNickName.Size = New System.Drawing.Size(41, 12)
        Me.labNickName.TabIndex = 4
        Me.labNickName.Text = "昵称："
        '
        'tbNickName
        '
        Me.tbNickName.Location = New System.Drawing.Point(59, 71)
        Me.tbNickName.Name = "tbNickName"
        Me.tbNickName.Size = New System.Drawing.Size(213, 21)
        Me.tbNickName.TabIndex = 5
        '
        'labStatus
        '
        Me.labStatus.AutoSize = True
        Me.labStatus.Location = New System.Drawing.Point(12, 102)
        Me.labStatus.Name = "labStatus"
        Me.labStatus.Size = New System.Drawing.Size(41, 12)
        Me.labStatus.TabIndex = 6
        Me.labStatus.Text = "状态："
        '
        'cbStatus
        '
        Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatus.Location = New System.Drawing.Point(59, 99)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(213, 21)
        Me.cbStatus.TabIndex = 7
        '
        'labRemark
        '
        Me.labRemark.AutoSize = True
        Me.labRemark.Location = New System.Drawing.Point(12, 130)
        Me.labRemark.Name = "labRemark"
        Me.labRemark.Size = New System.Drawing.Size(41, 12)
        Me.labRemark.TabIndex = 8
        Me.labRemark.Text = "备注："
        '
        'tbRemark
        '
        Me.tbRemark.Location = New System.Drawing.Point(59, 127)
        Me.tbRemark.Name = "tbRemark"
        Me.tbRemark.Size = New System.Drawing.Size(213, 21)
        Me.tbRemark.TabIndex = 9
        '
        'lnkCancelAll
        '
        Me.lnkCancelAll.AutoSize = True
        Me.lnkCancelAll.Location = New System.Drawing.Point(57, 157)
        Me.lnkCancelAll.Name = "lnkCancelAll"
        Me.lnkCancelAll.Size = New System.Drawing.Size(53, 12)
        Me.lnkCancelAll.TabIndex = 10
        Me.lnkCancelAll.TabStop = True
        Me.lnkCancelAll.Text = "全部清除"
        '
        'frmEdit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(284, 216)
        Me.Controls.Add(Me.labAccount)
        Me.Controls.Add(Me.tbAccount)
        Me.Controls.Add(Me.labPassword)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.labNickName)
        Me.Controls.Add(Me.tbNickName)
        Me.Controls.Add(Me.labStatus)
        Me.Controls.Add(Me.cbStatus)
        Me.Controls.Add(Me.labRemark)
        Me.Controls.Add(Me.tbRemark)
        Me.Controls.Add(Me.lnkCancelAll)
        Me.Controls.Add(Me.panBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "帐号"
        Me.panBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbRemark As System.Windows.Forms.TextBox
    Friend WithEvents cbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents tbPassword As QQ登录器.PasswordTextBox
    Friend WithEvents tbNickName As System.Windows.Forms.TextBox
    Friend WithEvents tbAccount As System.Windows.Forms.TextBox
    Friend WithEvents labRemark As System.Windows.Forms.Label
    Friend WithEvents labStatus As System.Windows.Forms.Label
    Friend WithEvents labNickName As System.Windows.Forms.Label
    Friend WithEvents labPassword As System.Windows.Forms.Label
    Friend WithEvents labAccount As System.Windows.Forms.Label
    Friend WithEvents lnkCancelAll As System.Windows.Forms.LinkLabel
End Class
