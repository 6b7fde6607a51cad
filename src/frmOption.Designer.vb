<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
