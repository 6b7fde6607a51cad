''' <summary>
''' Checks that Save writes every account field and each setting, and that Load reads them back in
''' the same order. Also checks that a missing file gives an empty account list with defaults: an
''' empty client path, index 0, auto-exit off, the prompt on and no admin password.
''' </summary>
Public Class ProfileTests

    <Fact>
    Sub AccountsAndSettingsRoundTripThroughTheProfileFile()
        Dim file = NewProfile()
        Dim saved = Profile.ActualSettings
        saved.Accounts.Add(New QQAccount With {.Number = "10001", .Password = "hash1", .NickName = "甲", .Status = QQOnlineStatus.Away, .Remark = "r1", .LastLoginTime = "t1"})
        saved.Accounts.Add(New QQAccount With {.Number = "10002", .Password = "hash2", .NickName = "乙", .Status = QQOnlineStatus.Invisible, .Remark = "r2", .LastLoginTime = "t2"})
        saved.ClientPath = "C:\QQ\QQ.exe"
        saved.ClientIndex = 2
        saved.AutoExit = True
        saved.AutoExitPrompt = False
        ' Stored as given: the round trip below shows that AdminPassword is neither hashed nor
        ' changed by Save or Load.
        saved.AdminPassword = "admin"
        saved.Save()
        Dim loaded = Profile.Load(file)
        Assert.Equal(
            saved.Accounts.Select(Function(a) {a.Number, a.Password, a.NickName, a.Status.ToString(), a.Remark, a.LastLoginTime}),
            loaded.Accounts.Select(Function(a) {a.Number, a.Password, a.NickName, a.Status.ToString(), a.Remark, a.LastLoginTime}))
        Assert.Equal({"C:\QQ\QQ.exe", 2, True, False, "admin"},
                     {loaded.ClientPath, loaded.ClientIndex, loaded.AutoExit, loaded.AutoExitPrompt, loaded.AdminPassword})
        IO.File.Delete(file)
    End Sub

    <Fact>
    Sub AMissingFileGivesAnEmptyListAndDefaultSettings()
        NewProfile()
        ' Read straight after NewProfile, with no Save in between.
        Dim loaded = Profile.ActualSettings
        Assert.Empty(loaded.Accounts)
        Assert.Equal({"", 0, False, True, ""},
                     {loaded.ClientPath, loaded.ClientIndex, loaded.AutoExit, loaded.AutoExitPrompt, loaded.AdminPassword})
    End Sub

End Class
