''' <summary>
''' Tests frmImport, which serves both import and export: its format list of field names and
''' separator names decides how each text line is split or written. Show drives the dialog modally
''' and turns an assertion failure inside the handler into a test failure. AllFields builds a format
''' with every field, and Format prints the list and its selection for compact assertions. The cases
''' are an export read back by an import, parsing a hand-written file, editing the format list, and
''' a file that cannot be read.
''' </summary>
Public Class ImportTests

    ''' <summary>Shows the dialog modally and runs the action on it; a failed assertion closes it and is thrown here.</summary>
    Private Shared Function Show(f As frmImport, action As Action(Of frmImport)) As DialogResult
        ' The handler runs while ShowDialog blocks, so a failure is stored and the dialog is
        ' closed; that lets ShowDialog return and the failure is rethrown below.
        Dim failure As Exception = Nothing
        WhenShown(Of frmImport)(Sub(x)
            Try
                action(x)
            Catch ex As Exception
                failure = ex
                x.Close()
            End Try
        End Sub)
        Dim result = f.ShowDialog()
        If failure IsNot Nothing Then Throw failure
        Return result
    End Function

    Private Shared Function TempFile() As String
        ' Gives a fresh random name on each call and creates no file, which the unreadable-file
        ' test relies on.
        Return Path.Combine(Path.GetTempPath(), "qqimport-" & Guid.NewGuid().ToString("N") & ".txt")
    End Function

    Private Shared Function Format(f As frmImport) As String
        ' For example "帐号 逗号 密码 @-1": the items joined by spaces, then @ and the selected index,
        ' with -1 meaning none.
        Return String.Join(" ", f.lbFormat.Items.Cast(Of Object)) & " @" & f.lbFormat.SelectedIndex
    End Function

    Private Shared Function Describe(a As QQAccount) As String
        ' Joins every stored field with '/' so that whole accounts can be compared as strings.
        Return String.Join("/", a.Number, a.Password, a.NickName, a.Status, a.Remark)
    End Function

    ''' <summary>Sets the file, makes the format 帐号,密码|昵称|状态|备注 and clicks OK.</summary>
    Private Shared Function AllFields(file As String) As Action(Of frmImport)
        Return Sub(f)
            f.tbFile.Text = file
            ' With no selection each insert goes to the end. Index 6 is the separator that appears
            ' as '|' in the exported line checked below. Each loop pass adds that separator and
            ' then the next field, after the default 帐号 逗号 密码.
            f.lbFormat.SelectedIndex = -1
            f.cbSeparator.SelectedIndex = 6
            For Each field In {f.cmNickName, f.cmStatus, f.cmRemark}
                f.btnInsert.PerformClick()
                field.PerformClick()
            Next
            f.btnOK.PerformClick()
        End Sub
    End Function

    <Fact>
    Sub AnExportReadBackByAnImportGivesTheSameAccounts()
        Dim file = TempFile()
        Dim main = OpenMain("10001", "10002")
        ' The rows' Tags are edited in place before the export, so the export writes these changed
        ' values.
        Dim accounts = main.lvAccounts.Items.Cast(Of ListViewItem)().Select(Function(i) DirectCast(i.Tag, QQAccount)).ToList()
        With accounts(0)
            .NickName = "张三"
            .Status = QQOnlineStatus.Busy
            ' The remark holds a comma, the same separator that sits between 帐号 and 密码, to show
            ' that a later field may contain an earlier field's separator.
            .Remark = "x, y"
        End With
        ' An empty last field must come back empty as well.
        accounts(1).Remark = ""
        Dim exported = accounts.Select(AddressOf Describe).ToArray()
        Dim label As String = Nothing
        WhenShown(Of frmImport)(Sub(f)
                                    ' Read before AllFields clicks OK and the dialog closes.
                                    label = f.labFile.Text
                                    AllFields(file)(f)
                                End Sub)
        main.mnuExportAccount.PerformClick()
        Assert.Equal("导出文件名:", label)
        ' The exported line writes the stored hash unchanged and the status by its name.
        Assert.Equal("10001," & accounts(0).Password & "|张三|Busy|x, y", IO.File.ReadAllLines(file)(0))
        main.mnuSelectAll.PerformClick()
        ' Deleting every row means the import must rebuild the list from the file alone.
        main.mnuDeleteAccount.PerformClick()
        WhenShown(Of frmImport)(AllFields(file))
        main.mnuImportAccount.PerformClick()
        Dim imported = main.lvAccounts.Items.Cast(Of ListViewItem)().Select(Function(i) Describe(DirectCast(i.Tag, QQAccount)))
        ' The same order and the same fields come back, both in the list and in the saved profile.
        Assert.Equal(exported, imported)
        Assert.Equal(exported, Profile.Load(Profile.FileName).Accounts.Select(AddressOf Describe))
        main.Close()
    End Sub

    <Fact>
    Sub AnImportReadsTheFieldsByTheFormatAndHashesPlainPasswords()
        Dim file = TempFile()
        Dim hash = PasswordTextBox.GetHash("kept")
        ' Line one has a plain password, the empty line two yields no account, and line three has
        ' a ready hash and a status given as a number.
        IO.File.WriteAllLines(file, {"张三;10001,secret:Busy;备注, with comma", "", "李四;10002," & hash & ":3;"})
        Using import As New frmImport With {.TransformMode = TransformMode.Import}
            Show(import, Sub(f)
                f.tbFile.Text = file
                ' An insert goes just after the selected row and selects what it adds. 昵称 lands
                ' after 帐号 and moves up to the top, then 分号 follows it. From 密码 at row 4 come 冒号,
                ' 状态, 分号 and 备注, which ends the selection at row 8.
                f.lbFormat.SelectedIndex = 0
                f.cmNickName.PerformClick()
                f.btnMoveUp.PerformClick()
                f.cbSeparator.SelectedIndex = 2
                f.btnInsert.PerformClick()
                f.lbFormat.SelectedIndex = 4
                f.cbSeparator.SelectedIndex = 7
                f.btnInsert.PerformClick()
                f.cmStatus.PerformClick()
                f.cbSeparator.SelectedIndex = 2
                f.btnInsert.PerformClick()
                f.cmRemark.PerformClick()
                Assert.Equal("昵称 分号 帐号 逗号 密码 冒号 状态 分号 备注 @8", Format(f))
                f.btnOK.PerformClick()
            End Sub)
            ' The plain "secret" is stored hashed and the ready hash is kept unchanged. Status 3
            ' reads as Away, and the empty trailing remark gives an empty string.
            Assert.Equal({"10001/" & PasswordTextBox.GetHash("secret") & "/张三/Busy/备注, with comma", "10002/" & hash & "/李四/Away/"},
                         import.Accounts.Select(AddressOf Describe))
        End Using
    End Sub

    <Fact>
    Sub TheFormatListInsertsMovesAndRemovesAtTheSelectedRow()
        Using import As New frmImport
            Show(import, Sub(f)
                ' A new dialog starts from 帐号 逗号 密码 with nothing selected.
                Assert.Equal("帐号 逗号 密码 @-1", Format(f))
                f.lbFormat.SelectedIndex = 0
                ' Move up is disabled on the first row, and move down is disabled on the last.
                Assert.False(f.btnMoveUp.Enabled)
                f.btnMoveDown.PerformClick()
                Assert.Equal("逗号 帐号 密码 @1", Format(f))
                f.lbFormat.SelectedIndex = 2
                Assert.False(f.btnMoveDown.Enabled)
                ' Removing the last row selects the row before it.
                f.btnRemove.PerformClick()
                Assert.Equal("逗号 帐号 @1", Format(f))
                f.btnMoveUp.PerformClick()
                f.cmRemark.PerformClick()
                Assert.Equal("帐号 备注 逗号 @1", Format(f))
                f.lbFormat.SelectedIndex = -1
                ' Index 8 is 分隔线(-); with no selection it is added at the end.
                f.cbSeparator.SelectedIndex = 8
                f.btnInsert.PerformClick()
                ' TAB and 空格 are refused with a message
                Dim answered = 0
                For Each index In {0, 1}
                    f.cbSeparator.SelectedIndex = index
                    WhenShown(Of frmMessage)(Sub(m)
                        answered += 1
                        m.btnButton1.PerformClick()
                    End Sub)
                    f.btnInsert.PerformClick()
                Next
                Assert.Equal(2, answered)
                ' The two refused separators left the list unchanged.
                Assert.Equal("帐号 备注 逗号 分隔线(-) @3", Format(f))
                f.Close()
            End Sub)
        End Using
    End Sub

    <Fact>
    Sub AFileThatCannotBeReadShowsAnErrorAndKeepsTheDialogOpen()
        Using import As New frmImport With {.TransformMode = TransformMode.Import}
            Dim answered = False, stillOpen = False
            Dim result = Show(import, Sub(f)
                ' A fresh temp name points at a file that does not exist, so reading it fails.
                f.tbFile.Text = TempFile()
                WhenShown(Of frmMessage)(Sub(m)
                    answered = True
                    m.btnButton1.PerformClick()
                End Sub)
                f.btnOK.PerformClick()
                ' still open after the message: cancel it then
                WhenShown(Of frmImport)(Sub(x)
                    stillOpen = True
                    x.btnCancel.PerformClick()
                End Sub)
            End Sub)
            Assert.True(answered)
            Assert.True(stillOpen)
            Assert.Equal(DialogResult.Cancel, result)
            ' Accounts stays Nothing because no file was read.
            Assert.Null(import.Accounts)
        End Using
    End Sub

End Class
