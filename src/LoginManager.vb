''' <summary>
''' 登录管理器：依次启动客户端登录队列中的帐户，并在界面线程上报告每次登录。
''' </summary>
Friend Class LoginManager

    ''' <summary>
    ''' Shared by the caller's thread in Login and the worker thread in LoginThreadProc; both lock
    ''' on this object before touching it or _state.
    ''' </summary>
    Private _queue As New AccountQueue
    ''' <summary>
    ''' Login sets Starting and starts a worker only when this is Stopped, and the worker sets
    ''' Stopped under the same lock when it finds no account, so only one thread at a time takes
    ''' items from the queue.
    ''' </summary>
    Private _state As QQLoginManagerState
    Private _context As Threading.SynchronizationContext

    ''' <summary>
    ''' All three are raised through the captured context, so handlers run there after the worker
    ''' has moved on: BeginLogin before a client starts, EndLogin with its result, and QueueEmpty
    ''' once the queue has been drained.
    ''' </summary>
    Public Event BeginLogin As EventHandler(Of BeginLoginEventArgs)
    Public Event EndLogin As EventHandler(Of EndLoginEventArgs)
    Public Event QueueEmpty As EventHandler

    ''' <summary>
    ''' 客户端拒绝登录所用的最长时间（毫秒）：到时仍在运行的客户端即为登录成功
    ''' </summary>
    Public Property LoginWait As Integer = 3000

    ''' <summary>
    ''' 在创建它的线程（界面线程）上引发事件
    ''' </summary>
    Public Sub New()
        ' On a UI thread this is the form's context; without a current context, a plain
        ' SynchronizationContext queues the posted events to the thread pool instead.
        _context = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext)
    End Sub

    ''' <summary>
    ''' 登录队列
    ''' </summary>
    Public ReadOnly Property Queue As AccountQueue
        Get
            Return _queue
        End Get
    End Property

    ''' <summary>
    ''' 将帐户加入登录队列，并在需要时开始登录
    ''' </summary>
    Public Sub Login(ByVal account As QQAccount, ByVal hideAfterLogin As Boolean)
        SyncLock _queue
            ' Enqueue and the state check share one lock, so an account added while a worker is
            ' finishing is either taken by that worker or starts a new one.
            _queue.Enqueue(account, hideAfterLogin)
            If _state = QQLoginManagerState.Stopped Then
                _state = QQLoginManagerState.Starting
                ' A background thread does not keep the process alive after the UI exits.
                Dim thread As New Threading.Thread(AddressOf LoginThreadProc) With {.IsBackground = True}
                thread.Start()
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' 客户端的登录命令行参数
    ''' </summary>
    Public Shared Function GetLoginArguments(ByVal account As QQAccount) As String
        ' Example: number 12345 with a status of integer value 10 gives "/START QQUIN:12345
        ' PWDHASH:" followed by the stored Password, then " /STAT:10".
        Dim arguments As String = String.Format("/START QQUIN:{0} PWDHASH:{1}", account.Number, account.Password)
        ' None adds no /STAT switch; any other status is written as its integer value.
        If account.Status <> QQOnlineStatus.None Then arguments &= " /STAT:" & CInt(account.Status)
        Return arguments
    End Function

    Private Sub LoginThreadProc()
        Do
            Dim item As KeyValuePair(Of QQAccount, AccountLoginInfo)
            SyncLock _queue
                item = _queue.Dequeue()
                ' A pair with no account ends the loop; state becomes Stopped inside the same lock
                ' as this check.
                If item.Key Is Nothing Then
                    _state = QQLoginManagerState.Stopped
                    Exit Do
                End If
            End SyncLock
            _context.Post(Sub(account) RaiseEvent BeginLogin(Me, New BeginLoginEventArgs(DirectCast(account, QQAccount))), item.Key)
            ' Blocks this worker for up to LoginWait milliseconds per account, so clients start
            ' one after another.
            Dim result As QQLoginResult = LoginAccount(item.Key, item.Value)
            Dim args As New EndLoginEventArgs(item.Key, result)
            _context.Post(Sub(e) RaiseEvent EndLogin(Me, DirectCast(e, EndLoginEventArgs)), args)
        Loop
        ' Posted once per drained queue, after the lock has been released.
        _context.Post(Sub(state) RaiseEvent QueueEmpty(Me, EventArgs.Empty), Nothing)
    End Sub

    ''' <summary>
    ''' The outcome depends only on whether the client exits within LoginWait: with 3000, a client
    ''' still running after 3 seconds is Succeed, one that exits sooner is Closed, and a start that
    ''' throws one of the three listed exception types is Unexpected.
    ''' </summary>
    Private Function LoginAccount(ByVal account As QQAccount, ByVal info As AccountLoginInfo) As QQLoginResult
        Dim client As Process
        Try
            Dim startInfo As New ProcessStartInfo(Profile.ActualSettings.ClientPath, GetLoginArguments(account)) With {
                .UseShellExecute = False,
                .WindowStyle = If(info.HideAfterLogin, ProcessWindowStyle.Hidden, ProcessWindowStyle.Normal)
            }
            client = Process.Start(startInfo)
        Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is IO.IOException
            Return QQLoginResult.Unexpected
        End Try
        '客户端在等待时间内退出，即拒绝了登录
        If client.WaitForExit(LoginWait) Then Return QQLoginResult.Closed
        ' Set on the account object passed in, which for status logins is a copy; EndLogin in the
        ' main form copies them onto the listed account.
        account.Process = client
        account.MainWindow = New QQMainWindow(client)
        Return QQLoginResult.Succeed
    End Function

End Class
