Imports System.Net.Sockets
Imports System.Text

''' <summary>The web server each added device runs on port 80 of its own address.</summary>
Public Class HttpTests
    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ''' <summary>One request (POST when a body is given); returns all the server sent before closing.</summary>
    Private Shared Function Fetch(ip As String, path As String, Optional body As String = Nothing) As Byte()
        Using c As New TcpClient()
            App.WaitFor(Function()
                            c.Connect(ip, 80)
                            Return True
                        End Function)
            Dim s = c.GetStream()
            s.ReadTimeout = 10000
            Dim b = Encoding.UTF8.GetBytes(If(body, ""))
            Dim head = Encoding.ASCII.GetBytes(If(body Is Nothing, "GET ", "POST ") & path & " HTTP/1.1" & vbCrLf &
                "Host: " & ip & vbCrLf & If(body Is Nothing, "", "Content-Length: " & b.Length & vbCrLf) & vbCrLf)
            s.Write(head, 0, head.Length)
            s.Write(b, 0, b.Length)
            Dim all As New IO.MemoryStream
            s.CopyTo(all)
            Return all.ToArray
        End Using
    End Function

    Private Shared Function Text(ip As String, path As String, Optional body As String = Nothing) As String
        Return Encoding.UTF8.GetString(Fetch(ip, path, body))
    End Function

    ''' <summary>A GET answered 200 with this content type; returns what follows the headers.</summary>
    Private Shared Function Body(ip As String, path As String, type As String) As String
        Dim all = Latin1.GetString(Fetch(ip, path))
        Assert.StartsWith("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: " & type & vbCrLf, all)
        Return all.Substring(all.IndexOf(vbCrLf & vbCrLf) + 4)
    End Function

    Private Shared Function Cells(grid As DataGridView, row As Integer) As String()
        Return App.Ui(Function() grid.Rows(row).Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray)
    End Function

    <Fact>
    Sub ServesTheDevicePageFromItsGridsWithIconAndSystemPage()
        Try
            App.AddDevice("127.0.0.20", "WEB20", "Xnode_Analog")
            Dim page = Text("127.0.0.20", "/")
            Assert.StartsWith("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf, page)
            Assert.Contains("<td id=""dns"">WEB20</td>", page)
            Assert.Contains("name=psnm_2 type=text style=""margin-bottom: 0px; height: 30px;"" value=""Source 2""", page)
            Assert.Contains("name=name_1 type=text style=""margin-bottom: 0px; height: 30px;"" value=""Dest 1""", page)
            Assert.Contains("onclick=""openModal('port93')""", page)
            Assert.Contains("value='WEB20 (Virtual Device)'", Text("127.0.0.20", "/cgi-bin/cgi_sys"))
            ' No icon file for the type: the built-in one, as PNG bytes after the headers.
            Dim icon = Latin1.GetString(Fetch("127.0.0.20", "/amc/icon48x48.png"))
            Assert.Contains("Content-Type: image/png" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & ChrW(&H89) & "PNG", icon)
            Assert.True(icon.Length > icon.IndexOf("PNG") + 40)
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub AnswersJsonAndAssetsWithTheQueryStringKept()
        Try
            App.AddDevice("127.0.0.21", "WEB21", "Xnode_Analog")
            Assert.Contains("""dns"": ""WEB21""", Body("127.0.0.21", "/polldevice.php?_=17", "text/html"))
            Assert.Contains("""psnm"": ""Source 1""", Body("127.0.0.21", "/updatesource.php?_=18", "text/html"))
            Assert.Contains("""destintation2"": {", Body("127.0.0.21", "/updatedest.php", "text/html"))
            Assert.StartsWith("{", Body("127.0.0.21", "/updateadvdsource.php", "text/html"))
            Assert.Contains("function postsourcedata()", Body("127.0.0.21", "/bin/www/js/vdm.js", "application/javascript"))
            Assert.Contains("jQuery", Body("127.0.0.21", "/bin/www/js/jquery.min.js", "application/javascript"))
            Assert.Contains("/bin/www/js/dataTables.scroller.min.js", Body("127.0.0.21", "/srcpopup.html", "text/html"))
            Dim font = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bin/www/fonts/fontawesome-webfont.woff2"))
            Assert.Equal(Latin1.GetString(font), Body("127.0.0.21", "/bin/www/fonts/fontawesome-webfont.woff2?v=4.7.0", "font/woff2"))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub PostedSourcesAndDestinationsChangeTheGrids()
        Try
            Dim dev = App.AddDevice("127.0.0.22", "WEB22", "Xnode_Analog")
            ' Content-Length counts bytes: a name with accents must arrive whole.
            Dim reply = Text("127.0.0.22", "/updatesource.php", "{""psnm_1"":""Zoé"",""rtpa_1"":""301"",""rtpe_1"":""0"",""rtpp_1"":""12"",""nchn_1"":""0""}")
            Assert.Contains("""psnm"": ""Zoé""", reply)
            Dim sources = App.Ui(Function() DirectCast(dev.tabcontrol.Controls("sources").Controls(0).Controls(0), DataGridView))
            Assert.Equal({"1", "Zoé", "Disabled", "301", "Mono", "Live"}, Cells(sources, 0).Take(6))
            ' A mono source shows as Mono, so submitting the page keeps it mono.
            Assert.Contains("<option selected value=0>Mono</option>", Text("127.0.0.22", "/"))

            reply = Text("127.0.0.22", "/updatedest.php", "{""name_2"":""Back"",""addr_2"":""302"",""backfeed_2"":""To Source"",""ougn_2"":""-3""}")
            Assert.Contains("""name"": ""Back""", reply)
            Dim dests = App.Ui(Function() DirectCast(dev.tabcontrol.Controls("destinations").Controls(0).Controls(0), DataGridView))
            Assert.Equal({"2", "Back", "302", "To Source", "-3"}, Cells(dests, 1).Take(5).Select(Function(v) v.Trim))

            ' A body that is not JSON ends only its own request.
            Text("127.0.0.22", "/updatesource.php", "psnm_1=x")
            Assert.Contains("""psnm"": ""Zoé""", Text("127.0.0.22", "/updatesource.php"))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub DeviceStatePostPowersPort93OffAndOn()
        Try
            Dim dev = App.AddDevice("127.0.0.23", "WEB23", "Xnode_Analog")
            Assert.Contains("""devicestate"": ""Powered Off""", Text("127.0.0.23", "/setdevicestate.php", "state=false"))
            App.WaitFor(Function()
                            Try
                                Using New TcpClient("127.0.0.23", 93)
                                End Using
                                Return False
                            Catch ex As SocketException
                                Return True
                            End Try
                        End Function)
            Assert.Contains("""devicestate"": ""Powered On""", Text("127.0.0.23", "/setdevicestate.php", "state=true"))
            Using New App.LineClient("127.0.0.23", 93)
            End Using
            App.WaitFor(Function() dev.connections.Count = 0)
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub EachDeviceServesItsOwnPageUntilRemoved()
        Try
            App.AddDevice("127.0.0.24", "WEB24", "Xnode_Analog")
            App.AddDevice("127.0.0.25", "WEB25", "Intercom")
            Assert.Contains("<td id=""dns"">WEB24</td>", Text("127.0.0.24", "/"))
            Assert.Contains("<td id=""devicetype"">Intercom</td>", Text("127.0.0.25", "/"))
        Finally
            App.ClearDevices()
        End Try
        ' Removing the devices frees their port 80.
        App.WaitFor(Function()
                        Try
                            Using New TcpClient("127.0.0.25", 80)
                            End Using
                            Return False
                        Catch ex As SocketException
                            Return True
                        End Try
                    End Function)
    End Sub

    <Fact>
    Sub Port80TakenAsksAndStillAddsTheDevice()
        Dim taken As New TcpListener(Net.IPAddress.Parse("127.0.0.26"), 80)
        taken.Start()
        Try
            Dim adding = Threading.Tasks.Task.Run(Function() App.AddDevice("127.0.0.26", "WEB26", "Xnode_Analog"))
            Dim box = App.WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Port 80 Unavailable"))
            box.Invoke(Sub() box.DialogResult = DialogResult.Cancel)
            Assert.True(adding.Wait(30000))
            Assert.NotNull(adding.Result)
        Finally
            taken.Stop()
            App.ClearDevices()
        End Try
    End Sub
End Class
