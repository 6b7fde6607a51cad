Partial Class frmMessage

    ''' <summary>
    ''' This is Nothing when the owner is not a Form. The Focus calls then throw and are caught.
    ''' </summary>
    Private prevForm As Form

    '枚举要显示的图标类型
    Enum MessageIcon

        ''' <summary>
        ''' Values are image indexes into ilIcons, so their order must match its five images.
        ''' </summary>
        Completed = 0
        Information = 1
        Question = 2
        Exclamation = 3
        Critical = 4

    End Enum

    '枚举要显示的按钮类型
    Enum MessageButtons

        OK = 0
        OKCancel = 1

    End Enum

    '枚举返回结果
    Enum MessageResult

        OK = 0
        Cancel = 1

    End Enum

    Private Sub frmMessage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    '窗体显示时,总是保持在其它窗体前面,并给焦点给主窗体
    '以实现本窗体作为提示功能的作用
    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            '指定为顶层显示
            TopMost = True

            '将焦点保持在主窗体上
            prevForm.Focus()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmMessage_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            '将焦点保持在主窗体上
            prevForm.Focus()

        Catch ex As Exception

        End Try

    End Sub

    '显示一个错误消息
    Public Overloads Function ShowMessage(ByVal text As String, ByVal icon As MessageIcon, ByVal buttons As MessageButtons) As MessageResult

        ' With no owner, prevForm is Nothing and focus is not handed back.
        Return ShowMessage(Nothing, text, icon, buttons)

    End Function

    '显示一个错误消息(GDI)
    Public Overloads Function ShowMessage(ByVal owner As IWin32Window, ByVal text As String, ByVal icon As MessageIcon, ByVal buttons As MessageButtons) As MessageResult

        '记录主窗体以便返还焦点
        prevForm = TryCast(owner, Form)

        labText.Text = text
        ' A value outside 0 to 4 throws here.
        pbIcon.Image = ilIcons.Images(CInt(icon))
        btnButton2.Visible = (buttons = MessageButtons.OKCancel)

        ' Any result but OK, including closing from the title bar, comes back as Cancel.
        If ShowDialog(owner) = System.Windows.Forms.DialogResult.OK Then
            Return frmMessage.MessageResult.OK
        Else
            Return frmMessage.MessageResult.Cancel
        End If

    End Function

    '确定按钮选择
    Private Sub btnButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnButton1.Click

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
