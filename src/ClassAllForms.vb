''' <summary>
''' 查找程序中已打开的窗体
''' </summary>
Friend Class ClassAllForms

    ''' <summary>
    ''' 获取与指定窗体同类型的已打开窗体；没有打开时返回该窗体本身
    ''' </summary>
    Public Shared Function GetForm(ByVal form As Form) As Form
        ' Compares exact runtime types, so an open form of a derived type is never returned; the
        ' first match in OpenForms wins.
        For Each openForm As Form In Application.OpenForms
            If openForm.GetType() Is form.GetType() Then Return openForm
        Next
        Return form
    End Function

End Class
