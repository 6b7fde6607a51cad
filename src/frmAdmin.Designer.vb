<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmin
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
        Me.panTop = New System.Windows.Forms.Panel()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.pbLogon = New System.Windows.Forms.PictureBox()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pbKey = New System.Windows.Forms.PictureBox()
        Me.labPassword = New System.Windows.Forms.Label()
        Me.tbPassword = New QQ登录器.PasswordTextBox()
        Me.panTop.SuspendLayout()
        CType(Me.pbLogon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBottom.SuspendLayout()
        CType(Me.pbKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panTop
        '
        Me.panTop.BackColor = System.Drawing.Color.White
        Me.panTop.Controls.Add(Me.labTitle)
        Me.panTop.Controls.Add(Me.pbLogon)
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(320, 56)
        Me.panTop.TabIndex = 0
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.Location = New System.Drawing.Point(64, 20)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(113, 12)
        Me.labTitle.TabIndex = 1
        Me.labTitle.Text = "请输入管理员密码"
        '
        'pbLogon
        '
        Me.pbLogon.Location = New System.Drawing.Point(12, 8)
        Me.pbLogon.Name = "pbLogon"
        Me.pbLogon.Size = New System.Drawing.Size(40, 40)
        Me.pbLogon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogon.TabIndex = 0
        Me.pbLogon.TabStop = False
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.btnCancel)
        Me.panBottom.Controls.Add(Me.btnOK)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 106)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(320, 40)
        Me.panBottom.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(233, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(152, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "确定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pbKey
        '
        Me.pbKey.Location = New System.Drawing.Point(12, 68)
        Me.pbKey.Name = "pbKey"
        Me.pbKey.Size = New System.Drawing.Size(24, 24)
        Me.pbKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbKey.TabIndex = 4
        Me.pbKey.TabStop = False
        '
        'labPassword
        '
        Me.labPassword.AutoSize = True
        Me.labPassword.Location = New System.Drawing.Point(42, 75)
        Me.labPassword.Name = "labPassword"
        Me.labPassword.Size = New System.Drawing.Size(41, 12)
        Me.labPassword.TabIndex = 1
        Me.labPassword.Text = "密码："
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(89, 71)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(219, 21)
        Me.tbPassword.TabIndex = 2
        '
        'frmAdmin
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(320, 146)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.labPassword)
        Me.Controls.Add(Me.pbKey)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.panTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdmin"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "管理员验证"
        Me.panTop.ResumeLayout(False)
        Me.panTop.PerformLayout()
        CType(Me.pbLogon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBottom.ResumeLayout(False)
        CType(Me.pbKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents pbLogon As System.Windows.Forms.PictureBox
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pbKey As System.Windows.Forms.PictureBox
    Friend WithEvents labPassword As System.Windows.Forms.Label
    Friend WithEvents tbPassword As QQ登录器.PasswordTextBox
End Class
