''' <summary>
''' Callback signature for posting one message string.
''' </summary>
Friend Delegate Sub AddMessage(ByVal sNewMessage As String)


''' <summary>
''' None, value 0, turns tab dragging off.
''' </summary>
Public Enum TabDragBehavior
    None = 0
    TabDragArrange = 1 ' Tab pages can be dragged and arranged in TabControl
    TabDragOut = 2
End Enum
