Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' One multicast GPIO receiver of a device (AddDevice makes two, on ports 2055 and 2060 of
''' 239.192.255.4). Every datagram is handed to the Shared mcastin event with the device it was
''' received for; one handler serves all endpoints.
''' </summary>
Public Class MulticastEndpoint
    Public ver_device As Device
    Public localInterfaceList As New List(Of IPAddress)
    Public multicastJoinList As New List(Of IPAddress)
    Public bindAddress As IPAddress = IPAddress.Any
    Public port As Integer
    Private mcastSocket As Socket
    Private dataBuffer As Byte()

    Public Shared Event mcastin(ByVal ver_device As Device, ByVal port As Integer, ByVal remote As IPEndPoint, ByVal data As Byte())

    Public Sub New(ByVal ver_device As Device)
        Me.ver_device = ver_device
    End Sub

    ''' <summary>
    ''' Binds the port (shared with the other devices' endpoints), joins every group of
    ''' multicastJoinList on every address of localInterfaceList and starts receiving on a
    ''' background thread.
    ''' </summary>
    Public Sub Create(ByVal port As Integer, ByVal bufferSize As Integer)
        Me.port = port
        mcastSocket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        mcastSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        mcastSocket.Bind(New IPEndPoint(ReceiveAddress(bindAddress), port))
        For Each group As IPAddress In multicastJoinList
            For Each iface As IPAddress In localInterfaceList
                mcastSocket.SetSocketOption(SocketOptionLevel.IP, SocketOptionName.AddMembership, New MulticastOption(group, iface))
            Next
        Next
        dataBuffer = New Byte(bufferSize - 1) {}
        Dim listen As New Thread(AddressOf BeginListen)
        listen.IsBackground = True
        listen.Start()
    End Sub

    ''' <summary>
    ''' Windows hands group traffic to a socket bound to the interface address, Linux only to one
    ''' bound to the wildcard (or group) address, so there the receivers bind the wildcard; the
    ''' join stays on the device's address.
    ''' </summary>
    Public Shared Function ReceiveAddress(ByVal address As IPAddress) As IPAddress
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return IPAddress.Any
        Return address
    End Function

    Private Sub BeginListen()
        Dim remote As EndPoint = New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim count As Integer
            Try
                count = mcastSocket.ReceiveFrom(dataBuffer, remote)
            Catch ex As Exception
                ' Close ends the receive here.
                Exit Do
            End Try
            Dim data(count - 1) As Byte
            Array.Copy(dataBuffer, data, count)
            Try
                RaiseEvent mcastin(ver_device, port, DirectCast(remote, IPEndPoint), data)
            Catch ex As Exception
            End Try
        Loop
    End Sub

    Public Sub Close()
        If mcastSocket IsNot Nothing Then mcastSocket.Close()
    End Sub
End Class
