''' <summary>
''' 客户端的主窗口：登录后保存在 QQAccount.MainWindow 中，关闭它即让客户端退出。
''' </summary>
Class QQMainWindow

    ''' <summary>
    ''' The client process from LoginAccount; Close and Closed both read it, so it must not be
    ''' Nothing.
    ''' </summary>
    Private _process As Process

    Public Sub New(ByVal process As Process)
        _process = process
    End Sub

    ''' <summary>
    ''' 请求关闭主窗口
    ''' </summary>
    Public Sub Close()
        Try
            ' CloseMainWindow returns False when there is no main window to send a close message
            ' to; only then is the process killed, otherwise shutting down is left to the client.
            If Not _process.HasExited AndAlso Not _process.CloseMainWindow() Then
                '没有可关闭的窗口时，直接结束客户端
                _process.Kill()
            End If
        Catch ex As InvalidOperationException
            '进程已经结束
        End Try
    End Sub

    ''' <summary>
    ''' 获取一个值，指示主窗口是否已经关闭
    ''' </summary>
    Public ReadOnly Property Closed As Boolean
        Get
            Return _process.HasExited
        End Get
    End Property

End Class
