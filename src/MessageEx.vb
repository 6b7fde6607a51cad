''' <summary>
''' 用 frmMessage 显示消息
''' </summary>
Module MessageEx

    ''' <summary>
    ''' 以错误图标显示一条消息，所有者为程序的活动窗体
    ''' </summary>
    Public Function ShowErrorMessage(ByVal text As String, Optional ByVal caption As String = Nothing, Optional ByVal buttons As frmMessage.MessageButtons = frmMessage.MessageButtons.OK) As frmMessage.MessageResult
        ' Using disposes the dialog after ShowMessage has returned its result.
        Using message As New frmMessage
            If caption IsNot Nothing Then message.Text = caption
            ' The owner may be Nothing when no form is active or visible.
            Return message.ShowMessage(ApplicationEx.ActiveForm, text, frmMessage.MessageIcon.Critical, buttons)
        End Using
    End Function

End Module

''' <summary>
''' Falls back to open forms because Form.ActiveForm is Nothing whenever the application does not
''' have focus.
''' </summary>
Module ApplicationEx

    ''' <summary>
    ''' 获取程序的活动窗体；没有时取最后打开的可见窗体
    ''' </summary>
    Public ReadOnly Property ActiveForm As Form
        Get
            If Form.ActiveForm IsNot Nothing Then Return Form.ActiveForm
            ' Takes the last visible entry in OpenForms; Nothing when no form is visible.
            Return Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        End Get
    End Property

End Module
