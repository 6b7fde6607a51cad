Friend Class frmEdit
    Private prevForm As Form
    Private Sub frmEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .tbNickName.BackColor = .BackColor
            .tbAccount.BackColor = .BackColor
            .tbPassword.BackColor = .BackColor
            .tbRemark.BackColor = .BackColor
            .cbStatus.BackColor = .BackColor
            .cbStatus.Cursor = Cursors.Hand
        End With
    End Sub
    Private Sub frmEdit_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub
    Private Sub cbStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbStatus.KeyDown
        ' Every key on the status box is marked handled.
        e.Handled = True
    End Sub
    Private Sub lnkCancelAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelAll.LinkClicked
        'lnkCancelAll 取消全部，按下将清空所有文本框
        Dim controlCollection As Control.ControlCollection = Me.Controls
        For Each c As Control In controlCollection
            Try
                ' Only direct children of the form are visited, so controls nested in panels are
                ' not cleared. Anything CTypeText throws for a control is swallowed by the empty
                ' Catch and that control is skipped.
                Dim tb As TextBox = CTypeText(c)
                tb.Clear()
            Catch
            End Try
        Next
    End Sub
    Private Sub TextBoxes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNickName.GotFocus, tbAccount.GotFocus, tbPassword.GotFocus, tbRemark.GotFocus, cbStatus.GotFocus
        Dim focusedCtrl As Control = sender

        Dim controlCollection As Control.ControlCollection = Me.Controls
        For Each c As Control In controlCollection
            ' This is a substring test on the name, so any control whose name contains "tb" or
            ' "cb" anywhere is reset, not just the input fields.
            If c.Name.Contains("tb") Or c.Name.Contains("cb") Then
                Dim tb As Control = ComplementControl(CTypeText(c))
                tb.BackColor = tb.Parent.BackColor
            End If
        Next


        With focusedCtrl.Parent

            With focusedCtrl

                ComplementControl(focusedCtrl).Parent = focusedCtrl.Parent
                ComplementControl(focusedCtrl).Visible = False

            End With

        End With

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SavedPasswordBuffer = False
    End Sub


End Class
