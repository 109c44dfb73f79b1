Imports System.Reflection

''' <summary>
''' Network area: adapter pickers, DNS names, advertisements between two devices,
''' multicast GPIO and adapter configuration. Devices use 127.0.0.30-127.0.0.39 only.
''' </summary>
Public Class NetTests

    Private Shared Function LogText(dev As Device) As String
        Return App.Ui(Function() String.Join(vbLf, App.Main.logbox_list.First(Function(l) l.ip = dev.guid).ListBox1.Items.Cast(Of String)))
    End Function

    ''' <summary>Runs a window action that opens a modal form and returns that form.</summary>
    Private Shared Function Opens(Of T As Form)(act As Action, Optional title As String = Nothing) As T
        App.Main.BeginInvoke(act)
        Return App.Shown(Of T)(Function(x) title Is Nothing OrElse x.Text = title)
    End Function

    ''' <summary>A user's double-click on a grid cell.</summary>
    Private Shared Sub DoubleClick(grid As DataGridView, col As Integer, row As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
        GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellMouseEventArgs(col, row, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
    End Sub

    Private Shared Sub Select_(dev As Device)
        App.Ui(Sub() App.Main.parent_tabcontrol.SelectedTab = App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid))
    End Sub

    Private Shared Sub Ip(args As String)
        Process.Start("ip", args).WaitForExit()
    End Sub

    <Fact>
    Sub PickersListLoAndItsAddressesAndRefreshRereadsThem()
        Dim addresses = Function() App.Ui(Function() App.Main.ipv4_avail_address.Items.Cast(Of String).ToList)
        Try
            Ip("addr del 127.0.0.39/8 dev lo")
            App.Ui(Sub() App.Main.RefreshAdaptersToolStripMenuItem.PerformClick())
            Assert.Equal("lo", App.Ui(Function() App.Main.nic_combobox.SelectedItem))
            Assert.Contains("127.0.0.38", addresses())
            Assert.DoesNotContain("127.0.0.39", addresses())
            Assert.DoesNotContain("::1", addresses())
        Finally
            Ip("addr add 127.0.0.39/8 dev lo")
        End Try
        App.Ui(Sub() App.Main.RefreshAdaptersToolStripMenuItem.PerformClick())
        Assert.Contains("127.0.0.39", addresses())
    End Sub

    <Fact>
    Sub ChangeDnsRenamesTheDeviceEverywhere()
        Try
            Dim dev = App.AddDevice("127.0.0.30", "NET-DNS-1", "Xnode_Analog")
            Select_(dev)
            Dim entry = Opens(Of address_changer)(Sub() App.Main.ChangeDNSToolStripMenuItem.PerformClick())
            App.Ui(Sub()
                       entry.MyData = "NET-RENAMED"
                       entry.DialogResult = DialogResult.OK
                   End Sub)
            App.WaitFor(Function() dev.dns = "NET-RENAMED")
            App.Ui(Sub()
                       Assert.Equal("NET-RENAMED", App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid).Text)
                       Assert.Equal("NET-RENAMED", App.Main.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(n) n.Tag = dev.ip).Text)
                       Assert.Equal("NET-RENAMED", App.Main.status_dev_dns.Text)
                   End Sub)
            Using c As New App.LineClient("127.0.0.30", 93)
                c.Ask("IP", "IP hostname NET-RENAMED")
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub LwrpIpHostnameFromASocketThreadRenamesTheDevice()
        Try
            Dim dev = App.AddDevice("127.0.0.30", "NET-DNS-2", "Xnode_Analog")
            Using c As New App.LineClient("127.0.0.30", 93)
                c.Send("IP hostname NET-LWRP")
                App.WaitFor(Function() dev.dns = "NET-LWRP")
                Assert.Equal("NET-LWRP", App.Ui(Function() App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid).Text))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    ''' <summary>Two devices that have heard each other's full advertisement.</summary>
    Private Shared Function TwoAdvertisingDevices() As Device()
        Dim a = App.AddDevice("127.0.0.31", "NET-ADV-A", "Xnode_Analog")
        Dim b = App.AddDevice("127.0.0.32", "NET-ADV-B", "Xnode_Analog")
        Dim client = App.Ui(Function() App.Main.mcast_advd_list.First(Function(c) c.ver_device Is a))
        App.WaitFor(Function() client.Terminals.Values.Any(Function(t) t.TerminalName = "NET-ADV-B" AndAlso t.Sources.Count = 2))
        Select_(a)
        Return {a, b}
    End Function

    <Fact>
    Sub DevicesLearnEachOthersSourcesFromAdvertisements()
        Try
            Dim devs = TwoAdvertisingDevices()
            Dim found = Opens(Of terminal_dialog)(Sub() App.Main.ShowLearntDevicesToolStripMenuItem.PerformClick())
            App.WaitFor(Function() App.Ui(Function() found.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells(0).Value = "NET-ADV-B" AndAlso r.Cells(1).Value = "127.0.0.32" AndAlso r.Cells(2).Value = 2)))
            App.Ui(Sub() found.Close())
            Dim learnt = Opens(Of source_dialog)(Sub() App.Main.ShowLearntAdvertisementsToolStripMenuItem.PerformClick(), "Advertised Livewire Sources")
            ' Refresh re-reads the sources of the device the list was opened for.
            App.Ui(Sub() learnt.ToolStripDropDownButton1.PerformClick())
            App.Ui(Sub()
                       Assert.Equal(2, learnt.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(2).Value = "NET-ADV-B" AndAlso r.Cells(3).Value = "127.0.0.32"))
                       learnt.Close()
                   End Sub)
            ' A node's full advertisement of two sources, sent one source a datagram with the first
            ' datagram repeated, is applied once both sources are in.
            Dim datagram = Function(n As Integer)
                               Dim term As New CMsgPacket("INDI"), src As New CMsgPacket("INDI"), nest As New CMsgPacket("NEST")
                               term.Values.Add("ADVV", 1) : term.Values.Add("HWID", CShort(77)) : term.Values.Add("INIP", Common.EncodeIp(Net.IPAddress.Parse("127.0.0.77")))
                               term.Values.Add("UDPC", CUShort(4000)) : term.Values.Add("NUMS", CUShort(2)) : term.Values.Add("ATRN", Common.EncodeString("NODE-77", 32))
                               src.Values.Add("PSID", n) : src.Values.Add("FSID", Common.EncodeIp(Net.IPAddress.Parse("239.192.7." & n))) : src.Values.Add("FAST", CByte(0))
                               src.Values.Add("BSID", 0) : src.Values.Add("PSNM", Common.EncodeString("Node " & n, 32))
                               nest.Values.Add("ADVT", CByte(1)) : nest.Values.Add("TERM", term) : nest.Values.Add("S001", src)
                               Return CMsgPacket.GetCMsg(nest.ToBytes)
                           End Function
            Dim client = App.Ui(Function() App.Main.mcast_advd_list.First(Function(c) c.ver_device Is devs(0)))
            App.Ui(Sub() Array.ForEach({1, 1, 2}, Sub(n) client.ProcessFullAdvertisment(datagram(n), "127.0.0.77")))
            Assert.Equal(2, App.Ui(Function() client.Terminals(77).Sources.Count))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub DestinationPickerOffersAdvertisedOrVirtualDeviceSources()
        Try
            Dim devs = TwoAdvertisingDevices()
            Dim grid As DataGridView = App.Ui(Function() devs(0).tabcontrol.Controls("destinations").Controls(0).Controls(0))
            App.Ui(Sub() App.Main.UseAdvertisedSourcesToolStripMenuItem.PerformClick())
            Dim pick = Opens(Of source_dialog)(Sub() DoubleClick(grid, 2, 0), "Sources Found By NET-ADV-A")
            Dim row = App.WaitFor(Function() App.Ui(Function() pick.DataGridView1.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) r.Cells(2).Value = "NET-ADV-B")))
            App.Ui(Sub() DoubleClick(pick.DataGridView1, 0, row.Index))
            App.WaitFor(Function() Not pick.Visible)
            Assert.Equal(row.Cells(0).Value.ToString, App.Ui(Function() grid.Rows(0).Cells(2).Value.ToString))

            App.Ui(Sub() App.Main.UseVirtualDeviceSourcesToolStripMenuItem.PerformClick())
            Assert.False(App.Main.UseAdvertisedSourcesToolStripMenuItem.Checked)
            Dim own = Opens(Of source_dialog)(Sub() DoubleClick(grid, 2, 0), "Virtual Device Sources")
            App.WaitFor(Function() App.Ui(Function() own.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells(2).Value = "NET-ADV-A")))
            App.Ui(Sub() own.Close())
        Finally
            App.Ui(Sub() App.Main.UseAdvertisedSourcesToolStripMenuItem.PerformClick())
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub MulticastGpioSenderDrivesTheOtherDevicesFollowingGpo()
        Try
            Dim a = App.AddDevice("127.0.0.33", "NET-GPIO-A", "Xnode_Analog")
            Dim b = App.AddDevice("127.0.0.34", "NET-GPIO-B", "Xnode_Analog")
            Dim gpo As DataGridView = App.Ui(Function() b.tabcontrol.Controls("gpo").Controls(0).Controls(0))
            Dim sender As mcast_sender = App.Ui(Function() a.tabcontrol.Controls("multicastgpio").Controls(0).Controls("Mcast_sender1"))
            App.Ui(Sub()
                       gpo.Rows(0).Cells(12).Value = "3301"
                       gpo.Rows.Add("2", "h", "", "h", "", "h", "", "h", "", "h", "", "", "3302")
                   End Sub)
            Using c As New App.LineClient("127.0.0.34", 93)
                c.Ask("VER", "LWRP")
                App.Ui(Sub()
                           sender.NumericUpDown1.Value = 3301
                           sender.pin1.Checked = True
                       End Sub)
                c.ReadUntil("GPO 1 LHHHH")
            End Using
            App.Ui(Sub()
                       Assert.Equal("LHHHH", String.Concat({1, 3, 5, 7, 9}.Select(Function(i) gpo.Rows(0).Cells(i).Value)))
                       Assert.Equal("hhhhh", String.Concat({1, 3, 5, 7, 9}.Select(Function(i) gpo.Rows(1).Cells(i).Value)))
                   End Sub)
            Assert.Contains("Mcast TX - channel 3301 - pins LHHHH", LogText(a))
            Assert.Contains("GPO 1 LHHHH - channel 3301", LogText(b))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub AddMultiAddressReachesSetIpWhichRefusesHere()
        App.Ui(Sub() App.Main.nic_combobox.SelectedItem = "lo")
        Dim entry = Opens(Of address_changer)(Sub() App.Main.AddMultiAddressToolStripMenuItem.PerformClick())
        App.Ui(Sub()
                   entry.MyData = "127.0.1.30, 127.0.1.31"
                   entry.DialogResult = DialogResult.OK
               End Sub)
        Dim refusal = App.WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "IP Address Change"))
        App.Ui(Sub() refusal.Close())
        Assert.DoesNotContain("127.0.1.30", get_utils.getCurrentIPList("lo"))
    End Sub

    <Fact>
    Sub NamesLongerThanTheFieldAreCutNotLost()
        Assert.Equal(32, Common.EncodeString(New String("n"c, 40), 32).Length)
    End Sub
End Class
