Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' One HTTP connection of a device's web server: reads the request, hands it to the server's GET or
''' POST handler and closes the connection once the handler has written its answer.
''' </summary>
Public Class HttpProcessor
    Public socket As TcpClient
    Public srv As HttpServer
    Public ver_device As Device

    Public http_method As String
    ' The request target as sent, query string kept.
    Public http_url As String

    ' Both write to the same buffered connection stream.
    Public outputStream As StreamWriter
    Public binaryStream As BinaryWriter
    Private inputStream As Stream

    Public Sub New(ByVal s As TcpClient, ByVal srv As HttpServer, ByVal ver_device As Device)
        Me.socket = s
        Me.srv = srv
        Me.ver_device = ver_device
    End Sub

    ' Header lines are read byte by byte, so the body stays in the stream for POST.
    Private Function readLine() As String
        Dim data As New StringBuilder
        Dim next_char As Integer
        While True
            next_char = inputStream.ReadByte()
            If next_char = -1 Or next_char = 10 Then Exit While
            If next_char <> 13 Then data.Append(ChrW(next_char))
        End While
        Return data.ToString()
    End Function

    Public Sub process(ByVal data As Object)
        Try
            ' An idle client must not hold this thread forever.
            socket.ReceiveTimeout = 10000
            inputStream = New BufferedStream(socket.GetStream())
            Dim output As New BufferedStream(socket.GetStream())
            outputStream = New StreamWriter(output, New UTF8Encoding(False))
            binaryStream = New BinaryWriter(output)

            Dim tokens() As String = readLine().Split(" "c)
            If tokens.Length >= 2 Then
                http_method = tokens(0).ToUpper()
                http_url = tokens(1)

                Dim content_length As Integer = 0
                Dim line As String = readLine()
                While line <> ""
                    If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then
                        content_length = CInt(line.Substring(15).Trim())
                    End If
                    line = readLine()
                End While

                If http_method = "GET" Then
                    srv.handleGETRequest(Me, ver_device)
                ElseIf http_method = "POST" Then
                    ' Exactly Content-Length bytes, so the handler's ReadToEnd ends with the body.
                    Dim body(content_length - 1) As Byte
                    Dim count As Integer = 0
                    While count < content_length
                        Dim n As Integer = inputStream.Read(body, count, content_length - count)
                        If n = 0 Then Exit While
                        count += n
                    End While
                    srv.handlePOSTRequest(Me, New StreamReader(New MemoryStream(body, 0, count)), ver_device)
                End If
                outputStream.Flush()
                binaryStream.Flush()
            End If
        Catch e As Exception
            ' A failed request only ends its own connection.
            Console.WriteLine("Exception: " & e.Message)
        End Try
        Try
            socket.Close()
        Catch e As Exception
        End Try
    End Sub

    Public Sub writeSuccess(Optional ByVal content_type As String = "text/html", Optional ByVal extra_headers As String = "")
        outputStream.Write("HTTP/1.0 200 OK" & vbCrLf)
        outputStream.Write("Content-Type: " & content_type & vbCrLf)
        outputStream.Write(extra_headers)
        outputStream.Write("Connection: close" & vbCrLf)
        outputStream.Write(vbCrLf)
    End Sub
End Class
