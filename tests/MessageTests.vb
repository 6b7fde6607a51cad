''' <summary>
''' Checks that MessageEx.ShowErrorMessage shows frmMessage with the given text and caption and a
''' 32x32 icon from a five-image list, and returns OK when the first button is clicked. Also checks
''' that frmError opens with its two 16x16 list icons and a 16x16 window icon.
''' </summary>
Public Class MessageTests

    <Fact>
    Sub ErrorMessageShowsTextCaptionAndIconAndReturnsOK()
        Dim text As String = Nothing, caption As String = Nothing, icon As Image = Nothing, count As Integer
        WhenShown(Of frmMessage)(Sub(f)
                                     text = f.labText.Text
                                     caption = f.Text
                                     icon = f.pbIcon.Image
                                     count = f.ilIcons.Images.Count
                                     f.btnButton1.PerformClick()
                                 End Sub)
        ' Blocks until the handler registered above clicks the first button.
        Dim r = MessageEx.ShowErrorMessage("无法读取文件", "导入")
        Assert.Equal(frmMessage.MessageResult.OK, r)
        Assert.Equal("无法读取文件", text)
        Assert.Equal("导入", caption)
        Assert.Equal(5, count)
        Assert.Equal(New Size(32, 32), icon.Size)
    End Sub

    <Fact>
    Sub ErrorListOpensWithItsIcons()
        Using f As New frmError
            f.Show()
            Assert.True(WaitFor(Function() f.Visible))
            Assert.Equal(2, f.ilSmallIcons.Images.Count)
            Assert.Equal(New Size(16, 16), f.ilSmallIcons.Images(1).Size)
            Assert.Equal(New Size(16, 16), f.Icon.Size)
        End Using
    End Sub

End Class
