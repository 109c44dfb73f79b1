Imports System.Reflection

''' <summary>
''' Port 93 (LWRD) and port 4010 (LWCP) of live devices, as a client on loopback and the device's
''' own pages see them. Devices live on 127.0.0.10-127.0.0.19 and 127.0.0.70-74. A client that binds no source
''' comes from 127.0.0.1 and so counts as logged in and subscribed; clients bound to 127.0.0.2/.3
''' do not.
''' </summary>
Public Class TcpTests

    Private Shared Function LiveDevice(ip As String, type As String) As Device
        Return App.AddDevice(ip, ip.Replace(".", "-"), type)
    End Function

    Private Shared Function Info(dev As Device) As device_info_tab
        Return CType(dev.tabcontrol.Controls("devpanel").Controls(0), device_info_tab)
    End Function

    Private Shared Function Cell(dev As Device, page As String, row As Integer, col As Integer) As String
        Return App.Ui(Function() CStr(CType(dev.tabcontrol.Controls(page).Controls(0).Controls(0), DataGridView).Rows(row).Cells(col).Value))
    End Function

    ''' <summary>Clicks a Disconnect button of a clients dialog (column 2 of the row for this client).</summary>
    Private Shared Sub ClickDisconnect(dialog As Form, client As App.LineClient)
        App.Ui(Sub()
                   Dim grid = dialog.Controls.OfType(Of DataGridView).First
                   Dim port = CType(client.Client.Client.LocalEndPoint, Net.IPEndPoint).Port.ToString
                   Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = port)
                   GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(2, row.Index)})
               End Sub)
    End Sub

    Private Shared Function LogHas(dev As Device, kind As String, text As String) As Boolean
        Dim box = App.Ui(Function() MainForm.f.logbox_list.First(Function(l) l.ip = dev.guid).ListBox1)
        Return App.Ui(Function() box.Items.Cast(Of String).Any(Function(s) s.Contains(kind) And s.Contains(text)))
    End Function

    Private Shared Function Who(client As App.LineClient) As String
        Return client.Client.Client.LocalEndPoint.ToString
    End Function

    Private Shared Sub AssertClosed(client As App.LineClient)
        Assert.Throws(Of IO.IOException)(Sub() client.ReadUntil("never", 3000))
    End Sub

    <Fact>
    Sub Port93AnswersQueriesRejectsUnknownCommandsAndLogsBothWays()
        Try
            Dim dev = LiveDevice("127.0.0.10", "Xnode_Analog")
            Using c As New App.LineClient("127.0.0.10", 93)
                Assert.Contains("LWRP:1.1", c.Ask("VER", vbLf))
                ' a command that arrives in two reads runs once, whole
                c.Client.GetStream().Write(Text.Encoding.ASCII.GetBytes("VE"), 0, 2)
                Threading.Thread.Sleep(300)
                Assert.Contains("LWRP:1.1", c.Ask("R", vbLf))
                Assert.Contains("SRC 2 PSNM:""Source 2""", c.Ask("SRC", "END"))
                Assert.Contains("DST 1 NAME:""Dest 1""", c.Ask("DST", "END"))
                Assert.Contains("GPI 1 hhhhh", c.Ask("GPI", "END"))
                Assert.Contains("GPO 1 hhhhh", c.Ask("GPO", "END"))
                Assert.Contains("BEGIN", c.Ask("MTR", "END"))
                Assert.Contains("BEGIN", c.Ask("STAT", "END"))
                App.Ui(Sub() Info(dev).net1_box.SelectedItem = "Inactive")
                Assert.Contains("NET0:1 NET1:0 ", c.Ask("FPSTAT", "LWNET"))
                Assert.Contains("IP ADDR:""127.0.0.10""", c.Ask("IP", "hostname"))
                c.Send("LOGIN")
                Assert.Contains("ERROR 1000 bad command", c.Ask("FROB 1", "command"))
                App.WaitFor(Function() LogHas(dev, "LWRD - TX", "GPO 1 hhhhh"))
                Assert.True(LogHas(dev, "LWRD - RX", " - FROB 1"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub Port93EditsShowOnThePagesAndReachTheOtherClients()
        Try
            Dim dev = LiveDevice("127.0.0.11", "Xnode_Analog")
            ' the sources page passes edits on once its start-up delay is over
            App.WaitFor(Function() App.Ui(Function() CType(dev.tabcontrol.Controls("sources").Controls(0), sourcepanel).delay_start))
            Using c As New App.LineClient("127.0.0.11", 93), other As New App.LineClient("127.0.0.11", 93)
                App.WaitFor(Function() dev.connections.Count = 2)
                c.Send("SRC 1 PSNM:""Mic 7""")
                ' every source is sent on; one whose Backfeed is unchecked with its From Source address
                Assert.Contains("SRC 1 PSNM:""Mic 7"" RTPE:1 RTPA:""239.192.0.101""", other.ReadUntil("SRC 2"))
                App.WaitFor(Function() Cell(dev, "sources", 0, 1) = "Mic 7")
                c.Send("DST 2 NAME:""Studio"" ADDR:""239.192.0.105""")
                App.WaitFor(Function() Cell(dev, "destinations", 1, 1) = "Studio")
                ' c hears the broadcasts of its own edits too; asking again reads past them to the answer
                App.WaitFor(Function() c.Ask("DST", "END").Contains("DST 2 NAME:""Studio"""))
                c.Send("GPO 1 lhxxl")
                Assert.Contains("GPO 1 LhhhL", other.ReadUntil("GPO 1"))
                Assert.Equal("L", Cell(dev, "gpo", 0, 1))
                c.Send("GPI 1 hlhlh")
                App.WaitFor(Function() Cell(dev, "gpi", 0, 3).ToLower = "l")
                Assert.Contains("GPI 1 hlhlh", c.Ask("GPI 1", "GPI 1"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub ClientsOffLocalhostNeedLoginToEditAndSubscriptionToHearBroadcasts()
        Try
            Dim dev = LiveDevice("127.0.0.12", "Xnode_Analog")
            Using a As New App.LineClient("127.0.0.12", 93, "127.0.0.2"), b As New App.LineClient("127.0.0.12", 93, "127.0.0.3")
                Assert.Contains("ERROR 1000", a.Ask("GPO 1 lllll", "ERROR"))
                Assert.Contains("ERROR 1000", a.Ask("DST 1 NAME:""X""", "ERROR"))
                Assert.Equal("h", Cell(dev, "gpo", 0, 1))
                a.Ask("ADD GPO", "END")
                a.Send("LOGIN")
                a.Send("GPO 1 lxxxx")
                Assert.Contains("GPO 1 Lhhhh", a.ReadUntil("GPO 1"))
                ' b neither subscribed: its next reply comes without the GPO line before it
                Assert.DoesNotContain("GPO 1", b.Ask("VER", "LWRP"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub LvlAnswersWithTheMeterStateOfTheChannel()
        Try
            Dim dev = LiveDevice("127.0.0.13", "Xnode_Analog")
            App.Ui(Sub()
                       Dim grid = CType(dev.tabcontrol.Controls("metercheck").Controls(0).Controls(0), DataGridView)
                       grid.Rows.Add("ICH 1", "-1000", "-1000", get_utils.get_meteraudio(0), 0, 60000, 0, 60000)
                       grid.Rows(0).Cells(8).Value = True
                   End Sub)
            Using c As New App.LineClient("127.0.0.13", 93)
                Dim reply = c.Ask("LVL ICH 1", ".R NO-LOW")
                Assert.Contains("LVL ICH 1.L CLIP", reply)
                Assert.Contains("LVL ICH 1.R CLIP", reply)
                Assert.Contains("ERROR 1000", c.Ask("LVL ICH 11", "ERROR"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    ''' <summary>Needs MainForm.update_dns (network area); passes once that is in.</summary>
    <Fact>
    Sub IpHostnameRenamesTheDevice()
        Try
            Dim dev = LiveDevice("127.0.0.14", "Xnode_Analog")
            Using c As New App.LineClient("127.0.0.14", 93)
                c.Send("IP hostname studio-b")
                App.WaitFor(Function() dev.dns = "studio-b")
                Assert.Contains("IP hostname studio-b", c.Ask("IP", "studio-b"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub Port93ClientsAreListedDisconnectedOneByOneAndPurgedPerDevice()
        Try
            Dim dev = LiveDevice("127.0.0.15", "Xnode_Analog")
            Dim dev2 = LiveDevice("127.0.0.16", "Xnode_Analog")
            Using a As New App.LineClient("127.0.0.15", 93), b As New App.LineClient("127.0.0.15", 93), c As New App.LineClient("127.0.0.16", 93)
                App.WaitFor(Function() dev.connections.Count = 2 And dev2.connections.Count = 1)
                App.WaitFor(Function() App.Ui(Function() Info(dev).port93.Text) = "2")
                App.Ui(Sub() Info(dev).Button8.PerformClick())
                Dim dialog = App.WaitFor(Function() App.Ui(Function() Application.OpenForms.OfType(Of show93Clients).FirstOrDefault))
                Try
                    Assert.Equal(2, App.Ui(Function() dialog.DataGridView1.Rows.Count))
                    ClickDisconnect(dialog, a)
                    AssertClosed(a)
                    Assert.Equal({Who(b)}, dev.connections.ToArray)
                    Assert.Contains("LWRP", b.Ask("VER", "LWRP"))
                Finally
                    App.Ui(Sub() dialog.Close())
                End Try
                App.Ui(Sub() Info(dev).Button5.PerformClick())
                AssertClosed(b)
                Assert.Empty(dev.connections)
                Assert.Equal({Who(c)}, dev2.connections.ToArray)
                Assert.Contains("LWRP", c.Ask("VER", "LWRP"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub Port93ClientsOfSeveralDevicesAtOnceLeaveTheClientListWhole()
        Try
            Dim devs = {"Xnode_Analog", "Engine", "Intercom", "PDM", "Xnode_Analog"}.Select(Function(t, i) LiveDevice("127.0.0.7" & i, t)).ToArray
            ' one address and port may be the client of two devices
            Using a As New App.LineClient(devs(0).ip, 93, "127.0.0.1", 40093), b As New App.LineClient(devs(1).ip, 93, "127.0.0.1", 40093)
                Assert.All({a, b}, Sub(c) Assert.Contains("LWRP", c.Ask("VER", "LWRP")))
            End Using
            Dim work = devs.Select(Function(d) Threading.Tasks.Task.Factory.StartNew(
                Sub()
                    For n = 1 To 15
                        Using c As New App.LineClient(d.ip, 93)
                            c.Ask("VER", "LWRP")
                        End Using
                    Next
                End Sub, Threading.Tasks.TaskCreationOptions.LongRunning)).ToArray
            Threading.Tasks.Task.WaitAll(work)
            Assert.DoesNotContain(Nothing, TCP_Client.AllClient93.ToArray)
            Using c As New App.LineClient(devs(0).ip, 93)
                App.WaitFor(Function() TCP_Client.AllClient93.Count = 1)
                App.WaitFor(Function() App.Ui(Function() CType(devs(0).tabcontrol.Controls("sources").Controls(0), sourcepanel).delay_start))
                App.Ui(Sub() App.Grid(devs(0), "sources").Rows(0).Cells(1).Value = "Crowd")
                Assert.Contains("PSNM:""Crowd""", c.ReadUntil("Crowd"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub Port4010ClientsAreCountedListedAndCanBeDisconnectedOrPurged()
        Try
            Dim dev = LiveDevice("127.0.0.17", "Intercom")
            Using a As New App.LineClient("127.0.0.17", 4010), b As New App.LineClient("127.0.0.17", 4010)
                App.WaitFor(Function() App.Ui(Function() Info(dev).port4010.Text) = "2")
                a.Send("hello 4010")
                App.WaitFor(Function() LogHas(dev, "LWCP - RX", "hello 4010"))
                App.Ui(Sub() Info(dev).Button7.PerformClick())
                Dim dialog = App.WaitFor(Function() App.Ui(Function() Application.OpenForms.OfType(Of show4010Clients).FirstOrDefault))
                Try
                    Assert.Equal(2, App.Ui(Function() dialog.DataGridView1.Rows.Count))
                    ClickDisconnect(dialog, a)
                    AssertClosed(a)
                    Assert.Equal({Who(b)}, dev.connections4010.ToArray)
                Finally
                    App.Ui(Sub() dialog.Close())
                End Try
                App.Ui(Sub() Info(dev).Button6.PerformClick())
                AssertClosed(b)
                Assert.Empty(dev.connections4010)
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    ''' <summary>Needs the intercom lcd_panel (UI area) with its BUT buttons; passes once that is in.</summary>
    <Fact>
    Sub Port4010ClientsGetTheLcdPanelsEventsAndTheyAreLogged()
        Try
            Dim dev = LiveDevice("127.0.0.17", "Intercom")
            Using c As New App.LineClient("127.0.0.17", 4010)
                App.WaitFor(Function() dev.connections4010.Count = 1)
                App.Ui(Sub()
                           Dim but = dev.tabcontrol.Controls("lcdpanel").Controls.Find("BUT1", True).First
                           GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(but, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
                       End Sub)
                Assert.Matches("EVENT \S+\.BUT#1 KEY=DOWN", c.ReadUntil("KEY=DOWN"))
                Assert.True(LogHas(dev, "LWCP - TX", "KEY=DOWN"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub PowerOffStopsBothListenersAndClearsTheCountsPowerOnRestartsThem()
        Try
            Dim dev = LiveDevice("127.0.0.19", "Intercom")
            Using c93 As New App.LineClient("127.0.0.19", 93), c4010 As New App.LineClient("127.0.0.19", 4010)
                App.WaitFor(Function() App.Ui(Function() Info(dev).port93.Text & " " & Info(dev).port4010.Text) = "1 1")
                App.Ui(Sub() Info(dev).Button2.PerformClick())
                Assert.Empty(dev.connections)
                Assert.Empty(dev.connections4010)
                Assert.Equal("0 0", App.Ui(Function() Info(dev).port93.Text & " " & Info(dev).port4010.Text))
                For Each port In {93, 4010}
                    Assert.Throws(Of Net.Sockets.SocketException)(Sub() Call New Net.Sockets.TcpClient().Connect("127.0.0.19", port))
                Next
            End Using
            App.Ui(Sub() Info(dev).Button1.PerformClick())
            Using c93 As New App.LineClient("127.0.0.19", 93), c4010 As New App.LineClient("127.0.0.19", 4010)
                Assert.Contains("LWRP", c93.Ask("VER", "LWRP"))
                App.WaitFor(Function() dev.connections4010.Count = 1)
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub
End Class
