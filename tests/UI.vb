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

    ''' <summary>Runs the action on the first form of type T that opens (a modal dialog), then returns.</summary>
    Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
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

End Module
