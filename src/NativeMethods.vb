' Stands in for user32's SendMessage with TCM_HITTEST (&H130D), which TabDragger sends to find the
' tab under the pointer. user32 does not exist here (under Mono the call returns 0, so every drag
' acted on the first tab), so that one message is answered from the TabControl's own GetTabRect.
Public Class NativeMethods
    Public Const TCM_HITTEST As Integer = &H130D

    Public Structure TCHITTESTINFO
        Public pt As Point
        Public flags As Integer
        Public Sub New(p As Point)
            pt = p
        End Sub
    End Structure

    ''' <summary>
    ''' Returns the index of the tab whose rectangle holds lParam.pt (client coordinates), or -1 for
    ''' none or for any other message.
    ''' </summary>
    Public Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As IntPtr, ByRef lParam As TCHITTESTINFO) As Integer
        Dim tc As TabControl = TryCast(Control.FromHandle(hWnd), TabControl)
        If msg = TCM_HITTEST AndAlso tc IsNot Nothing Then
            For i As Integer = 0 To tc.TabCount - 1
                If tc.GetTabRect(i).Contains(lParam.pt) Then Return i
            Next
        End If
        Return -1
    End Function
End Class
