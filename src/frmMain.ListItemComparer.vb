Imports System.Management
Imports QQ登录器.frmMessage.MessageButtons
Imports QQ登录器.frmMessage.MessageIcon
Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "ListItemComparer"

    '列表排序实现
    Friend Class ListItemComparer
        Implements IComparer

        ''' <summary>
        ''' Index into SubItems for every item; a column past an item's last subitem throws.
        ''' </summary>
        Private _column As Integer
        Private _reverse As Boolean

        '当前依照排序的列号
        Public Property Column() As Integer
            Get
                Return _column
            End Get
            Set(ByVal value As Integer)
                _column = value
            End Set
        End Property

        '是否反向排序
        Public Property Reverse() As Boolean
            Get
                Return _reverse
            End Get
            Set(ByVal value As Boolean)
                _reverse = value
            End Set
        End Property

        '实现排序比较功能
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

            '获取两个要比较的项
            Dim itemx As ListViewItem = CType(x, ListViewItem)
            ' The list must hold only ListViewItem objects, or CType throws.
            Dim itemy As ListViewItem = CType(y, ListViewItem)

            '根据当前排序列决定执行哪种排序
            Select Case Column
                Case CST_ID

                    '根据WebID排序
                    '数字排序,无反向功能
                    Return CInt(itemx.SubItems(CST_ID).Text).CompareTo(CInt(itemy.SubItems(CST_ID).Text))
                Case CST_HEALTH, CST_QUALITY

                    '根据健康度或质量排序
                    If itemx.SubItems(Column).Text = "" Then Return If(itemy.SubItems(Column).Text = "", 0, -1)
                    If itemy.SubItems(Column).Text = "" Then Return 1

                    '转换成数字

                    Dim ix As Integer = CInt(itemx.SubItems(Column).Text.Trim("%"c))
                    ' "85%" becomes 85. Text that is not numeric after trimming makes CInt throw.
                    Dim iy As Integer = CInt(itemy.SubItems(Column).Text.Trim("%"c))

                    '健康度等不为0的排在前面
                    If ix = 0 Then Return If(iy = 0, 0, 1)
                    If iy = 0 Then Return -1

                    Return If(Reverse, iy.CompareTo(ix), ix.CompareTo(iy))
                Case CST_LOGIN_TIME

                    ' CDate parses with the current culture. Unparseable text throws.
                    Return If(Reverse, CDate(itemy.SubItems(Column).Text).CompareTo(CDate(itemx.SubItems(Column).Text)), CDate(itemx.SubItems(Column).Text).CompareTo(CDate(itemy.SubItems(Column).Text)))
                Case CST_STATUS
                    '状态相同则视为相等,离线的排在后面
                    If itemx.ImageIndex = itemy.ImageIndex Then Return 0
                    ' Offline items go last in both directions, because this check comes before
                    ' Reverse.
                    If itemx.ImageIndex = CST_OFFLINE Then Return 1
                    If itemy.ImageIndex = CST_OFFLINE Then Return -1
                    Return If(Reverse, itemy.ImageIndex.CompareTo(itemx.ImageIndex), itemx.ImageIndex.CompareTo(itemy.ImageIndex))
                Case Else

                    '按文字排序
                    Return If(Reverse, String.CompareOrdinal(itemy.SubItems(Column).Text, itemx.SubItems(Column).Text), String.CompareOrdinal(itemx.SubItems(Column).Text, itemy.SubItems(Column).Text))

            End Select

        End Function

    End Class

#End Region

End Class
