<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        System.Windows.Forms.Application.DoEvents()
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessage))
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.ilIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.labText = New System.Windows.Forms.Label()
        Me.btnButton1 = New System.Windows.Forms.Button()
        Me.btnButton2 = New System.Windows.Forms.Button()
        DirectCast(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbIcon
        '
        Me.pbIcon.Location = New System.Drawing.Point(10, 10)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(32, 32)
        Me.pbIcon.TabIndex = 0
        Me.pbIcon.TabStop = False
        '
        'ilIcons
        '
        Me.ilIcons.ImageStream = CType(resources.GetObject("ilIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcons.TransparentColor = System.Drawing.Color.Magenta
        Me.ilIcons.Images.SetKeyName(0, "")
        Me.ilIcons.Images.SetKeyName(1, "")
        Me.ilIcons.Images.SetKeyName(2, "")
        Me.ilIcons.Images.SetKeyName(3, "")
        Me.ilIcons.Images.SetKeyName(4, "")
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.labText)
        Me.panBottom.Controls.Add(Me.btnButton1)
        Me.panBottom.Controls.Add(Me.btnButton2)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Location = New System.Drawing.Point(0, 52)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(290, 37)
        Me.panBottom.TabIndex = 1
        '
        'labText
        '
        Me.labText.AutoSize = True
        Me.labText.Location = New System.Drawing.Point(42, 10)
        Me.labText.Name = "labText"
        Me.labText.Size = New System.Drawing.Size(41, 12)
        Me.labText.TabIndex = 1
        Me.labText.Text = "Label2"
        '
        'btnButton1
        '
        Me.btnButton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnButton1.Location = New System.Drawing.Point(126, 5)
        Me.btnButton1.Name = "btnButton1"
        Me.btnButton1.Size = New System.Drawing.Size(75, 25)
        Me.btnButton1.TabIndex = 0
        Me.btnButton1.Text = "确定"
        Me.btnButton1.UseVisualStyleBackColor = True
        '
        'btnButton2
        '
        Me.btnButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnButton2.Location = New System.Drawing.Point(206, 5)
        Me.btnButton2.Name = "btnButton2"
        Me.btnButton2.Size = New System.Drawing.Size(75, 25)
        Me.btnButton2.TabIndex = 0
        Me.btnButton2.Text = "取消"
        Me.btnButton2.UseVisualStyleBackColor = True
        '
        'frmMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 89)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.pbIcon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "提示"
        DirectCast(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panBottom.ResumeLayout(False)
        Me.panBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ilIcons As System.Windows.Forms.ImageList
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents labText As System.Windows.Forms.Label
    Friend WithEvents btnButton1 As System.Windows.Forms.Button
    Friend WithEvents btnButton2 As System.Windows.Forms.Button
End Class
