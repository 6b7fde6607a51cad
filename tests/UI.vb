''' <summary>
''' Helpers for driving the program's forms: pumping messages, answering modal dialogs, and a profile file of the test's own.
''' </summary>
Module UI

    ''' <summary>Pumps messages until the condition holds or the time runs out; returns the condition.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do Until condition() OrElse DateTime.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Runs the action on the first visible form of type T (that matches) once it opens (a modal dialog), then returns.</summary>
    Sub WhenShown(Of T As Form)(action As Action(Of T), Optional match As Func(Of T, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (match Is Nothing OrElse match(x)))
                                   If f IsNot Nothing Then
                                       timer.Stop()
                                       timer.Dispose()
                                       action(f)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Points the program's profile at a new file of the test's own and returns its path.</summary>
    Function NewProfile() As String
        Dim file = Path.Combine(Path.GetTempPath(), "qqtest-" & Guid.NewGuid().ToString("N") & ".dat")
        Profile.FileName = file
        Profile.ActualSettings = Nothing
        Return file
    End Function

    ''' <summary>A fresh profile holding the given accounts (number, nickname "N"+number, a password hash), then the main window shown on it.</summary>
    Function OpenMain(ParamArray numbers As String()) As frmMain
        NewProfile()
        For Each number In numbers
            Profile.ActualSettings.Accounts.Add(New QQAccount With {.Number = number, .NickName = "N" & number, .Password = PasswordTextBox.GetHash(number)})
        Next
        Dim main As New frmMain
        main.Show()
        WaitFor(Function() main.Visible)
        Return main
    End Function

    Function Numbers(main As frmMain) As String()
        Return main.lvAccounts.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    Sub SelectRows(main As frmMain, ParamArray rows As Integer())
        For Each item As ListViewItem In main.lvAccounts.Items
            item.Selected = rows.Contains(item.Index)
        Next
    End Sub

End Module
