''' <summary>
''' Holds a guiname and lwcpname pair; ToString returns only guiname, so list controls that display
''' items show that text.
''' </summary>
Class VmodeAudioInput


    Property guiname As String
    Property lwcpname As String

    Sub New(guiname As String, lwcpname As String)
        Me.guiname = guiname
        Me.lwcpname = lwcpname
    End Sub

    Public Overrides Function ToString() As String
        Return guiname
    End Function


End Class
