''' <summary>
''' 配置文件：按列表顺序保存的帐户和选项设置，通过 StorageStream 保存在一个文件中。
''' </summary>
Friend Class Profile

    ''' <summary>
    ''' Cache behind ActualSettings; Nothing until the first read or an explicit set.
    ''' </summary>
    Private Shared _actualSettings As Profile

    ''' <summary>
    ''' 配置文件的路径
    ''' </summary>
    Public Shared Property FileName As String = IO.Path.Combine(Application.StartupPath, "Profile.dat")

    ''' <summary>
    ''' 获取或设置已载入的配置；第一次读取时从 FileName 载入
    ''' </summary>
    Public Shared Property ActualSettings As Profile
        Get
            ' Loaded lazily on first read; setting Nothing makes the next read load FileName
            ' again.
            If _actualSettings Is Nothing Then _actualSettings = Load(FileName)
            Return _actualSettings
        End Get
        Set(ByVal value As Profile)
            _actualSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Kept in the main window's list order, because SaveProfile refills it from the rows before
    ''' each save.
    ''' </summary>
    Public ReadOnly Property Accounts As New List(Of QQAccount)
    Public Property ClientPath As String = ""
    Public Property ClientIndex As Integer
    Public Property AutoExit As Boolean
    Public Property AutoExitPrompt As Boolean = True
    ''' <summary>
    ''' 管理员密码的散列，空串表示没有设置
    ''' </summary>
    Public Property AdminPassword As String = ""

    Public ReadOnly Property AdminPasswordIsEmpty As Boolean
        Get
            ' Nothing and an empty string both count as no password.
            Return String.IsNullOrEmpty(AdminPassword)
        End Get
    End Property

    ''' <summary>
    ''' 判断密码（散列）是否与管理员密码相同
    ''' </summary>
    Public Function AdminPasswordIsCorrect(ByVal password As String) As Boolean
        ' Ordinal, case-sensitive equality against the stored hash, so callers pass the hash of
        ' the input, not the plain text.
        Return String.Equals(AdminPassword, password, StringComparison.Ordinal)
    End Function

    ''' <summary>
    ''' 从文件载入配置；文件不存在时给出空的帐户列表和默认设置
    ''' </summary>
    Public Shared Function Load(ByVal fileName As String) As Profile
        ' Each read below receives the matching default of this fresh Profile as its second
        ' argument; with no file, every default is kept and the account list stays empty.
        Dim result As New Profile
        If Not IO.File.Exists(fileName) Then Return result
        Using storage As New StorageStream(IO.File.OpenRead(fileName))
            result.ClientPath = storage.ReadString("ClientPath", result.ClientPath)
            result.ClientIndex = storage.ReadInt32("ClientIndex", result.ClientIndex)
            result.AutoExit = storage.ReadBoolean("AutoExit", result.AutoExit)
            result.AutoExitPrompt = storage.ReadBoolean("AutoExitPrompt", result.AutoExitPrompt)
            result.AdminPassword = storage.ReadString("AdminPassword", result.AdminPassword)
            ' Accounts use keys Account0 to Account(n-1): a count of 3 reads Account0, Account1
            ' and Account2, the same keys Save writes, and a count of 0 reads none.
            For i As Integer = 0 To storage.ReadInt32("AccountCount") - 1
                result.Accounts.Add(storage.ReadAccount("Account" & i))
            Next
        End Using
        Return result
    End Function

    ''' <summary>
    ''' 把配置写入 FileName
    ''' </summary>
    Public Sub Save()
        ' File.Create truncates an existing file, so every save rewrites the whole profile; it
        ' writes to FileName, not to any path given to Load.
        Using storage As New StorageStream(IO.File.Create(FileName))
            storage.WriteString("ClientPath", ClientPath)
            storage.WriteInt32("ClientIndex", ClientIndex)
            storage.WriteBoolean("AutoExit", AutoExit)
            storage.WriteBoolean("AutoExitPrompt", AutoExitPrompt)
            storage.WriteString("AdminPassword", AdminPassword)
            ' The count goes before the accounts so Load knows how many Account keys to read.
            storage.WriteInt32("AccountCount", Accounts.Count)
            For i As Integer = 0 To Accounts.Count - 1
                storage.WriteAccount("Account" & i, Accounts(i))
            Next
        End Using
    End Sub

End Class
