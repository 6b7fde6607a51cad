<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.labFile = New System.Windows.Forms.Label()
        Me.tbFile = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.gbFormat = New System.Windows.Forms.GroupBox()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.lbFormat = New System.Windows.Forms.ListBox()
        Me.cbSeparator = New System.Windows.Forms.ComboBox()
        Me.labSeparator = New System.Windows.Forms.Label()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmInsert = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNickName = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmInsertSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmPlaceholder = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmRemark = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbFormat.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.cmInsert.SuspendLayout()
        Me.SuspendLayout()
        '
        'labFile
        '
        Me.labFile.Location = New System.Drawing.Point(12, 9)
        Me.labFile.Name = "labFile"
        Me.labFile.Size = New System.Drawing.Size(85, 16)
        Me.labFile.TabIndex = 0
        Me.labFile.Text = "导入文件名:"
        Me.labFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbFile
        '
        Me.tbFile.Location = New System.Drawing.Point(103, 7)
        Me.tbFile.Name = "tbFile"
        Me.tbFile.Size = New System.Drawing.Size(343, 21)
        Me.tbFile.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(451, 7)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 21)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "浏览(&B)"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'gbFormat
        '
        Me.gbFormat.Controls.Add(Me.btnMoveUp)
        Me.gbFormat.Controls.Add(Me.lbFormat)
        Me.gbFormat.Controls.Add(Me.cbSeparator)
        Me.gbFormat.Controls.Add(Me.labSeparator)
        Me.gbFormat.Controls.Add(Me.btnRemove)
        Me.gbFormat.Controls.Add(Me.btnInsert)
        Me.gbFormat.Controls.Add(Me.btnMoveDown)
        Me.gbFormat.Location = New System.Drawing.Point(13, 46)
        Me.gbFormat.Name = "gbFormat"
        Me.gbFormat.Size = New System.Drawing.Size(513, 362)
        Me.gbFormat.TabIndex = 3
        Me.gbFormat.TabStop = False
        Me.gbFormat.Text = "文件格式设置"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Enabled = False
        Me.btnMoveUp.Location = New System.Drawing.Point(432, 47)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(75, 21)
        Me.btnMoveUp.TabIndex = 5
        Me.btnMoveUp.Text = "上移(&U)"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'lbFormat
        '
        Me.lbFormat.FormattingEnabled = True
        Me.lbFormat.HorizontalScrollbar = True
        Me.lbFormat.IntegralHeight = False
        Me.lbFormat.ItemHeight = 12
        Me.lbFormat.Location = New System.Drawing.Point(16, 74)
        Me.lbFormat.Name = "lbFormat"
        Me.lbFormat.ScrollAlwaysVisible = True
        Me.lbFormat.Size = New System.Drawing.Size(410, 274)
        Me.lbFormat.TabIndex = 4
        '
        'cbSeparator
        '
        Me.cbSeparator.FormattingEnabled = True
        Me.cbSeparator.Items.AddRange(New Object() {"TAB 制表符", "空格", "分号", "逗号", "前斜杠(/)", "反斜杠(\)", "单竖杠(|)", "冒号", "分隔线(-)", "下划线"})
        Me.cbSeparator.Location = New System.Drawing.Point(127, 11)
        Me.cbSeparator.Name = "cbSeparator"
        Me.cbSeparator.Size = New System.Drawing.Size(162, 20)
        Me.cbSeparator.TabIndex = 3
        '
        'labSeparator
        '
        Me.labSeparator.AutoSize = True
        Me.labSeparator.Location = New System.Drawing.Point(17, 14)
        Me.labSeparator.Name = "labSeparator"
        Me.labSeparator.Size = New System.Drawing.Size(71, 12)
        Me.labSeparator.TabIndex = 2
        Me.labSeparator.Text = "分隔符号 >"
        Me.labSeparator.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Location = New System.Drawing.Point(432, 163)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 21)
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "移除(&R)"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(432, 11)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(75, 21)
        Me.btnInsert.TabIndex = 1
        Me.btnInsert.Text = "插入(&I)"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Enabled = False
        Me.btnMoveDown.Location = New System.Drawing.Point(432, 74)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(75, 21)
        Me.btnMoveDown.TabIndex = 6
        Me.btnMoveDown.Text = "下移(&D)"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.btnOK)
        Me.panBottom.Controls.Add(Me.btnCancel)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 423)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(539, 38)
        Me.panBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(280, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 21)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "确定(&O)"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(375, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 21)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消(&C)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmInsert
        '
        Me.cmInsert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNickName, Me.cmStatus, Me.cmInsertSeparator1, Me.cmPlaceholder, Me.cmRemark})
        Me.cmInsert.Name = "cmInsert"
        Me.cmInsert.Size = New System.Drawing.Size(179, 98)
        '
        'cmNickName
        '
        Me.cmNickName.Name = "cmNickName"
        Me.cmNickName.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.cmNickName.Size = New System.Drawing.Size(178, 22)
        Me.cmNickName.Text = "昵称"
        '
        'cmStatus
        '
        Me.cmStatus.Name = "cmStatus"
        Me.cmStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.cmStatus.Size = New System.Drawing.Size(178, 22)
        Me.cmStatus.Text = "状态"
        '
        'cmInsertSeparator1
        '
        Me.cmInsertSeparator1.Name = "cmInsertSeparator1"
        Me.cmInsertSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'cmPlaceholder
        '
        Me.cmPlaceholder.Enabled = False
        Me.cmPlaceholder.Name = "cmPlaceholder"
        Me.cmPlaceholder.Size = New System.Drawing.Size(178, 22)
        Me.cmPlaceholder.Text = "<请选择一节点>"
        '
        'cmRemark
        '
        Me.cmRemark.Name = "cmRemark"
        Me.cmRemark.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.cmRemark.Size = New System.Drawing.Size(178, 22)
        Me.cmRemark.Text = "备注"
        '
        'frmImport
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(539, 461)
        Me.Controls.Add(Me.gbFormat)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.tbFile)
        Me.Controls.Add(Me.labFile)
        Me.Controls.Add(Me.panBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "导入化名"
        Me.gbFormat.ResumeLayout(False)
        Me.gbFormat.PerformLayout()
        Me.panBottom.ResumeLayout(False)
        Me.cmInsert.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labFile As System.Windows.Forms.Label
    Friend WithEvents tbFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents gbFormat As System.Windows.Forms.GroupBox
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents lbFormat As System.Windows.Forms.ListBox
    Friend WithEvents cbSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents labSeparator As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmInsert As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmNickName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmInsertSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmPlaceholder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmRemark As System.Windows.Forms.ToolStripMenuItem
End Class
