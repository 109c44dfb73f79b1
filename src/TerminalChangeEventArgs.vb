''' <summary>
''' Defines two event argument types: one carries a source whose allocation changed, and the other
''' carries a terminal together with a Removed flag.
''' </summary>
Public Class LivewireSourceAllocationChangeEventArgs
    Inherits EventArgs
    Private m_Source As LivewireSource
    Property Source As LivewireSource
        Get
            Return m_Source
        End Get
        Set(value As LivewireSource)
            m_Source = value
        End Set
    End Property
    Public Overrides Function ToString() As String
        ' LivewireSource has no ToString override, so this yields its type name; it throws
        ' NullReferenceException if Source was never set.
        Return Source.ToString
    End Function
End Class
Public Class TerminalChangeEventArgs
    Inherits EventArgs
    Private m_Terminal As LivewireTerminal
    Private m_Removed As Boolean

    Property Terminal As LivewireTerminal
        Get
            Return m_Terminal
        End Get
        Set(value As LivewireTerminal)
            m_Terminal = value
        End Set
    End Property
    Property Removed As Boolean
        Get
            Return m_Removed
        End Get
        Set(value As Boolean)
            m_Removed = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ' Delegates to LivewireTerminal.ToString, giving hardware id, name and address; it throws
        ' if Terminal was never set.
        Return Terminal.ToString
    End Function
End Class
