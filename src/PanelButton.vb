''' <summary>
''' A Button that records whether the mouse is held down on it: KeyState turns True after the base
''' mouse-down handling runs and False after mouse-up, so other code can read the pressed state.
''' </summary>
Public Class PanelButton
    Inherits Button
    Public Sub New()
        MyBase.New()

    End Sub

    Private _keystate As Boolean
    Public Property KeyState As Boolean
        Get
            Return _keystate
        End Get
        Set(value As Boolean)
            _keystate = value
        End Set
    End Property
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        KeyState = True
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        KeyState = False

    End Sub
End Class
