' Stand-in for the QQ client (QQ.exe), a Windows program this machine lacks.
' QQ.exe /START QQUIN:<number> PWDHASH:<hash> [/STAT:<status>] logs in: a number that is not digits or a
' hash that is not the Base64 of 16 bytes is refused (the reason on standard error, exit code 1);
' otherwise the client stays running until it is closed.
' QQ.exe with no arguments records its folder as the client's install folder, where auto-detect looks.
Module Client

    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Tencent\QQ", "Install", AppDomain.CurrentDomain.BaseDirectory)
            Return 0
        End If
        If Array.IndexOf(args, "/START") < 0 Then Return Refuse("no /START")
        Dim number = Argument(args, "QQUIN:")
        Dim hash = Argument(args, "PWDHASH:")
        If number.Length = 0 OrElse Not number.All(AddressOf Char.IsDigit) Then Return Refuse("QQUIN is not a number: " & number)
        If Not IsHash(hash) Then Return Refuse("PWDHASH is not a password hash: " & hash)
        Console.WriteLine("QQ {0} online", number)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function

    Private Function Argument(args As String(), prefix As String) As String
        Dim found = args.FirstOrDefault(Function(a) a.StartsWith(prefix, StringComparison.OrdinalIgnoreCase))
        Return If(found Is Nothing, "", found.Substring(prefix.Length))
    End Function

    Private Function IsHash(text As String) As Boolean
        Try
            Return Convert.FromBase64String(text).Length = 16
        Catch ex As FormatException
            Return False
        End Try
    End Function

    Private Function Refuse(reason As String) As Integer
        Console.Error.WriteLine(reason)
        Return 1
    End Function

End Module
