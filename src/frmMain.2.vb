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

#Region "小色块对话框的背景颜色调整代码"
    Private Sub PaintItemBackgroundColor()
    End Sub

    Private Sub PaintItemBackgroundColor(ByVal index As Integer)
    End Sub

    Private Function AllOnline(ByVal selectedItems As SelectedListViewItemCollection) As Boolean
        Return True
    End Function

    Private Function HaveOnline(ByVal selectedItems As SelectedListViewItemCollection) As Boolean
        Return True
    End Function
#End Region

#Region "登录函数和事件函数"
    Private Sub LoginManager_BeginLogin(ByVal sender As Object, ByVal e As BeginLoginEventArgs)
    End Sub
    Private Sub LoginManager_EndLogin(ByVal sender As Object, ByVal e As EndLoginEventArgs)
    End Sub
    Private Function GetResultString(ByVal result As QQLoginResult) As String
        Return ""
    End Function
    Private Sub LoginManager_QueueEmpty(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

#Region "FormEvents"

    ''' <summary>
    ''' 关闭程序所有窗体
    ''' </summary>
    Public Shared Sub CloseForms()
        For Each openForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            openForm.Close()
        Next
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

#Region "FileMenuEvents"
    Private Sub mnuFile_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub LoginAccount_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub mnuLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub cmLoginAccountAsStatus_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub btnLoginAccount_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

    End Sub
    Private Sub btnLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub btnLoginAccount_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmLoginAccount_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    Private Sub LoginAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub LoginAccountAsStatus_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub LoginSelectedAccounts(ByVal showPrompt As Boolean)
    End Sub
    Public Sub LoginSelectedAccountsWithStatus(ByVal status As QQOnlineStatus, ByVal showPrompt As Boolean)
    End Sub

    Private Sub CloseAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

#Region "模式菜单事件"
    Private Sub mnuImportAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub mnuExportAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub CreateShortcuts_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

#End Region

#Region "退出菜单事件"
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

#Region "快捷菜单事件"
    Private Sub cmAccounts_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)
    End Sub

    Private Sub mnuEdit_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub AddAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


    Private Sub DeleteAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

#Region "贴图菜单事件"


    Private Sub EditAccount_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


#End Region

#Region "位置菜单事件"

    Private Sub MoveUp_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub MoveDown_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

#End Region

#Region "选择菜单事件"
    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub mnuSelectInverted_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
#End Region

End Class
