' Holds a nonblocking TCP link to port 4010 at the device's IP, driven by callbacks. connect
' replaces any earlier socket and begins connecting; OnConnect sets Connected and arms a receive,
' and each OnRecievedData decodes the shared buffer, passes the text to process_console_message
' and re-arms. send needs that callback to have succeeded first. Text headed by a profile-list
' marker has its lines up to an end marker joined and parsed as XML.
Option Compare Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml.Linq
Imports System.Text
Imports System.IO

Public Class async_4010
    Public ver_device As Device
    Private Event m_AddMessage As AddMessage
    Private m_sock As Socket
    ''' <summary>
    ''' Single receive buffer shared by every read; VB bounds give it 1025 bytes, and each read
    ''' fills it from index 0, so it is decoded before the next receive is armed.
    ''' </summary>
    Private m_byBuff(1024) As Byte
    Public Connected As Boolean = False
    Sub New(ver_device As Device)
        Me.ver_device = ver_device
    End Sub
    Public Sub connect()
        Try
            ' An earlier socket is shut down and closed before a new one is created, so repeated
            ' calls do not leave the old connection open.
            If Not m_sock Is Nothing Then
                ' Shut down the socket if it is still open, then close it
                If m_sock.Connected() Then

                    m_sock.Shutdown(SocketShutdown.Both)
                    Thread.Sleep(10)
                End If
                m_sock.Close()
            End If
            ' Create the socket object
            m_sock = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            ' Define the Server address and port
            Dim epServer As New IPEndPoint(Net.IPAddress.Parse(ver_device.ip), 4010)
            m_sock.Blocking = False

            Dim callBack As New AsyncCallback(AddressOf OnConnect)
            m_sock.BeginConnect(epServer, callBack, m_sock)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Server Connect failed!")
        End Try
    End Sub

    Public Sub send(msg As String)
        If (m_sock Is Nothing) OrElse (m_sock.Connected = False) Then

            MessageBox.Show("Must be connected to Send a message")

            Return


        End If
        ' Convert the message to a Byte array
        Try
            Dim byData As Byte() = System.Text.Encoding.ASCII.GetBytes(msg.ToCharArray())
            ' Send it to the server
            m_sock.Send(byData, byData.Length, SocketFlags.None)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Send Message Failed!")
        End Try
    End Sub

    Public Sub OnConnect(ByVal ar As IAsyncResult)
        Dim sock As Socket = ar.AsyncState
        Try
            If sock.Connected Then
                Connected = True
                SetupRecieveCallback(sock)

            Else
                Connected = False
                MessageBox.Show("Unable To connect To remote machine", "Connect Failed!")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unusual Error during Connect!")

        End Try
    End Sub
    Public Sub OnRecievedData(ByVal ar As IAsyncResult)

        Dim sock As Socket = ar.AsyncState
        Try
            ' EndReceive returns the byte count; zero means the remote side closed the connection.
            Dim nBytesRec As Integer = sock.EndReceive(ar)
            If nBytesRec > 0 Then
                Dim sRecieved As String = Encoding.ASCII.GetString(m_byBuff, 0, nBytesRec)
                process_console_message(sRecieved)

                ' If the connection is still usable restablish the callback
                SetupRecieveCallback(sock)
            Else
                ' If no data was recieved then the connection is probably dead
                Console.WriteLine("Client {0}, disconnected", sock.RemoteEndPoint)
                Connected = False
                sock.Shutdown(SocketShutdown.Both)
                sock.Close()
            End If

        Catch ex As Exception
            ' Any failure in receiving or in parsing the received text ends up here, marking the
            ' link down and closing the socket.
            Connected = False
            sock.Close()
            MessageBox.Show(ex.Message, "Unusual error druing Recieve!")
        End Try
    End Sub
    Public Sub SetupRecieveCallback(sock As Socket)
        Try
            Dim recieveData As New AsyncCallback(AddressOf OnRecievedData)
            sock.BeginReceive(m_byBuff, 0, m_byBuff.Length, SocketFlags.None, recieveData, sock)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Setup Recieve Callback failed!")
        End Try
    End Sub

    Private Sub process_console_message(msg As String)

        ' Line feeds and tabs are removed first so that only carriage returns separate the lines.
        msg = msg.Replace(Chr(10), "").Replace(Chr(9), "")
        Dim msglines() As String = msg.Split(Chr(13) & Chr(13))
        ' Option Compare Text makes this header check, and the end-marker check below,
        ' case-insensitive.
        If msglines(0) = "INDI AppControl ShowProfList=%BeginEncap%" Then
            Dim endIndex As Integer = getEndofArray(msglines)
            If endIndex >= 0 Then
                Dim parsed As XElement = parseConsole(msglines, endIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index just before the end marker, or -1 if none is present; for lines header,
    ''' &lt;a&gt;, &lt;/a&gt;, %EndEncap% it returns 2.
    ''' </summary>
    Private Function getEndofArray(msg As String()) As Integer
        Dim arraycount = msg.Count - 1
        For j = 0 To arraycount

            If msg(j) = "%EndEncap%" Then
                Return j - 1

            End If
        Next
        Return -1
    End Function
    Private Function parseConsole(msg() As String, endindex As Integer) As XElement
        Dim xmlbuild As String = ""
        Dim startindex As Integer = 0
        ' Index 0 is the header line, so joining starts at 1; XElement.Parse throws on malformed
        ' XML, which reaches the catch in OnRecievedData.
        For i = 1 To endindex
            xmlbuild = xmlbuild & msg(i)
        Next
        Return XElement.Parse(xmlbuild)
    End Function


End Class
