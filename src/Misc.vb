' Two small data holders: one pairs a name with an integer id, the other pairs two strings.
Imports System.ServiceProcess

Public Class showprofile

    Public name As String
    Public id As Integer

    ''' <summary>
    ''' Private, so only code inside showprofile can create an instance.
    ''' </summary>
    Private Sub New(name As String, id As Integer)
        Me.name = name
        Me.id = id
    End Sub

End Class

Friend Class MonitorSource

    Public Property guiname As String
    Public Property lwcpname As String
    Public Sub New(guiname As String, lwcpname As String)
        Me.guiname = guiname
        Me.lwcpname = lwcpname
    End Sub

End Class
