''' <summary>
''' Tests frmMain's list editing and menu enabling, and, in ShortcutTests, desktop shortcut
''' creation. Moving, deleting and selecting act on the selected rows, and the saved profile keeps
''' the resulting order. The login, close, delete, edit, move and shortcut items are enabled
''' according to how many rows are selected and where they are.
''' </summary>
Public Class MainFormTests

    <Fact>
    Sub MovesDeletesAndSelectsAndTheProfileKeepsTheOrder()
        Dim main = OpenMain("1", "2", "3")
        SelectRows(main, 1)
        main.btnMoveUp.PerformClick()
        Assert.Equal({"2", "1", "3"}, Numbers(main))
        main.btnMoveUp.PerformClick()   ' first row stays
        Assert.Equal({"2", "1", "3"}, Numbers(main))
        SelectRows(main, 2)
        main.mnuMoveDown.PerformClick() ' last row stays
        Assert.Equal({"2", "1", "3"}, Numbers(main))
        SelectRows(main, 0)
        main.cmMoveDown.PerformClick()
        Assert.Equal({"1", "2", "3"}, Numbers(main))
        ' The moved row stays selected in its new place.
        Assert.True(main.lvAccounts.Items(1).Selected)

        ' Inverting a selection of row 1 selects rows 0 and 2.
        main.mnuSelectInverted.PerformClick()
        Assert.Equal({0, 2}, main.lvAccounts.SelectedIndices.Cast(Of Integer)().ToArray())
        main.btnDeleteAccount.PerformClick()
        Assert.Equal({"2"}, Numbers(main))
        main.mnuSelectAll.PerformClick()
        Assert.Equal(1, main.lvAccounts.SelectedItems.Count)
        Assert.Equal({"2"}, Profile.Load(Profile.FileName).Accounts.Select(Function(a) a.Number).ToArray())
        main.Close()
    End Sub

    <Fact>
    Sub MenusAreEnabledByTheSelection()
        Dim main = OpenMain("1", "2", "3")
        ' The drop-downs are opened and closed before Enabled is read, so the values checked are
        ' the ones set when the menus open.
        Dim check = Sub(expected As Boolean(), items As ToolStripItem())
                        main.mnuFile.ShowDropDown()
                        main.mnuEdit.ShowDropDown()
                        main.mnuFile.HideDropDown()
                        main.mnuEdit.HideDropDown()
                        Assert.Equal(expected, items.Select(Function(i) i.Enabled).ToArray())
                    End Sub
        Dim menu As ToolStripItem() = {main.mnuLoginAccount, main.mnuCloseAccount, main.mnuDeleteAccount, main.mnuEditAccount, main.mnuMoveUp, main.mnuMoveDown, main.mnuCreateShortcuts}
        ' With nothing selected, all seven items are off.
        check({False, False, False, False, False, False, False}, menu)
        SelectRows(main, 0)
        ' On the first row move up is off and move down is on; close stays off in every case here.
        check({True, False, True, True, False, True, True}, menu)
        SelectRows(main, 2)
        check({True, False, True, True, True, False, True}, menu)
        SelectRows(main, 0, 1)
        ' With two rows selected, edit and both moves are off, while login, delete and shortcuts
        ' stay on.
        check({True, False, True, False, False, False, True}, menu)
        main.Close()
    End Sub

End Class

Public Class ShortcutTests

    <Fact>
    Sub ShortcutsStartTheClientWithEachSelectedAccountsCommand()
        Dim main = OpenMain("1", "2", "3")
        Profile.ActualSettings.ClientPath = "/opt/qq/QQ.exe"
        SelectRows(main, 0, 2)
        main.cmCreateShortcuts.PerformClick()
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        For Each number In {"1", "3"}
            ' Each file is named nickname(number).lnk on the desktop, and here the nickname is N
            ' followed by the number.
            Dim file = Path.Combine(desktop, "N" & number & "(" & number & ").lnk")
            Dim lines = IO.File.ReadAllLines(file)
            IO.File.Delete(file)
            Assert.Contains("TargetPath=/opt/qq/QQ.exe", lines)
            Assert.Contains("Arguments=/START QQUIN:" & number & " PWDHASH:" & PasswordTextBox.GetHash(number), lines)
        Next
        ' The unselected row gets no shortcut.
        Assert.False(IO.File.Exists(Path.Combine(desktop, "N2(2).lnk")))
        main.Close()
    End Sub

End Class
