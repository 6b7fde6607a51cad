''' <summary>
''' Lists manager states, numbered implicitly: Stopped 0, Starting 1, Paused 2.
''' </summary>
Friend Enum QQLoginManagerState
    Stopped
    Starting
    Paused
End Enum
