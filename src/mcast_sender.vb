Option Compare Text

Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' One sender of a device's Multicast GPIO page: a label, the Livewire channel (NumericUpDown1)
''' and five pins. Every pin change sends the channel and the five pin states (pressed = "L") from
''' the device's address to 239.192.255.4:2055 as an RUDP packet holding CMsg GPIO{CHAN, PINS}.
''' </summary>
Public Class mcast_sender
    Public ver_device As Device
    ''' <summary>
    ''' Holds the device guid (multicast_panel passes it), the key of the device's Log page.
    ''' </summary>
    Public ip As String
    Private Shared messageTid As UInt32 = 0
    Public Shared Event mcastout(ByVal mcastout As log_message, ByVal key As String)

    Private Sub pin_CheckedChanged(sender As Object, e As EventArgs) Handles pin1.CheckedChanged, pin2.CheckedChanged, pin3.CheckedChanged, pin4.CheckedChanged, pin5.CheckedChanged
        ' Config-only devices open no sockets.
        If ver_device.config_mode Then Return
        Dim pins As String = ""
        For Each pin As CheckBox In {pin1, pin2, pin3, pin4, pin5}
            pins &= If(pin.Checked, "L", "H")
        Next
        Dim channel As String = get_utils.get_numeric_livewireaddress(Me)
        Dim cmsg As New CMsgPacket("GPIO", New Object(,) {{"dCHAN", channel}, {"sPINS", pins}})
        messageTid += 1UI
        Dim packet As Byte() = New RUDPPacket(3, 0, 2, 7, messageTid, 0, 0, 0, cmsg.ToBytes).ToBytes
        Try
            Using udp As New UdpClient(New IPEndPoint(IPAddress.Parse(ver_device.ip), 0))
                udp.Send(packet, packet.Length, New IPEndPoint(IPAddress.Parse("239.192.255.4"), 2055))
            End Using
        Catch ex As SocketException
            MsgBox(ex.Message)
            Return
        End Try
        RaiseEvent mcastout(New log_message(Date.Now, "MCAST", "TX", "239.192.255.4:2055", ver_device.ip, "Mcast TX - channel " & channel & " - pins " & pins), ip)
    End Sub
End Class
