''' <summary>
''' Lists login outcomes; Unknown comes first, so it is the default value 0.
''' </summary>
Friend Enum QQLoginResult
    Unknown
    Succeed
    Timeouted
    Closed
    Unexpected
End Enum
