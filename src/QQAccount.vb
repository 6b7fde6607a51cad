' Holds one QQ account's login details, online status, and links to its running client process and
' main window. Close hands the shutdown to a background thread, which closes the window, waits for
' the process to exit and otherwise ends it.
Imports System.Threading

Friend Class QQAccount
    Public Property Number As String
    Public Property Password As String
    Public Property NickName As String
    Public Property Status As QQOnlineStatus
    Public Property Remark As String
    Public Property LastLoginTime As String

    Public Property Process As System.Diagnostics.Process

    Public Property MainWindow As QQMainWindow

    Public Function CloneWithStatus(ByVal newStatus As QQOnlineStatus) As QQAccount
        ' Shallow copy: the clone shares Process and MainWindow with this entry, but not a close
        ' running on it.
        Dim Result = DirectCast(Me.MemberwiseClone, QQAccount)
        Result.Status = newStatus
        Result.closeThread = Nothing
        Return Result
    End Function

    ''' <summary>
    ''' Only Number is compared, so a clone made with another status still equals its source.
    ''' </summary>
    Public Overloads Function Equals(ByVal other As QQAccount) As Boolean
        Return Me.Number = other.Number
    End Function

    Public Sub Close()
        ' A non-Nothing closeThread means a close is already running; repeat calls do nothing
        ' until CloseThreadProc clears the field.
        If closeThread Is Nothing Then
            closeThread = New Thread(AddressOf CloseThreadProc)
            closeThread.Start()
        End If
    End Sub

    Public Shared Sub Close(ByVal account As QQAccount)
        account.Close()
    End Sub

    Private Sub CloseThreadProc()
        CloseWithWaiting(Me.Process, Me.MainWindow)
        closeThread = Nothing
    End Sub

    ''' <summary>
    ''' 关闭主窗口并等待客户端退出；到时仍未退出则结束它
    ''' </summary>
    Private Shared Sub CloseWithWaiting(ByVal process As Process, ByVal mainWindow As QQMainWindow)
        If process Is Nothing OrElse process.HasExited Then Return
        If mainWindow IsNot Nothing Then mainWindow.Close()
        ' Allows 5000 ms for exit after the close request, then kills the process.
        If Not process.WaitForExit(5000) Then process.Kill()
    End Sub

    Private closeThread As Thread
End Class
