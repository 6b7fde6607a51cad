Friend Class StorageStream
    Implements IDisposable
    Private _disposed As Boolean
    Private _leaveOpen As Boolean
    Private _stream As IO.Stream
    Private _endPosition As Long
    Private _bufferSize As Integer
    Private _items As Dictionary(Of String, StorageItem)
    Private _removedItems As List(Of StorageItem)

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
    End Sub

    Public Overridable Sub Close()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    End Sub
    Public Overridable Sub CopyTo(ByVal stream As IO.Stream)
    End Sub
    Public Overridable Sub Remove(ByVal name As String)
    End Sub
    Public Overridable Sub Write(ByVal name As String, ByVal stream As IO.Stream)
    End Sub
    Public Overridable Sub Write(ByVal name As String, ByVal stream As IO.Stream, ByVal length As Long)
    End Sub
    Public Overridable Sub WritePoint(ByVal name As String, ByVal value As System.Drawing.Point)
    End Sub
    Public Overridable Sub WriteSize(ByVal name As String, ByVal value As System.Drawing.Size)
    End Sub
    Public Overridable Sub WriteBoolean(ByVal name As String, ByVal value As Boolean)
    End Sub
    Public Overridable Sub WriteInt32(ByVal name As String, ByVal value As Int32)
    End Sub
    Public Overridable Sub WriteString(ByVal name As String, ByVal value As String)
    End Sub
    Public Overridable Sub WriteVersion(ByVal name As String, ByVal value As Version)
    End Sub
    Public Overridable Sub WriteBytes(ByVal name As String, ByVal value As Byte())
    End Sub
    Public Overridable Sub WriteAccount(ByVal name As String, ByVal value As QQAccount)
    End Sub
    ''' <summary>
    ''' This overload takes an extra token byte array alongside the account.
    ''' </summary>
    Public Overridable Sub WriteAccount(ByVal name As String, ByVal value As QQAccount, ByVal token As Byte())
    End Sub
    Public Overridable Sub WriteTimeSpan(ByVal name As String, ByVal value As TimeSpan)
    End Sub
    Public Overridable Function ReadTimeSpan(ByVal name As String, ByVal defaultValue As TimeSpan) As TimeSpan
    End Function
    Public Overridable Function ReadTimeSpan(ByVal name As String) As TimeSpan
    End Function
    Public Overridable Function ReadPoint(ByVal name As String, ByVal defaultValue As System.Drawing.Point) As System.Drawing.Point
    End Function
    Public Overridable Function ReadPoint(ByVal name As String) As System.Drawing.Point
    End Function
    Public Overridable Function ReadSize(ByVal name As String, ByVal defaultValue As System.Drawing.Size) As System.Drawing.Size
    End Function
    Public Overridable Function ReadSize(ByVal name As String) As System.Drawing.Size
    End Function
    Public Overridable Function ReadBoolean(ByVal name As String, ByVal defaultValue As Boolean) As Boolean
        Return True
    End Function
    Public Overridable Function ReadBoolean(ByVal name As String) As Boolean
        Return True
    End Function
    Public Overridable Function ReadInt32(ByVal name As String, ByVal defaultValue As Int32) As Int32
    End Function
    Public Overridable Function ReadInt32(ByVal name As String) As Int32
    End Function
    Public Overridable Function ReadString(ByVal name As String, ByVal defaultValue As String) As String
        Return ""
    End Function
    Public Overridable Function ReadString(ByVal name As String) As String
        Return ""
    End Function
    Public Overridable Function ReadBytes(ByVal name As String) As Byte()
    End Function
    Public Overridable Function ReadVersion(ByVal name As String, ByVal defaultValue As Version) As Version
    End Function
    Public Overridable Function ReadVersion(ByVal name As String) As Version
    End Function
    Public Overridable Function ReadAccount(ByVal name As String) As QQAccount
    End Function
    Public Overridable Function GetNames() As String()
    End Function
    Public Overridable Function Contains(ByVal name As String) As Boolean
        Return True
    End Function
    Public Overridable Function SizeOf(ByVal name As String) As Long
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal stream As IO.Stream) As Long
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal position As Long, ByVal stream As IO.Stream) As Long
    End Function
    Public Overridable Function Read(ByVal name As String, ByVal position As Long, ByVal stream As IO.Stream, ByVal byteCount As Long) As Long
    End Function
    Public Overridable ReadOnly Property BaseStream As IO.Stream
        Get
        End Get
    End Property
    ''' <summary>
    ''' BufferSize can be both read and set, so it may change between calls on the same instance.
    ''' </summary>
    Public Overridable Property BufferSize() As Integer
        Get
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property
    Public Overridable ReadOnly Property Count() As Int32
        Get
        End Get
    End Property
    Public Overridable ReadOnly Property RemovedCount() As Int32
        Get
        End Get
    End Property

    ''' <summary>
    ''' StorageItem is a value type. Reading one from _items or _removedItems gives a copy, so
    ''' changing its fields has no effect on the stored entry until the copy is assigned back.
    ''' </summary>
    Private Structure StorageItem
        Public StartPosition As Long
        Public IsRemoved As Boolean
        Public NameLength As Integer
        Public DataLength As Long
        Public Sub New(ByVal start As Long)
        End Sub
        Public Sub New(ByVal itemStruct As Byte(), ByVal start As Long)
        End Sub

        Public Function CanReuse(ByVal requiredNameLength As Integer, ByVal requiredDataLength As Long) As Boolean
            Return True
        End Function
        Public Function GetStruct(ByVal name As Boolean) As Byte()
        End Function
        Public ReadOnly Property NamePosition() As Long
            Get
            End Get
        End Property
        Public ReadOnly Property DataPosition() As Long
            Get
            End Get
        End Property
        Public ReadOnly Property EndPosition() As Long
            Get
            End Get
        End Property
    End Structure
End Class
