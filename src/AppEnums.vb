''' <summary>
''' Declares the program's enumerations, none with an explicit underlying type, so each is Integer
''' and numbers its members from 0 in order, except MoveDirection, where Up is 1, making Down, Top
''' and Bottom 2, 3 and 4; bracketed names escape VB keywords.
''' </summary>
Friend Enum CloseActionMode
    [Exit]
    Hide
End Enum

Friend Enum QQOnlineStatus
    None
    Online
    QMe
    Away
    Busy
    Mute
    Invisible
End Enum

Friend Enum MoveDirection
    Up = 1
    Down
    Top
    Bottom
End Enum

Friend Enum TransformMode
    [Import]
    [Export]
End Enum

Friend Enum AccountListColumnIndices
    Nickname
    Account
    LoginTime
    RunningTime
    RemainingTime
End Enum

Friend Enum MessageDialogButtons
    OK
    OKCancel
End Enum

Friend Enum MessageDialogIcon
    None
    [Error]
    Question
    Warning
    Information
End Enum

Friend Enum MessageDialogResult
    OK
    Cancel
End Enum

Friend Enum EditAccountMode
    Add
    Edit
End Enum

Friend Enum OptionPage
    Generic
    Task
    Security
    Advanced
End Enum
