Friend Class StorageStream
    Implements IDisposable
    ''' <summary>
    ''' Makes Dispose run its flush and close only once per instance.
    ''' </summary>
    Private _disposed As Boolean
    Private _leaveOpen As Boolean
    Private _stream As IO.Stream
    ''' <summary>
    ''' Offset just past the last whole record, where appended records begin; it can be smaller than
    ''' the stream length when fewer than HeaderSize bytes trail the last record.
    ''' </summary>
    Private _endPosition As Long
    Private _bufferSize As Integer
    ''' <summary>
    ''' Live records by name; since StorageItem is a structure, the dictionary holds the only
    ''' authoritative copy of each.
    ''' </summary>
    Private _items As Dictionary(Of String, StorageItem)
    ''' <summary>
    ''' Free slots, in the order they were found or freed; Write takes the first one whose CanReuse
    ''' accepts the new name and data lengths.
    ''' </summary>
    Private _removedItems As List(Of StorageItem)

    ''' <summary>
    ''' 项头的字节数：删除标志（1）、名称长度（Int32）、数据长度（Int64）
    ''' </summary>
    Private Const HeaderSize As Integer = 13

    ''' <summary>
    ''' Both optional settings take their defaults here: leaveOpen is False, and the comparer
    ''' becomes StringComparer.OrdinalIgnoreCase through the chained overload.
    ''' </summary>
    Public Sub New(ByVal stream As IO.Stream)
        Me.New(stream, False)
    End Sub

    ''' <summary>
    ''' With no comparer given, names are compared ordinally with case ignored, so the result does
    ''' not depend on the current culture.
    ''' </summary>
    Public Sub New(ByVal stream As IO.Stream, ByVal leaveOpen As Boolean)
        Me.New(stream, leaveOpen, StringComparer.OrdinalIgnoreCase)
    End Sub

    ''' <summary>
    ''' A caller choosing its own comparer still gets leaveOpen False.
    ''' </summary>
    Public Sub New(ByVal stream As IO.Stream, ByVal comparer As IEqualityComparer(Of String))
        Me.New(stream, False, comparer)
    End Sub

    ''' <summary>
    ''' Every other constructor ends up here, so defaults for leaveOpen and the comparer are set
    ''' only by the shorter overloads.
    ''' </summary>
    Public Sub New(ByVal stream As IO.Stream, ByVal leaveOpen As Boolean, ByVal comparer As IEqualityComparer(Of String))
        _stream = stream
        _leaveOpen = leaveOpen
        _bufferSize = 4096
        _items = New Dictionary(Of String, StorageItem)(comparer)
        _removedItems = New List(Of StorageItem)
        ' 从头扫描已有的项，_endPosition 停在最后一项之后
        Using reader As New IO.BinaryReader(_stream, Text.Encoding.UTF8, True)
            ' Stops once a whole header no longer fits, e.g. length 40 with _endPosition 30 gives
            ' 43 > 40, so trailing bytes are never parsed.
            Do While _endPosition + HeaderSize <= _stream.Length
                ' Position is set on every pass because removed records skip their name bytes, so
                ' the reader is not left at the next record.
                _stream.Position = _endPosition
                Dim item As New StorageItem(reader.ReadBytes(HeaderSize), _endPosition)
                If item.IsRemoved Then
                    _removedItems.Add(item)
                Else
                    ' The name follows the header directly, so the reader is already at
                    ' NamePosition; if a name appears twice, the later record replaces the earlier
                    ' one in _items.
                    _items(Text.Encoding.UTF8.GetString(reader.ReadBytes(item.NameLength))) = item
                End If
                ' EndPosition covers header, name and data, so this jumps to the next record's
                ' flag byte, live or removed.
                _endPosition = item.EndPosition
            Loop
        End Using
    End Sub

    Public Overridable Sub Close()
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If _disposed Then Return
        If disposing Then
            ' Flushes only writable streams, so a read-only stream can still be disposed.
            If _stream.CanWrite Then _stream.Flush()
            If Not _leaveOpen Then _stream.Close()
        End If
        _disposed = True
    End Sub
    ''' <summary>
    ''' 只把未删除的项按原顺序写入 stream，结果是一个有效的存储流
    ''' </summary>
    Public Overridable Sub CopyTo(ByVal stream As IO.Stream)
        ' Ordering by StartPosition writes records in stream order; removed records are left out,
        ' so a stream built from this output has no free slots when opened.
        For Each pair In _items.OrderBy(Function(p) p.Value.StartPosition)
            ' Records in _items have flag 0, and GetStruct(True) leaves NameLength zero bytes
            ' after the header for the name.
            Dim header = pair.Value.GetStruct(True)
            ' Encodes the key into the space reserved after the header.
            Text.Encoding.UTF8.GetBytes(pair.Key, 0, pair.Key.Length, header, HeaderSize)
            stream.Write(header, 0, header.Length)
            ' Appends this record's data right after its header; this moves _stream.Position but
            ' not the target's order.
            Read(pair.Key, stream)
        Next
    End Sub
    Public Overridable Sub Remove(ByVal name As String)
        Dim item As StorageItem
        ' A name that is not present is a no-op.
        If Not _items.TryGetValue(name, item) Then Return
        ' Sets the flag on the local copy, so CanReuse will accept it once it is in _removedItems.
        item.IsRemoved = True
        _stream.Position = item.StartPosition
        ' Only the flag byte is rewritten; the lengths stay, so a later scan still skips the whole
        ' record.
        _stream.WriteByte(1)
        _items.Remove(name)
        _removedItems.Add(item)
    End Sub
    Public Overridable Sub Write(ByVal name As String, ByVal stream As IO.Stream)
        ' Takes everything from the current position to the end, so the source stream must support
        ' Length.
        Write(name, stream, stream.Length - stream.Position)
    End Sub
    Public Overridable Sub Write(ByVal name As String, ByVal stream As IO.Stream, ByVal length As Long)
        Dim nameBytes = Text.Encoding.UTF8.GetBytes(name)
        ' 同名的旧项先删除
        Remove(name)
        Dim item As StorageItem
        Dim index = _removedItems.FindIndex(Function(r) r.CanReuse(nameBytes.Length, length))
        If index >= 0 Then
            Dim slot = _removedItems(index)
            _removedItems.RemoveAt(index)
            ' Takes the slot's start offset but the new lengths; IsRemoved stays False.
            item = New StorageItem(slot.StartPosition) With {.NameLength = nameBytes.Length, .DataLength = length}
            ' If the ends are equal the slot is an exact fit and nothing is left over.
            If item.EndPosition < slot.EndPosition Then
                ' 空位的剩余部分成为一个新的已删除项
                Dim rest As New StorageItem(item.EndPosition) With {.IsRemoved = True, .DataLength = slot.EndPosition - item.EndPosition - HeaderSize}
                Dim restHeader = rest.GetStruct(False)
                _stream.Position = rest.StartPosition
                ' The leftover header has NameLength 0, so its data area starts right after the
                ' header.
                _stream.Write(restHeader, 0, restHeader.Length)
                _removedItems.Add(rest)
            End If
        Else
            item = New StorageItem(_endPosition) With {.NameLength = nameBytes.Length, .DataLength = length}
            ' _endPosition moves before any data is copied.
            _endPosition = item.EndPosition
        End If
        Dim header = item.GetStruct(True)
        nameBytes.CopyTo(header, HeaderSize)
        _stream.Position = item.StartPosition
        _stream.Write(header, 0, header.Length)
        ' CopyData throws EndOfStreamException if the source holds fewer than length bytes.
        CopyData(stream, _stream, length)
        _items(name) = item
    End Sub
    Public Overridable Sub WritePoint(ByVal name As String, ByVal value As System.Drawing.Point)
        ' A point is two Int32 values, 8 bytes, in the order ReadPoint reads them.
        WriteValue(name, Sub(w)
                             w.Write(value.X)
                             w.Write(value.Y)
                         End Sub)
    End Sub
    Public Overridable Sub WriteSize(ByVal name As String, ByVal value As System.Drawing.Size)
        WriteValue(name, Sub(w)
                             w.Write(value.Width)
                             w.Write(value.Height)
                         End Sub)
    End Sub
    Public Overridable Sub WriteBoolean(ByVal name As String, ByVal value As Boolean)
        WriteValue(name, Sub(w) w.Write(value))
    End Sub
    Public Overridable Sub WriteInt32(ByVal name As String, ByVal value As Int32)
        WriteValue(name, Sub(w) w.Write(value))
    End Sub
    Public Overridable Sub WriteString(ByVal name As String, ByVal value As String)
        WriteValue(name, Sub(w) WriteText(w, value))
    End Sub
    Public Overridable Sub WriteVersion(ByVal name As String, ByVal value As Version)
        ' A Nothing version is stored as a False flag and no text, which ReadVersion turns back
        ' into Nothing.
        WriteValue(name, Sub(w) WriteText(w, If(value Is Nothing, Nothing, value.ToString())))
    End Sub
    Public Overridable Sub WriteBytes(ByVal name As String, ByVal value As Byte())
        ' Stores the array as is, with no flag or length prefix; ReadBytes takes its length from
        ' the record size.
        Write(name, New IO.MemoryStream(value), value.Length)
    End Sub
    Public Overridable Sub WriteAccount(ByVal name As String, ByVal value As QQAccount)
        WriteAccount(name, value, Nothing)
    End Sub
    ''' <summary>
    ''' This overload takes an extra token byte array alongside the account.
    ''' </summary>
    Public Overridable Sub WriteAccount(ByVal name As String, ByVal value As QQAccount, ByVal token As Byte())
        ' token 写在帐户各字段之后，ReadAccount 不读它
        WriteValue(name, Sub(w)
                             WriteText(w, value.Number)
                             WriteText(w, value.Password)
                             WriteText(w, value.NickName)
                             ' The status is stored as its Int32 value.
                             w.Write(CInt(value.Status))
                             WriteText(w, value.Remark)
                             WriteText(w, value.LastLoginTime)
                             If token IsNot Nothing Then w.Write(token)
                         End Sub)
    End Sub
    Public Overridable Sub WriteTimeSpan(ByVal name As String, ByVal value As TimeSpan)
        WriteValue(name, Sub(w) w.Write(value.Ticks))
    End Sub
    Public Overridable Function ReadTimeSpan(ByVal name As String, ByVal defaultValue As TimeSpan) As TimeSpan
        ' The value is stored as an Int64 tick count, matching WriteTimeSpan.
        Return ReadValue(name, defaultValue, Function(r) New TimeSpan(r.ReadInt64()))
    End Function
    Public Overridable Function ReadTimeSpan(ByVal name As String) As TimeSpan
        Return ReadTimeSpan(name, TimeSpan.Zero)
    End Function
    Public Overridable Function ReadPoint(ByVal name As String, ByVal defaultValue As System.Drawing.Point) As System.Drawing.Point
        Return ReadValue(name, defaultValue, Function(r) New System.Drawing.Point(r.ReadInt32(), r.ReadInt32()))
    End Function
    Public Overridable Function ReadPoint(ByVal name As String) As System.Drawing.Point
        Return ReadPoint(name, System.Drawing.Point.Empty)
    End Function
    Public Overridable Function ReadSize(ByVal name As String, ByVal defaultValue As System.Drawing.Size) As System.Drawing.Size
        Return ReadValue(name, defaultValue, Function(r) New System.Drawing.Size(r.ReadInt32(), r.ReadInt32()))
    End Function
    Public Overridable Function ReadSize(ByVal name As String) As System.Drawing.Size
        Return ReadSize(name, System.Drawing.Size.Empty)
    End Function
    Public Overridable Function ReadBoolean(ByVal name As String, ByVal defaultValue As Boolean) As Boolean
        Return ReadValue(name, defaultValue, Function(r) r.ReadBoolean())
    End Function
    Public Overridable Function ReadBoolean(ByVal name As String) As Boolean
        Return ReadBoolean(name, False)
    End Function
    Public Overridable Function ReadInt32(ByVal name As String, ByVal defaultValue As Int32) As Int32
        Return ReadValue(name, defaultValue, Function(r) r.ReadInt32())
    End Function
    Public Overridable Function ReadInt32(ByVal name As String) As Int32
        Return ReadInt32(name, 0)
    End Function
    Public Overridable Function ReadString(ByVal name As String, ByVal defaultValue As String) As String
        Return ReadValue(name, defaultValue, AddressOf ReadText)
    End Function
    Public Overridable Function ReadString(ByVal name As String) As String
        Return ReadString(name, Nothing)
    End Function
    Public Overridable Function ReadBytes(ByVal name As String) As Byte()
        ' The reader's BaseStream is the MemoryStream holding exactly this record's data, so its
        ' Length is the record's data length.
        Return ReadValue(Of Byte())(name, Nothing, Function(r) r.ReadBytes(CInt(r.BaseStream.Length)))
    End Function
    Public Overridable Function ReadVersion(ByVal name As String, ByVal defaultValue As Version) As Version
        Return ReadValue(name, defaultValue, Function(r)
                                                 Dim text = ReadText(r)
                                                 ' Version(String) throws on text it cannot parse.
                                                 Return If(text Is Nothing, Nothing, New Version(text))
                                             End Function)
    End Function
    Public Overridable Function ReadVersion(ByVal name As String) As Version
        Return ReadVersion(name, Nothing)
    End Function
    Public Overridable Function ReadAccount(ByVal name As String) As QQAccount
        ' The field order matches WriteAccount; any token bytes after LastLoginTime are left
        ' unread.
        Return ReadValue(name, Nothing, Function(r) New QQAccount With {
                             .Number = ReadText(r),
                             .Password = ReadText(r),
                             .NickName = ReadText(r),
                             .Status = CType(r.ReadInt32(), QQOnlineStatus),
                             .Remark = ReadText(r),
                             .LastLoginTime = ReadText(r)})
    End Function
    Public Overridable Function GetNames() As String()
        ' Dictionary key order, which need not match record order in the stream.
        Return _items.Keys.ToArray()
    End Function
    Public Overridable Function Contains(ByVal name As String) As Boolean
        Return _items.ContainsKey(name)
    End Function
    Public Overridable Function SizeOf(ByVal name As String) As Long
        ' Indexing throws KeyNotFoundException for an unknown name, unlike the ReadX helpers.
        Return _items(name).DataLength
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal stream As IO.Stream) As Long
        Return Read(name, 0, stream)
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal position As Long, ByVal stream As IO.Stream) As Long
        ' Long.MaxValue means read to the end of the data.
        Return Read(name, position, stream, Long.MaxValue)
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal position As Long, ByVal stream As IO.Stream, ByVal byteCount As Long) As Long
        Dim item = _items(name)
        ' Clamps to the remaining data, e.g. DataLength 100, position 90, byteCount 50 gives
        ' Min(50, 10) = 10; a position past the end gives a negative value, which becomes 0.
        Dim count = Math.Max(0L, Math.Min(byteCount, item.DataLength - position))
        _stream.Position = item.DataPosition + position
        CopyData(_stream, stream, count)
        ' Returns the number of bytes actually copied.
        Return count
    End Function
    Public Overridable ReadOnly Property BaseStream As IO.Stream
        Get
            Return _stream
        End Get
    End Property
    ''' <summary>
    ''' BufferSize can be both read and set, so it may change between calls on the same instance.
    ''' </summary>
    Public Overridable Property BufferSize() As Integer
        Get
            Return _bufferSize
        End Get
        Set(ByVal value As Integer)
            If value <= 0 Then Throw New ArgumentOutOfRangeException("value")
            _bufferSize = value
        End Set
    End Property
    Public Overridable ReadOnly Property Count() As Int32
        Get
            Return _items.Count
        End Get
    End Property
    Public Overridable ReadOnly Property RemovedCount() As Int32
        Get
            Return _removedItems.Count
        End Get
    End Property

    ''' <summary>
    ''' 从 source 复制 count 个字节到 target
    ''' </summary>
    Private Sub CopyData(ByVal source As IO.Stream, ByVal target As IO.Stream, ByVal count As Long)
        ' The buffer is sized from the current BufferSize on each call.
        Dim buffer(_bufferSize - 1) As Byte
        Do While count > 0
            ' Never asks for more than the buffer holds, so the CInt cannot overflow.
            Dim read = source.Read(buffer, 0, CInt(Math.Min(buffer.Length, count)))
            ' A source that ends early throws rather than leaving a short record.
            If read = 0 Then Throw New IO.EndOfStreamException()
            target.Write(buffer, 0, read)
            count -= read
        Loop
    End Sub

    Private Sub WriteValue(ByVal name As String, ByVal write As Action(Of IO.BinaryWriter))
        Using data As New IO.MemoryStream, writer As New IO.BinaryWriter(data)
            write(writer)
            writer.Flush()
            ' Rewinds so that Write's Length minus Position covers the whole serialized value.
            data.Position = 0
            Me.Write(name, data)
        End Using
    End Sub

    ''' <summary>
    ''' 名称不存在时返回 defaultValue
    ''' </summary>
    Private Function ReadValue(Of T)(ByVal name As String, ByVal defaultValue As T, ByVal read As Func(Of IO.BinaryReader, T)) As T
        ' Missing names return defaultValue without touching _stream.
        If Not Contains(name) Then Return defaultValue
        Using data As New IO.MemoryStream, reader As New IO.BinaryReader(data)
            Me.Read(name, data)
            ' Read leaves the MemoryStream at its end, so it is rewound before parsing.
            data.Position = 0
            ' The delegate decides how many bytes to consume; any extra record bytes are ignored.
            Return read(reader)
        End Using
    End Function

    ''' <summary>
    ''' 字符串前写一个标志，以区分 Nothing 和空串
    ''' </summary>
    Private Shared Sub WriteText(ByVal writer As IO.BinaryWriter, ByVal value As String)
        writer.Write(value IsNot Nothing)
        ' BinaryWriter writes the string with a length prefix, which ReadString relies on.
        If value IsNot Nothing Then writer.Write(value)
    End Sub

    Private Shared Function ReadText(ByVal reader As IO.BinaryReader) As String
        If reader.ReadBoolean() Then Return reader.ReadString()
        Return Nothing
    End Function

    ''' <summary>
    ''' StorageItem is a value type. Reading one from _items or _removedItems gives a copy, so
    ''' changing its fields has no effect on the stored entry until the copy is assigned back.
    ''' </summary>
    Private Structure StorageItem
        ''' <summary>
        ''' Offset of the record's flag byte in the stream.
        ''' </summary>
        Public StartPosition As Long
        Public IsRemoved As Boolean
        Public NameLength As Integer
        Public DataLength As Long
        Public Sub New(ByVal start As Long)
            StartPosition = start
        End Sub
        Public Sub New(ByVal itemStruct As Byte(), ByVal start As Long)
            StartPosition = start
            ' Header layout: byte 0 is the flag, bytes 1-4 the Int32 name length, bytes 5-12 the
            ' Int64 data length, in BitConverter's byte order.
            IsRemoved = itemStruct(0) <> 0
            NameLength = BitConverter.ToInt32(itemStruct, 1)
            DataLength = BitConverter.ToInt64(itemStruct, 5)
        End Sub

        ''' <summary>
        ''' 已删除的空位只在名称和数据正好占满它，或剩余部分还能放下一个项头时才能重用
        ''' </summary>
        Public Function CanReuse(ByVal requiredNameLength As Integer, ByVal requiredDataLength As Long) As Boolean
            ' Example: a slot with name 4 and data 20 has 24; a need of 3+21 = 24 fits exactly,
            ' and a need of 3+10 = 13 is refused because 24 < 13+13.
            Dim required = requiredNameLength + requiredDataLength
            Dim available = NameLength + DataLength
            Return IsRemoved AndAlso (available = required OrElse available >= required + HeaderSize)
        End Function
        ''' <summary>
        ''' 返回项头的字节；withName 为 True 时其后留出名称的位置
        ''' </summary>
        Public Function GetStruct(ByVal withName As Boolean) As Byte()
            ' With withName, the array is header plus NameLength bytes so the caller can copy the
            ' name in at offset HeaderSize.
            Dim result(HeaderSize + If(withName, NameLength, 0) - 1) As Byte
            result(0) = If(IsRemoved, CByte(1), CByte(0))
            BitConverter.GetBytes(NameLength).CopyTo(result, 1)
            BitConverter.GetBytes(DataLength).CopyTo(result, 5)
            Return result
        End Function
        Public ReadOnly Property NamePosition() As Long
            Get
                ' The name starts right after the fixed header.
                Return StartPosition + HeaderSize
            End Get
        End Property
        Public ReadOnly Property DataPosition() As Long
            Get
                Return NamePosition + NameLength
            End Get
        End Property
        Public ReadOnly Property EndPosition() As Long
            Get
                ' The end is the start of the next record or slot.
                Return DataPosition + DataLength
            End Get
        End Property
    End Structure
End Class
