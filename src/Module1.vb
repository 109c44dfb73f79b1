Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The port-93 (LWRD) listener of one device, the twin of Server4010: every accepted connection
''' becomes a TCP_Client of the device.
''' </summary>
Public Class Module1
    Public port As Integer
    Public localIP_Address As IPAddress
    Private listener As TcpListener
    Public client_device As Device
    Public Shared all_servers As New List(Of Module1)

    Public Sub New(ByVal port As Integer, ip As String, device As Device)
        localIP_Address = IPAddress.Parse(ip)
        Me.port = port
        client_device = device
        listener = New TcpListener(localIP_Address, port)
        all_servers.Add(Me)
    End Sub

    ' Listen for connections
    Public Sub Listen()
        Try
            listener.Start()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Try
            ' Blocks until StopListening closes the socket.
            While True
                Dim client = New TCP_Client(listener.AcceptTcpClient(), client_device)
            End While
        Catch ex As Exception

        End Try
        listener.Stop()
    End Sub

    Public Sub StopListening()
        listener.Server.Close()
    End Sub

End Class
