''' <summary>
''' 双缓冲绘制的 ListView，刷新条目状态时不闪烁。
''' </summary>
Class OptimizedListView
    Inherits ListView

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

End Class
