''' <summary>
''' Carries login progress for accounts and keeps pending accounts in order. BeginLoginEventArgs and
''' EndLoginEventArgs wrap an account, and for the end event its result, as read-only values fixed
''' at construction. AccountLoginInfo holds per-account options. AccountQueue keeps a first-in,
''' first-out list of account and option pairs, and every member locks that same list. Each call
''' takes the lock on its own, so a Contains check followed by Enqueue is two separate steps, and
''' another thread may act between them.
''' </summary>
Friend Class BeginLoginEventArgs
    Inherits EventArgs
    Public Sub New(ByVal account As QQAccount)
        _account = account
    End Sub
    Private _account As QQAccount
    Public ReadOnly Property Account() As QQAccount
        Get
            Return _account
        End Get
    End Property
End Class
Friend Class EndLoginEventArgs
    Inherits EventArgs
    Public Sub New(ByVal account As QQAccount, ByVal result As QQLoginResult)
        _account = account
        _result = result
    End Sub
    Private _account As QQAccount
    Private _result As QQLoginResult
    Public ReadOnly Property Account() As QQAccount
        Get
            Return _account
        End Get
    End Property
    Public ReadOnly Property Result() As QQLoginResult
        Get
            Return _result
        End Get
    End Property
End Class
''' <summary>
''' Enqueue sets only HideAfterLogin, so LoginRetryCount starts at 0 for every queued account.
''' </summary>
Friend Class AccountLoginInfo
    Public Property HideAfterLogin() As Boolean
    Public Property LoginRetryCount() As Integer
End Class
''' <summary>
''' 帐户登录队列
''' </summary>
''' <remarks>
''' 线程安全
''' </remarks>
Friend Class AccountQueue
    ''' <summary>
    ''' The list itself is the lock object; index 0 is the head of the queue and Add appends at the
    ''' tail.
    ''' </summary>
    Private _accounts As New List(Of KeyValuePair(Of QQAccount, AccountLoginInfo))
    ''' <summary>
    ''' 获取队列中帐户的个数
    ''' </summary>
    ''' <returns>
    ''' 队列中帐户的个数
    ''' </returns>
    Public ReadOnly Property Count() As Integer
        Get
            SyncLock Me._accounts
                Return Me._accounts.Count
            End SyncLock
        End Get
    End Property
    ''' <summary>
    ''' 清空队列
    ''' </summary>
    Public Sub Clear()
        SyncLock Me._accounts
            Me._accounts.Clear()
        End SyncLock
    End Sub
    ''' <summary>
    ''' 判断队列中是否已经存在具有指定帐号串的帐户
    ''' </summary>
    ''' <param name="account">
    ''' 要检索的帐号串
    ''' </param>
    ''' <returns>
    ''' 队列是否已包含该帐户
    ''' </returns>
    Public Function Contains(ByVal account As QQAccount) As Boolean
        SyncLock Me._accounts
            ' Equals is called on the argument, so account must not be Nothing.
            Return Me._accounts.Exists(
                    Function(item) account.Equals(item.Key))
        End SyncLock
    End Function
    ''' <summary>
    ''' 将帐户添加到队列尾部
    ''' </summary>
    ''' <param name="account">
    ''' 要添加的帐户
    ''' </param>
    Public Sub Enqueue(ByVal account As QQAccount, ByVal hideAfterLogin As Boolean)
        SyncLock Me._accounts
            ' No duplicate check is made, so the same account can be queued twice unless the
            ' caller tests Contains first.
            Me._accounts.Add(
                New KeyValuePair(Of QQAccount, AccountLoginInfo)(account,
                                                                 New AccountLoginInfo With {.HideAfterLogin = hideAfterLogin}))
        End SyncLock
    End Sub
    ''' <summary>
    ''' 移除并返回队列头部的帐户
    ''' </summary>
    ''' <returns>
    ''' 从队列头部删除并返回的帐户
    ''' </returns>
    Public Function Dequeue() As KeyValuePair(Of QQAccount, AccountLoginInfo)
        Dim account As KeyValuePair(Of QQAccount, AccountLoginInfo)
        SyncLock Me._accounts
            If (Me._accounts.Count = 0) Then
                ' Assigning Nothing to the structure gives a default pair whose Key and Value are
                ' both Nothing, so an empty queue is signalled by that rather than by an
                ' exception.
                account = Nothing
            Else
                account = Me._accounts.Item(0)
                ' RemoveAt(0) shifts every remaining entry down one place, so each dequeue costs
                ' time in proportion to the queue length; the head is copied before it is removed.
                Me._accounts.RemoveAt(0)
            End If
        End SyncLock
        Return account
    End Function
    ''' <summary>
    ''' 获取队列头部的帐户
    ''' </summary>
    ''' <returns>
    ''' 队列头部的帐户
    ''' </returns>
    Public Function Peek() As KeyValuePair(Of QQAccount, AccountLoginInfo)
        SyncLock Me._accounts
            If (Me._accounts.Count = 0) Then
                ' Gives the same empty result as Dequeue, but the head stays in the queue.
                Return Nothing
            Else
                Return Me._accounts.Item(0)
            End If
        End SyncLock
    End Function
End Class
