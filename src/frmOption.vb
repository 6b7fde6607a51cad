Partial Class frmOption

    Private ClientIndex As Integer
    Private prevForm As Form

    Public Sub New()
    End Sub

    Private Sub frmOption_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
    End Sub

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub frmOption_Shown(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub cbSupports_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub chkAutoExit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnAutoDetect_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub tbPath_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
End Class
