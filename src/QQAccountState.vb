''' <summary>
''' Lists account states as Integer values, Offline 0 through Online 3.
''' </summary>
Friend Enum QQAccountState
    Offline
    Logging
    Queuing
    Online
End Enum
