Imports System.Threading

Friend Class QQAccount
    Public Property Number As String
    Public Property Password As String
    Public Property NickName As String
    Public Property Status As QQStatus
    Public Property Remark As String
    Public Property LastLoginTime As String

    Public Property Process As System.Diagnostics.Process

    Public Property MainWindow As QQWindow

    Public Function CloneWidthStatus(ByVal newStatus As QQStatus) As QQAccount
        ' Shallow copy: the clone shares Process, MainWindow and any running closeThread with this
        ' entry.
        Dim Result = DirectCast(Me.MemberwiseClone, QQAccount)
        Result.Status = newStatus
        Return Result
    End Function

    Public Overloads Function Equals(ByVal other As QQAccount) As Boolean
        Return Me.Number = other.Number
    End Function

    Public Sub Close()
        ' Calls made while a close is running are ignored.
        If closeThread Is Nothing Then
            closeThread = New Thread(AddressOf CloseThreadProc)
            closeThread.Start()
        End If
    End Sub

    Public Shared Sub Close(ByVal account As QQAccount)
        account.Close()
    End Sub

    Private Sub CloseThreadProc()
        CloseWidthWaring(Me.Process, Me.MainWindow)
        ' Cleared so a later Close can start again.
        closeThread = Nothing
    End Sub

    Private closeThread As Thread
End Class
