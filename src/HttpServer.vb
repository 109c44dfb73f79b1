' Accepts TCP clients on the given address and port, starting one HttpProcessor per client on its
' own thread with a shared Device, while subclasses supply GET and POST handling.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public MustInherit Class HttpServer
	Protected port As Integer
	Protected ipaddress As IPAddress
	Public listener As TcpListener
	Public is_active As Boolean = True

	Public Sub New(ByVal ipaddress As IPAddress, ByVal port As Integer)
		Me.port = port
		Me.ipaddress = ipaddress
	End Sub

	Public MustOverride Sub handleGETRequest(ByVal p As HttpProcessor, ByVal ver_device As Device)
	Public MustOverride Sub handlePOSTRequest(ByVal p As HttpProcessor, ByVal inputData As StreamReader, ByVal ver_device As Device)

	''' <summary>
	''' This blocks the caller until is_active is false or accepting throws, and TryCast leaves
	''' ver_device Nothing if data is not a Device.
	''' </summary>
	Public Sub listen(ByVal data As Object)

		Dim s As TcpClient = Nothing
		Dim hp As HttpProcessor = Nothing
		listener = New TcpListener(ipaddress, port)

		Dim worker_thread As Threading.Thread = Nothing
		Dim ver_device As Device = TryCast(data, Device)

		listener.Start()

		While is_active
			Try
				s = listener.AcceptTcpClient()
				hp = New HttpProcessor(s, Me, ver_device)
				worker_thread = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf hp.process))
				worker_thread.Start(ver_device)
				Threading.Thread.Sleep(1)
			Catch e As Exception
				Exit While
			End Try
		End While

		listener.Stop()
		Try
			' hp refers only to the most recently accepted processor, and errors while closing its
			' socket are ignored.
			If hp IsNot Nothing Then
				hp.socket.Close()
			End If
		Catch e As Exception

		End Try
	End Sub

End Class
