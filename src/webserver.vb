' Starts an HTTP listener for the given address and port on its own thread, passing it the Device;
' close_server clears its active flag and closes its socket.
Imports System.Net.Sockets
Imports System.Net
Public Class webserver
    Public ver_device As Device
    Dim thread As Threading.Thread
    Dim httpServer As HttpServer
    Public Sub New(ipaddress As IPAddress, port As Integer, ver_device As Device)
        Me.httpServer = New MyHttpServer(ipaddress, port)
        Me.ver_device = ver_device
        thread = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf httpServer.listen))
        ' The Device is the thread's start argument, so listen receives it as an Object.
        thread.Start(ver_device)
    End Sub

    Public Sub close_server() 'Shut down
        httpServer.is_active = False
        httpServer.listener.Server.Close()
    End Sub

End Class
