''' <summary>
''' 密码输入框：Password 给出输入的文字，或在 Hash 方式下给出它的散列（MD5 的 Base64 形式）。
''' </summary>
Class PasswordTextBox
    Inherits TextBox

    ''' <summary>
    ''' Text gives the typed string unchanged; Hash gives the digest from GetHash.
    ''' </summary>
    Public Enum InputTypes
        Text
        Hash
    End Enum

    Public Property InputType As InputTypes

    Public ReadOnly Property Password As String
        Get
            ' An empty box yields an empty string in both modes, never the hash of an empty
            ' string.
            If InputType = InputTypes.Hash AndAlso Me.Text.Length > 0 Then
                Return GetHash(Me.Text)
            End If
            Return Me.Text
        End Get
    End Property

    ''' <summary>
    ''' 计算密码的散列
    ''' </summary>
    Public Shared Function GetHash(ByVal password As String) As String
        Using md5 = Security.Cryptography.MD5.Create()
            ' The 16-byte MD5 digest of the UTF-8 bytes always encodes to 24 Base64 characters.
            Return Convert.ToBase64String(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(password)))
        End Using
    End Function

End Class
