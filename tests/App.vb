Imports System.Net.Sockets
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once per test run through its own entry point (MainForm's Main, which runs the
''' default instance), answers the licence dialog as a user would, and hands the tests the running
''' main window. Everything that touches a control runs on the window's thread through Ui.
''' </summary>
Public Class App
    Private Shared ReadOnly gate As New Object
    Private Shared started As Boolean
    Private Shared uiThread As Thread

    Public Shared ReadOnly Property Main As MainForm
        Get
            Start()
            Return MainForm.f
        End Get
    End Property

    Public Shared Sub Start()
        SyncLock gate
            If started Then Return
            started = True
            uiThread = New Thread(Sub() GetType(MainForm).GetMethod("Main").Invoke(Nothing, Nothing))
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ' The licence check runs first: no licence is present, so the dialog is answered the
            ' way a granted demo answers it (OK).
            Dim lic As LicenseForm = WaitFor(Function() Application.OpenForms.OfType(Of LicenseForm).FirstOrDefault, 30000)
            WaitFor(Function() lic.IsHandleCreated AndAlso lic.Visible, 10000)
            lic.Invoke(Sub() lic.DialogResult = DialogResult.OK)
            WaitFor(Function() MainForm.f IsNot Nothing AndAlso MainForm.f.IsHandleCreated, 30000)
            ' Load has finished once the window's thread takes a posted call.
            MainForm.f.Invoke(Sub() Application.DoEvents())
            ' The program drops the dialog without disposing it; left to the finalizer, Mono's
            ' WinForms would lay out the closed window at the end of the run.
            MainForm.f.Invoke(Sub() lic.Dispose())
            ' At the end of the run the window is closed as File > Exit closes it, so the
            ' program frees its ports and the runner can end.
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf CloseWindow
            AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf CloseWindow
        End SyncLock
    End Sub

    Private Shared Sub CloseWindow(sender As Object, e As EventArgs)
        Try
            If Not MainForm.f.IsDisposed Then MainForm.f.BeginInvoke(Sub() MainForm.f.Close()).AsyncWaitHandle.WaitOne(10000)
            uiThread.Join(10000)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the call on the main window's thread and returns its result. A call still blocked after
    ''' the timeout (a message box left open, say) fails with the texts of the open windows.
    ''' </summary>
    Public Shared Function Ui(Of T)(f As Func(Of T), Optional timeoutMs As Integer = 30000) As T
        Dim ar = Main.BeginInvoke(f)
        If Not ar.AsyncWaitHandle.WaitOne(timeoutMs) Then
            Throw New TimeoutException("UI call blocked; open windows: " & OpenWindows())
        End If
        Return CType(Main.EndInvoke(ar), T)
    End Function

    Public Shared Sub Ui(a As Action, Optional timeoutMs As Integer = 30000)
        Ui(Function()
               a()
               Return True
           End Function, timeoutMs)
    End Sub

    Private Shared Function OpenWindows() As String
        Return String.Join(" | ", Application.OpenForms.Cast(Of Form).Select(Function(w) w.GetType.Name & ": " & w.Text & " " & WindowText(w)))
    End Function

    ''' <summary>The texts a window shows (a message box keeps its message in a field).</summary>
    Public Shared Function WindowText(w As Form) As String
        Return String.Join(" ", w.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(w))))
    End Function

    ''' <summary>Waits for a visible open form of the type that passes the test.</summary>
    Public Shared Function Shown(Of T As Form)(Optional test As Func(Of T, Boolean) = Nothing) As T
        Return WaitFor(Function() Ui(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(
            Function(f) f.Visible AndAlso (test Is Nothing OrElse test(f)))))
    End Function

    ''' <summary>
    ''' Closes a modal window and disposes it: the program and MsgBox leave closed modal windows to
    ''' the finalizer, where Mono's WinForms fails at the end of the run.
    ''' </summary>
    Public Shared Sub Done(dialog As Form)
        Ui(Sub() dialog.Close())
        WaitFor(Function() Ui(Function() Not dialog.Visible))
        Ui(Sub() dialog.Dispose())
    End Sub

    ''' <summary>Closes the message box that is open and returns its text.</summary>
    Public Shared Function CloseMessageBox() As String
        Dim m = Shown(Of Form)(Function(f) f.GetType.Name = "MessageBoxForm")
        CloseMessageBox = Ui(Function() CStr(m.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
        Done(m)
    End Function

    ''' <summary>
    ''' Answers the main window's open or save file dialog with a path; when the call that opened
    ''' it is given, waits until that call has finished (a save has then written its file). Mono's
    ''' dialog lists its folder on a thread that fails the process if the dialog closes first.
    ''' </summary>
    Public Shared Sub AnswerFile(dialog As FileDialog, path As String, Optional opened As IAsyncResult = Nothing)
        Shown(Of Form)(Function(f) f.GetType.Name = "DialogForm")
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim field = Function(o As Object, name As String) o.GetType.GetField(name, hidden).GetValue(o)
        Dim view = GetType(FileDialog).GetField("mwfFileView", hidden).GetValue(dialog)
        WaitFor(Function() Not CType(field(field(view, "vfs"), "worker"), Thread).IsAlive)
        Ui(Sub()
               CType(GetType(FileDialog).GetField("fileNameComboBox", hidden).GetValue(dialog), ComboBox).Text = path
               CType(GetType(FileDialog).GetField("openSaveButton", hidden).GetValue(dialog), Button).PerformClick()
           End Sub)
        If opened IsNot Nothing Then WaitFor(Function() opened.IsCompleted)
    End Sub

    ''' <summary>The grid of a device page (call it on the window's thread).</summary>
    Public Shared Function Grid(dev As Device, page As String) As DataGridView
        Return CType(dev.tabcontrol.Controls(page).Controls(0).Controls(0), DataGridView)
    End Function

    ''' <summary>Polls until the condition holds (Nothing and False count as not yet), else fails.</summary>
    Public Shared Function WaitFor(Of T)(f As Func(Of T), Optional timeoutMs As Integer = 20000) As T
        Dim sw = Stopwatch.StartNew()
        Do
            Dim r As T = Nothing
            Try
                r = f()
            Catch ex As Exception
            End Try
            If r IsNot Nothing AndAlso Not (TypeOf r Is Boolean AndAlso Not CBool(CObj(r))) Then Return r
            If sw.ElapsedMilliseconds > timeoutMs Then Throw New TimeoutException("condition not met")
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>
    ''' Adds a device through the left panel and the ADD DEVICE button, as a user does, and returns
    ''' it. The address must be on lo (tests/run adds 127.0.0.2-127.0.0.99 in its own namespace).
    ''' </summary>
    Public Shared Function AddDevice(ip As String, dns As String, type As String, Optional cfg As String = "Default") As Device
        Ui(Sub()
               With Main
                   .nic_combobox.SelectedItem = "lo"
                   .ipv4_avail_address.SelectedItem = ip
                   .dns.Text = dns
                   .axiadevice.SelectedItem = type
                   .device_temp.SelectedItem = cfg
                   .Button1.PerformClick()
               End With
           End Sub)
        AddDevice = Ui(Function() Main.device_list.FirstOrDefault(Function(d) d.ip = ip))
        If AddDevice Is Nothing Then Throw New InvalidOperationException("not added; open windows: " & OpenWindows())
    End Function

    ''' <summary>
    ''' Removes every device, as Edit > Clear Devices does, after closing what a failed test left
    ''' open (a message box left there would keep the main window disabled for the next tests).
    ''' </summary>
    Public Shared Sub ClearDevices()
        Ui(Sub()
               For Each w In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Main AndAlso Not TypeOf f Is TabForm).ToList
                   w.Close()
               Next
               Main.stop_server("ALL")
               Main.clear_device("ALL")
           End Sub)
    End Sub

    ''' <summary>A port-93 / 4010 client: sends lines and reads what comes back.</summary>
    Public Class LineClient
        Implements IDisposable
        Public ReadOnly Client As TcpClient
        Private ReadOnly stream As NetworkStream
        Private ReadOnly buffer As New Text.StringBuilder

        Public Sub New(ip As String, port As Integer, Optional fromIp As String = Nothing, Optional fromPort As Integer = 0)
            Client = New TcpClient()
            If fromIp IsNot Nothing Then
                ' clients of different devices may share a source port
                Client.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
                Client.Client.Bind(New Net.IPEndPoint(Net.IPAddress.Parse(fromIp), fromPort))
            End If
            Dim sw = Stopwatch.StartNew()
            Do
                Try
                    Client.Connect(ip, port)
                    Exit Do
                Catch ex As SocketException When sw.ElapsedMilliseconds < 20000
                    Thread.Sleep(100)
                End Try
            Loop
            stream = Client.GetStream()
            stream.ReadTimeout = 200
        End Sub

        Public Sub Send(line As String)
            Dim b = Text.Encoding.ASCII.GetBytes(line & vbCrLf)
            stream.Write(b, 0, b.Length)
        End Sub

        ''' <summary>Reads until the text seen so far contains the marker; returns all of it.</summary>
        Public Function ReadUntil(marker As String, Optional timeoutMs As Integer = 20000) As String
            Dim sw = Stopwatch.StartNew()
            Dim chunk(4095) As Byte
            While Not buffer.ToString.Contains(marker)
                If sw.ElapsedMilliseconds > timeoutMs Then Throw New TimeoutException("no """ & marker & """ in: " & buffer.ToString)
                Try
                    Dim n = stream.Read(chunk, 0, chunk.Length)
                    If n = 0 Then Throw New IO.IOException("closed; got: " & buffer.ToString)
                    buffer.Append(Text.Encoding.ASCII.GetString(chunk, 0, n))
                Catch ex As IO.IOException When TypeOf ex.InnerException Is SocketException
                End Try
            End While
            Dim all = buffer.ToString
            buffer.Clear()
            Return all
        End Function

        ''' <summary>Sends a line and returns the reply up to the marker.</summary>
        Public Function Ask(line As String, marker As String) As String
            Send(line)
            Return ReadUntil(marker)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Client.Close()
        End Sub
    End Class
End Class
