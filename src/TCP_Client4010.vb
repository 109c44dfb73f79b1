Option Compare Text
Imports System.Net.Sockets

''' <summary>
''' One connection to a device's port 4010 (LWCP), created by Server4010.Listen. The program sends
''' EVENT lines to these clients through broadcastmessage; received lines are logged.
''' </summary>
Public Class TCP_Client4010
    Public Shared AllClient4010 As New List(Of TCP_Client4010)
    Public Shared Event whocon As whoconEventHandler
    Public Shared Event whodiscon As whodisconEventHandler
    Public Shared Event datain As datainEventHandler
    Public Shared Event dataout As dataoutEventHandler
    Private _client As TcpClient
    Private data() As Byte
    Public whoConnected As String
    Public ver_device As Device

    Public Sub New(ByVal client As TcpClient, ByVal device As Device)
        _client = client
        whoConnected = client.Client.RemoteEndPoint.ToString
        ver_device = device
        SyncLock AllClient4010
            AllClient4010.Add(Me)
        End SyncLock
        RaiseEvent whocon(whoConnected, device)
        ReDim data(_client.ReceiveBufferSize - 1)
        _client.GetStream().BeginRead(data, 0, _client.ReceiveBufferSize, AddressOf ReceiveMessage, Nothing)
    End Sub

    Public Sub ReceiveMessage(ByVal ar As IAsyncResult)
        Try
            Dim bytesIn As Integer = _client.GetStream.EndRead(ar)
            If bytesIn < 1 Then
                disconnect()
                Exit Sub
            End If
            For Each line As String In Split(System.Text.Encoding.ASCII.GetString(data, 0, bytesIn), vbLf)
                line = line.Replace(vbCr, "")
                If line <> "" Then
                    RaiseEvent datain(New log_message(Date.Now, "LWCP", "RX", ver_device.ip, whoConnected, line), ver_device.guid)
                End If
            Next
            _client.GetStream.BeginRead(data, 0, _client.ReceiveBufferSize, AddressOf ReceiveMessage, Nothing)
        Catch ex As Exception
            disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Closes this connection and reports it once; a client already taken off the list is not
    ''' reported again.
    ''' </summary>
    Private Sub disconnect()
        _client.Close()
        Dim removed As Boolean
        SyncLock AllClient4010
            removed = AllClient4010.Remove(Me)
        End SyncLock
        If removed Then
            RaiseEvent whodiscon(whoConnected, ver_device)
        End If
    End Sub

    Public Sub purgeConnected4010Client()
        disconnect()
    End Sub

    Public Sub disconnectConnected4010Client(ByVal ip As String, ByVal port As String)
        Dim client As TCP_Client4010 = AllClient4010.Find(Function(c) c.whoConnected = ip & ":" & port)
        If client IsNot Nothing Then
            client.disconnect()
        End If
    End Sub

    Public Sub SendMessage(ByVal message As String)
        Try
            Dim outbuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(message)
            _client.GetStream().Write(outbuffer, 0, outbuffer.Length)
            RaiseEvent dataout(New log_message(Date.Now, "LWCP", "TX", whoConnected, ver_device.ip, message), ver_device.guid)
        Catch ex As Exception
            disconnect()
        End Try
    End Sub

    ''' <summary>Sends msg to every client connected to the device with this guid.</summary>
    Public Shared Sub broadcastmessage(ByVal msg As String, ByVal guid As String)
        Dim clients As List(Of TCP_Client4010)
        SyncLock AllClient4010
            clients = AllClient4010.FindAll(Function(c) c.ver_device.guid = guid)
        End SyncLock
        For Each client As TCP_Client4010 In clients
            client.SendMessage(msg)
        Next
    End Sub
End Class
