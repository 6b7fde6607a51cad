''' <summary>表示条目的上下移动信息。</summary>
Friend Structure MovableInfo
    ''' <summary>获取或设置一个值，指示条目能否上移。</summary>
    Public Up As Boolean
    ''' <summary>获取或设置一个值，指示条目能否下移。</summary>
    Public Down As Boolean
    ''' <summary>获取或设置一个值，指示条目能否置顶。</summary>
    Public Top As Boolean
    ''' <summary>获取或设置一个值，指示条目能否置底。</summary>
    Public Bottom As Boolean
End Structure
