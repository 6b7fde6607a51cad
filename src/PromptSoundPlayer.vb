' Holds the four prompt sounds for login start, login failure, login success and client exit, each
' a System.Media.SoundPlayer built from an embedded resource in the constructor. A sound whose
' settings entry reports LoadError gets no player, so its property returns Nothing and callers
' must check before playing. Close and Dispose both end in Dispose(Boolean), which frees each
' existing player once.
Imports System.Media
Friend Class PromptSoundPlayer
    Implements IDisposable
    Private _disposed As Boolean
    Private _beginLogin As SoundPlayer
    Private _loginFailed As SoundPlayer
    Private _loginSucceed As SoundPlayer
    Private _clientExited As SoundPlayer
    ''' <summary>
    ''' 初始化 PromptSoundPlayer 类的新实例
    ''' </summary>
    Public Sub New()
        ' A true LoadError on the matching setting leaves the field Nothing instead of creating a
        ' player.
        Me._beginLogin = If(Profile.ActualSettings.BeginLoginSound.LoadError, Nothing, New SoundPlayer(My.Resources.Beep69))
        Me._loginFailed = If(Profile.ActualSettings.LoginFailedSound.LoadError, Nothing, New SoundPlayer(My.Resources.Sound8))
        Me._loginSucceed = If(Profile.ActualSettings.LoginSucceedSound.LoadError, Nothing, New SoundPlayer(My.Resources.Sonatina_Mozart))
        Me._clientExited = If(Profile.ActualSettings.ClientExitedSound.LoadError, Nothing, New SoundPlayer(My.Resources.Sound20))
    End Sub

    ''' <summary>
    ''' 开始登录提示声音
    ''' </summary>
    Public ReadOnly Property BeginLogin() As SoundPlayer
        Get
            Return Me._beginLogin
        End Get
    End Property
    ''' <summary>
    ''' 登录失败提示声音
    ''' </summary>
    Public ReadOnly Property LoginFailed() As SoundPlayer
        Get
            Return Me._loginFailed
        End Get
    End Property
    ''' <summary>
    ''' 登录成功提示声音
    ''' </summary>
    Public ReadOnly Property LoginSucceed() As SoundPlayer
        Get
            Return Me._loginSucceed
        End Get
    End Property
    ''' <summary>
    ''' 客户端退出提示声音
    ''' </summary>
    Public ReadOnly Property ClientExited() As SoundPlayer
        Get
            Return Me._clientExited
        End Get
    End Property
    ''' <summary>
    ''' 关闭声音播放器
    ''' </summary>
    Public Sub Close()
        ' Close is only another name for Dispose.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' 释放所有资源
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
    End Sub
    ''' <summary>
    ''' 释放所有资源
    ''' </summary>
    ''' <param name="disposing">
    ''' 为 <c>true</c> 释放所有资源，为 <c>false</c> 仅释放非托管资源。
    ''' </param>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes a second Close or Dispose call do nothing.
        If Not Me._disposed Then
            ' With disposing False nothing is freed here; only the flag below is set.
            If disposing Then
                ' Players skipped because of LoadError are Nothing, hence the check before each
                ' Dispose.
                If (Not Me._beginLogin Is Nothing) Then
                    Me._beginLogin.Dispose()
                End If
                If (Not Me._loginFailed Is Nothing) Then
                    Me._loginFailed.Dispose()
                End If
                If (Not Me._loginSucceed Is Nothing) Then
                    Me._loginSucceed.Dispose()
                End If
                If (Not Me._clientExited Is Nothing) Then
                    Me._clientExited.Dispose()
                End If
            End If
            ' The fields are not cleared, so the properties still return the disposed players
            ' afterwards.
            Me._disposed = True
        End If
    End Sub
    
End Class
