''' <summary>
''' Holds Win32 message and show-window constants as shared values; the private constructor prevents
''' creating instances.
''' </summary>
Class NativeMethods

    Private Sub New()
    End Sub

    Public Const WM_GETTEXT As Integer = &HD

    '菜单消息
    Public Const WM_CONTEXTMENU As Integer = &H7B
    Public Const WM_ERASEBKGND As Integer = &H14 '擦除背景
    ''' <summary>
    ''' Checked by both expanded strips' WndProc overrides.
    ''' </summary>
    Public Const WM_MOUSEACTIVATE As Integer = &H21 '鼠标激活

    '窗口显示状态
    Public Const SW_SHOWNORMAL As Integer = 1
End Class
