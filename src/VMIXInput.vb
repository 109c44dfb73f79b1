''' <summary>
''' Pairs two names set together by the constructor; only guiname becomes the instance's text, while
''' lwcpname is kept alongside it.
''' </summary>
Class VmixInput
    Public Property guiname As String
    Public Property lwcpname As String
    Public Sub New(guiname As String, lwcpname As String)
        Me.guiname = guiname
        Me.lwcpname = lwcpname
    End Sub
    ''' <summary>
    ''' List controls show guiname.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return guiname
    End Function
End Class
