''' <summary>
''' Throttles the closing of main windows. Enqueue adds a window to a waiting list and starts a 500
''' ms timer. On each tick, if fewer than MaxCloseCount windows are closing, one waiting window
''' moves to the closing list and Close is called on it. Each tick also drops at most one window
''' whose Closed reports true. The timer stops once both shared lists are empty.
''' </summary>
Class QQCloseManager

    ''' <summary>
    ''' 同时关闭数量的最大值
    ''' </summary>
    Public Shared ReadOnly MaxCloseCount As Integer = 4

    ''' <summary>
    ''' 正在关闭队列
    ''' </summary>
    Private Shared _current As New List(Of QQMainWindow)

    ''' <summary>
    ''' 等待队列
    ''' </summary>
    Private Shared _queue As New List(Of QQMainWindow)

    ''' <summary>
    ''' 定时器
    ''' </summary>
    Private Shared WithEvents _timer As New Timer With {
        .Interval = 500
    }

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 将主窗口加入等待队列
    ''' </summary>
    ''' <param name="mainWindow"></param>
    Public Shared Sub Enqueue(mainWindow As QQMainWindow)
        ' Checking both lists keeps a window from being queued or closed twice.
        If Not (_queue.Contains(mainWindow) OrElse _current.Contains(mainWindow)) Then
            _queue.Add(mainWindow)
        End If
        _timer.Start()
    End Sub

    Private Shared Sub TickEventHandler(sender As Object, e As EventArgs) Handles _timer.Tick

        '当队列中不存在任何主窗口时，关闭定时器并返回
        If _queue.Count = 0 AndAlso _current.Count = 0 Then
            _timer.Stop()
            Return
        End If

        Dim mainWindow As QQMainWindow

        '检查是否可以关闭新的窗口
        If _queue.Count > 0 AndAlso _current.Count < MaxCloseCount Then
            '开始关闭新的窗口
            mainWindow = _queue(0)
            _queue.Remove(mainWindow)
            _current.Add(mainWindow)
            mainWindow.Close()
        End If

        '检查正在关闭的窗口是否关闭完成
        For Each mainWindow In _current
            If mainWindow.Closed Then
                _current.Remove(mainWindow)
                ' Returning right after Remove avoids changing _current while it is being
                ' enumerated.
                Return
            End If
        Next
    End Sub

End Class
