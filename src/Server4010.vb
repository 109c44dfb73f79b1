' Wraps a TcpListener bound to the given address and port, and adds each instance to the shared
' all_servers list when it is constructed. Listen blocks while it accepts connections, passing
' each one with the linked device to a new TCP_Client4010. It loops until accepting throws, which
' StopListening causes by closing the socket, so StopListening must run on another thread.
Imports System.Net
Imports System.Net.Sockets

Public Class Server4010
    Public port As Integer
    Public localIP_Address As IPAddress
    Private listener As TcpListener
    Public stop_server As Boolean = False
    Public client_device As Device
    Public Shared all_servers As New List(Of Server4010)

    Public Sub New(ByVal port As Integer, ip As String, device As Device)
        localIP_Address = IPAddress.Parse(ip)
        Me.port = port
        client_device = device
        listener = New TcpListener(localIP_Address, port)
        all_servers.Add(Me)
    End Sub

    ' Listen for connections
    Public Sub Listen()
        ' Start listening for connections
        Try
            listener.Start()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Any exception from AcceptTcpClient ends the loop silently, including the one raised
        ' after StopListening closes the socket.
        Try
            While True
                Dim client = New TCP_Client4010(listener.AcceptTcpClient(), client_device)
            End While
        Catch ex As Exception

        End Try
        listener.Stop()
    End Sub

    Public Sub StopListening()
        listener.Server.Close()
    End Sub

End Class
