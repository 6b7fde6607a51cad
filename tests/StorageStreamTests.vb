''' <summary>
''' Exercises StorageStream, a store of named items kept inside a base stream, mostly by writing
''' through one instance and then reopening the same base stream with another to prove the items
''' persisted. The tests cover replacing items, reuse of removed slots, typed write and read helpers
''' with defaults for missing names, the name comparer, and whether closing leaves the base stream
''' open. The Bytes and ReadText helpers convert between UTF-8 text and the streams that Write and
''' Read take. Each test builds its own MemoryStream, so no state is shared between tests.
''' </summary>
Public Class StorageStreamTests

    ''' <summary>
    ''' Gives the UTF-8 bytes of the text in a stream positioned at zero.
    ''' </summary>
    Private Shared Function Bytes(ByVal value As String) As MemoryStream
        Return New MemoryStream(Text.Encoding.UTF8.GetBytes(value))
    End Function

    ''' <summary>
    ''' Read copies the named item into data, so decoding it as UTF-8 returns the text written
    ''' through Bytes.
    ''' </summary>
    Private Shared Function ReadText(ByVal storage As StorageStream, ByVal name As String) As String
        Dim data As New MemoryStream
        storage.Read(name, data)
        Return Text.Encoding.UTF8.GetString(data.ToArray())
    End Function

    <Fact>
    Sub ItemsWrittenByOneInstanceAreReadByAnother()
        Dim base As New MemoryStream
        ' With leaveOpen True the base stream stays usable after End Using, so it can be reopened
        ' below.
        Using storage As New StorageStream(base, True)
            storage.Write("甲", Bytes("hello world"))
            Dim source = Bytes("xxabc")
            ' Write copies from the source's current position, so skipping "xx" stores only "abc".
            source.Position = 2
            storage.Write("b", source)
        End Using
        Dim reopened As New StorageStream(base, True)
        Assert.Equal({"甲", "b"}, reopened.GetNames())
        Assert.Equal("hello world", ReadText(reopened, "甲"))
        Assert.Equal("abc", ReadText(reopened, "b"))
        ' SizeOf counts bytes: "hello world" is 11.
        Assert.Equal(11, reopened.SizeOf("甲"))
        Dim part As New MemoryStream
        ' Reading from offset 6 of "hello world" appends "world", 5 bytes, to part.
        Assert.Equal(5, reopened.Read("甲", 6, part))
        ' Offset 2 with a limit of 3 appends "llo", leaving "worldllo" in part.
        Assert.Equal(3, reopened.Read("甲", 2, part, 3))
        Assert.Equal("worldllo", Text.Encoding.UTF8.GetString(part.ToArray()))
        ' An offset past the end (20 against 11 bytes) reads nothing and returns 0.
        Assert.Equal(0, reopened.Read("甲", 20, part))
        Assert.Equal(0, New StorageStream(New MemoryStream).Count)
    End Sub

    <Fact>
    Sub WritingANameAgainReplacesIt()
        Dim base As New MemoryStream
        Dim storage As New StorageStream(base, True)
        storage.Write("a", Bytes("old"))
        ' The default comparer ignores case, so "A" replaces "a", the old item counts as removed,
        ' and the new spelling is kept.
        storage.Write("A", Bytes("newer"))
        Assert.Equal(1, storage.Count)
        Assert.Equal(1, storage.RemovedCount)
        ' RemovedCount survives reopening, so it is held in the base stream.
        Dim reopened As New StorageStream(base)
        Assert.Equal({"A"}, reopened.GetNames())
        Assert.Equal("newer", ReadText(reopened, "a"))
        Assert.Equal(1, reopened.RemovedCount)
    End Sub

    <Fact>
    Sub RemovedSlotsAreReusedByItemsThatFit()
        Dim base As New MemoryStream
        Dim storage As New StorageStream(base, True)
        ' A 20-byte item, so that the later 20-byte "c" fills its slot exactly.
        storage.Write("a", Bytes("12345678901234567890"))
        storage.Write("b", Bytes("keep"))
        Dim length = base.Length
        storage.Remove("a")
        Assert.False(storage.Contains("a"))
        Assert.Equal(1, storage.RemovedCount)
        ' 正好占满：重用
        storage.Write("c", Bytes("abcdefghijabcdefghij"))
        Assert.Equal(0, storage.RemovedCount)
        ' An unchanged base length shows the slot was reused rather than appended.
        Assert.Equal(length, base.Length)
        ' 空位较大：剩余部分成为新的已删除项
        storage.Remove("c")
        storage.Write("d", Bytes("xy"))
        Assert.Equal(1, storage.RemovedCount)
        ' The 2-byte "xy" fits inside the old 20-byte slot without growing the base stream.
        Assert.Equal(length, base.Length)
        ' 放不下：追加
        storage.Write("e", Bytes("0123456789"))
        Assert.Equal(1, storage.RemovedCount)
        Assert.True(base.Length > length)
        Dim reopened As New StorageStream(base)
        ' Sorted so the check does not rely on the order of reused slots.
        Assert.Equal({"b", "d", "e"}, reopened.GetNames().OrderBy(Function(n) n))
        Assert.Equal("keep", ReadText(reopened, "b"))
        Assert.Equal("xy", ReadText(reopened, "d"))
        Assert.Equal("0123456789", ReadText(reopened, "e"))
        Assert.Equal(1, reopened.RemovedCount)

        Dim copy As New MemoryStream
        ' CopyTo writes only live items, so the copy has no removed entries and is shorter than
        ' the base.
        reopened.CopyTo(copy)
        copy.Position = 0
        Dim copied As New StorageStream(copy)
        Assert.Equal({"b", "d", "e"}, copied.GetNames().OrderBy(Function(n) n))
        Assert.Equal(0, copied.RemovedCount)
        Assert.Equal("xy", ReadText(copied, "d"))
        Assert.True(copy.Length < base.Length)
    End Sub

    <Fact>
    Sub TypedValuesRoundTripAndMissingNamesGiveTheDefault()
        Dim base As New MemoryStream
        ' An empty Password and an unset NickName check that empty and Nothing both survive.
        Dim account As New QQAccount With {.Number = "10001", .Password = "", .Status = QQOnlineStatus.Busy, .Remark = "备注", .LastLoginTime = "2020-01-02"}
        Using storage As New StorageStream(base, True)
            storage.WritePoint("p", New Point(-3, 4))
            storage.WriteSize("s", New Size(5, 6))
            storage.WriteBoolean("t", True)
            storage.WriteInt32("i", -7)
            storage.WriteString("str", "文字")
            storage.WriteString("empty", "")
            storage.WriteString("none", Nothing)
            storage.WriteVersion("v", New Version(1, 2, 3))
            storage.WriteBytes("bytes", {1, 2, 0})
            storage.WriteTimeSpan("ts", TimeSpan.FromMinutes(90))
            ' The extra three-byte argument makes "acc" exactly 3 bytes larger than "acc2", as the
            ' SizeOf check shows.
            storage.WriteAccount("acc", account, {9, 9, 9})
            storage.WriteAccount("acc2", account)
        End Using
        Dim r As New StorageStream(base)
        ' "P" finds "p" because the default comparer ignores case.
        Assert.Equal(New Point(-3, 4), r.ReadPoint("P"))
        Assert.Equal(New Size(5, 6), r.ReadSize("s"))
        Assert.True(r.ReadBoolean("t"))
        Assert.Equal(-7, r.ReadInt32("i", 1))
        Assert.Equal("文字", r.ReadString("str"))
        Assert.Equal("", r.ReadString("empty", "x"))
        ' A stored Nothing is returned instead of the default "x".
        Assert.Null(r.ReadString("none", "x"))
        Assert.Equal(New Version(1, 2, 3), r.ReadVersion("v"))
        Assert.Equal(New Byte() {1, 2, 0}, r.ReadBytes("bytes"))
        Assert.Equal(TimeSpan.FromMinutes(90), r.ReadTimeSpan("ts"))
        For Each name In {"acc", "acc2"}
            Dim a = r.ReadAccount(name)
            Assert.Equal({"10001", "", Nothing, "备注", "2020-01-02"}, {a.Number, a.Password, a.NickName, a.Remark, a.LastLoginTime})
            Assert.Equal(QQOnlineStatus.Busy, a.Status)
        Next
        Assert.True(r.SizeOf("acc") = r.SizeOf("acc2") + 3)

        ' Missing names give the default passed in, or else Size.Empty, False or Nothing.
        Assert.Equal(New Point(1, 1), r.ReadPoint("x", New Point(1, 1)))
        Assert.Equal(Size.Empty, r.ReadSize("x"))
        Assert.True(r.ReadBoolean("x", True))
        Assert.False(r.ReadBoolean("x"))
        Assert.Equal(8, r.ReadInt32("x", 8))
        Assert.Equal("d", r.ReadString("x", "d"))
        Assert.Null(r.ReadString("x"))
        Assert.Null(r.ReadVersion("x"))
        Assert.Null(r.ReadBytes("x"))
        Assert.Null(r.ReadAccount("x"))
        Assert.Equal(TimeSpan.FromSeconds(1), r.ReadTimeSpan("x", TimeSpan.FromSeconds(1)))
    End Sub

    <Fact>
    Sub NamesCompareByTheComparerGiven()
        Dim base As New MemoryStream
        ' The ordinal comparer keeps "name" and "NAME" as two items.
        Dim storage As New StorageStream(base, True, StringComparer.Ordinal)
        storage.WriteInt32("name", 1)
        storage.WriteInt32("NAME", 2)
        Assert.Equal(2, storage.Count)
        Assert.Equal(1, storage.ReadInt32("name"))
        Assert.False(storage.Contains("Name"))
        ' Reopening with the default comparer finds "Name", since case is ignored.
        Dim ignoringCase As New StorageStream(base)
        Assert.True(ignoringCase.Contains("Name"))
    End Sub

    <Fact>
    Sub CloseAndDisposeLeaveTheBaseStreamOpenOnlyWithLeaveOpen()
        Dim base As New MemoryStream
        Dim storage As New StorageStream(base, True)
        storage.WriteInt32("i", 1)
        storage.Close()
        Assert.True(base.CanRead)
        Using New StorageStream(base, True)
        End Using
        Assert.True(base.CanRead)
        ' Without leaveOpen, disposing the storage also closes the base stream.
        Using New StorageStream(base)
        End Using
        Assert.False(base.CanRead)
        Dim other As New MemoryStream
        ' The overload taking a comparer but no leaveOpen flag also closes the base stream.
        Call New StorageStream(other, StringComparer.Ordinal).Close()
        Assert.False(other.CanRead)
    End Sub

End Class
