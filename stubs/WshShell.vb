' Stand-in for Windows Script Host's WScript.Shell (COM), which this machine lacks.
' CreateObject("WScript.Shell") finds this class by its ProgId. A shortcut's Save writes a plain text
' file (one "Name=Value" line per property), not the binary .lnk format.

''' <summary>
''' WScript.Shell 的替身：只提供 CreateShortcut
''' </summary>
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell

    ''' <summary>
    ''' 创建（未保存的）快捷方式对象
    ''' </summary>
    Public Function CreateShortcut(ByVal pathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = pathLink}
    End Function

End Class

''' <summary>
''' 快捷方式：Save 把属性写成文本文件
''' </summary>
Public Class WshShortcut

    Public Property FullName As String
    Public Property TargetPath As String
    Public Property Arguments As String
    Public Property WorkingDirectory As String

    ''' <summary>
    ''' 写出快捷方式文件
    ''' </summary>
    Public Sub Save()
        System.IO.File.WriteAllLines(FullName, {
            "TargetPath=" & TargetPath,
            "Arguments=" & Arguments,
            "WorkingDirectory=" & WorkingDirectory})
    End Sub

End Class
