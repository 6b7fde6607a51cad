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
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    End Sub

    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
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
    Friend WithEvents mnuCreateShortcuts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditSeparator1 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents cmLoginAccountAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDefaultStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmStatusSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmQMe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAway As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmBusy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMute As System.Windows.Forms.ToolStripMenuItem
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
    Private Const ICON_ERROR_REVERSE As String = "LoginErrorReverse"
    ''' <summary>
    ''' Each pair names the two states of one indicator, topmost on or off and online or offline, so
    ''' a new state needs its own constant.
    ''' </summary>
    Private Const ICON_TOPMOST As String = "TopMostON"
    Private Const ICON_NOT_TOPMOST As String = "TopMostOFF"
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
