' Declares, as fields of the main window, every control and component it uses: a menu bar, a
' toolbar with a search combo box, a status bar, an account list with five columns and its own
' context menu, a tray icon with a second context menu, two image lists, a tooltip and five
' timers. Each is a Friend WithEvents field, so code anywhere in the assembly can reach it, and
' handlers in this class that name it in a Handles clause are attached whenever the field is
' assigned. The fields start as Nothing, so any use of them must come after they have been
' assigned. The private Boolean flag at the end starts as False and keeps its value between calls
' on the form.
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one moves its Handles-clause
    ''' handlers from the old object to the new one, so a control replaced at run time keeps its
    ''' event wiring. Assigning Nothing only detaches the handlers; it does not dispose the old
    ''' control.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents Statusbar As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' A ListView's LargeIcon view draws from its LargeImageList, and its SmallIcon, List and
    ''' Details views draw from its SmallImageList. An item's ImageIndex is looked up in whichever
    ''' list the current view uses, so the index means the same picture in every view only if both
    ''' lists are filled in the same order.
    ''' </summary>
    Friend WithEvents LargeImageList As System.Windows.Forms.ImageList
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents FileMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripItem can belong to only one strip at a time. A command offered in the main menu,
    ''' the toolbar and the list's context menu therefore needs a separate item field for each
    ''' place. Enabled, Checked and Text do not carry over between these copies, so each copy must
    ''' be updated on its own.
    ''' </summary>
    Friend WithEvents LoginAccountToolbarButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripStatusLabel sizes to its text unless Spring is set, in which case it takes the
    ''' StatusStrip's leftover width. Without Spring, long text here can push the items after it out
    ''' of view.
    ''' </summary>
    Friend WithEvents SelectionStatusbarLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LoginAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAccountToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddAccountToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteAccountToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditAccountToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveDownToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This drop-down button has its own item collection, so its three view items are different
    ''' objects from LargeIconViewMenuItem, SmallIconViewMenuItem and DetailsViewMenuItem in the
    ''' View menu. Keeping the checked view consistent means setting both sets.
    ''' </summary>
    Friend WithEvents ViewToolbarButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents LargeIconViewToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmallIconViewToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsViewToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IsTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TaskStartMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskPauseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskStopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopMostToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginStartToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LoginPauseToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LoginStopToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TaskMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TaskOptionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusbarSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Despite its name, this is declared as a drop-down button rather than a ToolStripStatusLabel.
    ''' That type is what lets it open a list of child items, such as the enqueue and dequeue
    ''' entries declared after it.
    ''' </summary>
    Friend WithEvents QueueStatusbarLabel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AccountDequeueStatusbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountEnqueueStatusbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusbarSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginControlMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountEnqueueMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountDequeueMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginStartMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginPauseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginStopMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeShortcutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginControlMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The same group of seven status items and three separators (None, Online, QMe, Away, Busy,
    ''' Mute, Invisible) appears four times. It is used for setting status and for logging in with a
    ''' status, once in the main menu and once in the list's context menu. A new status therefore
    ''' needs an item in each of the four groups, and each item raises its own Click event.
    ''' </summary>
    Friend WithEvents SetOnlineStatusAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsNoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsOnlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsQMeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsAwayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsBusyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsMuteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsInvisibleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuickSelectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectLoggingAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickSelectMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectQueuingAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectTaskAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectInvertedMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown with an explicit Show call. Declaring it attaches it to nothing.
    ''' </summary>
    Friend WithEvents AccountListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LoginAccountContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAccountContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsNoneContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsContextMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsOnlineContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsQMeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsContextMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsAwayContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsBusyContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsContextMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsInvisibleContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountListContextMenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IsTaskContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountListContextMenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddAccountContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAccountContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditAccountContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsNoneContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsContextMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsOnlineContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsQMeContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsContextMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsAwayContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsBusyContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsMuteContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOnlineStatusAsContextMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetOnlineStatusAsInvisibleContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountListContextMenuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUpContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveDownContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountListContextMenuSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MakeShortcutContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsNoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsOnlineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsQMeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsAwayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsBusyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMuteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginAccountAsMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginAccountAsInvisibleMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripComboBox wraps an ordinary ComboBox, which is reachable through its ComboBox
    ''' property. Members that exist only on ComboBox are set through that property.
    ''' </summary>
    Friend WithEvents AccountSearchToolbarComboBox As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Setting a docked strip's Visible to False removes it from layout. Docked or filling controls
    ''' such as the account list then grow into the freed space, and they shrink again when the
    ''' strip is shown.
    ''' </summary>
    Friend WithEvents ShowToolbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowStatusbarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LargeIconViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmallIconViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RefreshAccountListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Form.TopMost keeps the window above non-topmost windows even while it is inactive. This item
    ''' and TopMostToolbarButton are separate objects whose Checked states do not follow each other
    ''' or the form's TopMost value without code that sets them.
    ''' </summary>
    Friend WithEvents TopMostMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeOnLoginMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideOnMinimizedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTopicMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QQWebsiteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckUpdateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoginStateStatusbarLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SelectOfflineAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectOnlineAccountMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickSelectMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginErrorStatusbarLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusbarSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A NotifyIcon shows nothing until it has an Icon and Visible is True. Its tray icon can
    ''' linger after the process ends if it was still visible, so exit paths need to hide or dispose
    ''' it.
    ''' </summary>
    Friend WithEvents TaskbarNotifyIcon As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' This is a second, independent context menu for the tray icon. Items such as
    ''' ExitTaskbarContextMenuItem and AboutTaskbarContextMenuItem are their own instances, distinct
    ''' from the main-menu items with similar roles.
    ''' </summary>
    Friend WithEvents TaskbarContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowUITaskbarContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskbarContextMenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitTaskbarContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTopicTaskbarContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutTaskbarContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskbarContextMenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' All five timers here are System.Windows.Forms.Timer, whose Tick is raised on the UI thread
    ''' through the message loop. Tick handlers can therefore touch these controls directly without
    ''' Invoke, and no two ticks ever run at the same time. A slow handler stalls the whole window
    ''' and delays later ticks rather than running them in parallel.
    ''' </summary>
    Friend WithEvents UpdateRootTimer As System.Windows.Forms.Timer
    Friend WithEvents UpdateAccountListTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' The account list is typed as the project's own OptimizedListView rather than as a plain
    ''' ListView. Code that needs members specific to that type must go through this field's
    ''' declared type.
    ''' </summary>
    Friend WithEvents AccountList As QQ登录器.OptimizedListView
    ''' <summary>
    ''' A ListView shows these ColumnHeader objects only in Details view; the icon views show just
    ''' each item's text and image. SubItems are matched to columns by their index in the Columns
    ''' collection, not by DisplayIndex, so reordering columns also means reordering how subitems
    ''' are added.
    ''' </summary>
    Friend WithEvents NicknameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AccountColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LoginTimeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RunningTimeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RemainingTimeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UpdateToolbarTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' One ToolTip component can give text to any number of controls through SetToolTip. It can
    ''' also be shown on demand at a chosen point with Show, which allows a tip to describe a single
    ''' list item rather than the whole list.
    ''' </summary>
    Friend WithEvents AccountListToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LoginErrorFlashTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenClientMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LoginTestMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterPromptTimer As System.Windows.Forms.Timer

    '自动完成源是否需要更改
    Dim _autoCompleteSourceChanged As Boolean
End Class
