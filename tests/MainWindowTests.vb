Imports System.Reflection

''' <summary>
''' The main window: adding devices, the page menus, File / Edit / View / Help, the device tree and
''' tab menus, the demo timer. Devices use 127.0.0.60-69 and 127.0.0.80-81.
''' </summary>
Public Class MainWindowTests
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Clicks a menu item without waiting for the window it opens.</summary>
    Private Shared Function Click(item As ToolStripItem) As IAsyncResult
        Return App.Main.BeginInvoke(Sub() item.PerformClick())
    End Function

    Private Shared Function Column(dev As Device, page As String, col As Integer) As String()
        Return App.Ui(Function() App.Grid(dev, page).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray)
    End Function

    Private Shared Function Pages() As String()
        Return App.Ui(Function() App.Main.parent_tabcontrol.TabPages.Cast(Of TabPage).Select(Function(p) p.Text).ToArray)
    End Function

    ''' <summary>Raises a protected mouse event of a control, as the pointer does.</summary>
    Private Shared Sub Mouse(c As Control, method As String, at As Drawing.Point)
        GetType(Control).GetMethod(method, Hidden).Invoke(c, {New MouseEventArgs(MouseButtons.Right, 1, at.X + 3, at.Y + 3, 0)})
    End Sub

    ''' <summary>Right-clicks the device's "GUID" child in the tree.</summary>
    Private Shared Sub RightClickNode(dev As Device)
        App.Ui(Sub()
                   Dim root = App.Main.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Nodes(2).Nodes(0).Text = dev.guid)
                   root.Expand()
                   Mouse(App.Main.TreeView1, "OnMouseDown", root.Nodes(2).Bounds.Location)
               End Sub)
    End Sub

    ''' <summary>Asks port 93 for VER and waits until the device has let the client go.</summary>
    Private Shared Function Ver(dev As Device) As String
        Using c As New App.LineClient(dev.ip, 93)
            Ver = c.Ask("VER", vbLf)
        End Using
        App.WaitFor(Function() dev.connections.Count = 0)
    End Function

    Private Shared Function Port93Closed(ip As String) As Boolean
        Try
            Using c As New Net.Sockets.TcpClient(ip, 93)
            End Using
        Catch ex As Net.Sockets.SocketException
            Return True
        End Try
    End Function

    <Fact>
    Sub AddsADeviceOfEachShippedType()
        For Each type In App.Ui(Function() App.Main.axiadevice.Items.Cast(Of String).ToArray)
            Try
                Dim dev = App.AddDevice("127.0.0.60", "mw60", type)
                App.Ui(Sub()
                           Dim node = App.Main.TreeView1.Nodes(0)
                           Assert.Equal({"mw60", "127.0.0.60", type, dev.guid}, {node.Text, node.Nodes(0).Nodes(0).Text, node.Nodes(1).Nodes(0).Text, node.Nodes(2).Nodes(0).Text})
                           Assert.All(dev.tabcontrol.TabPages.Cast(Of TabPage), Sub(p) Assert.Equal(dev.guid, p.Tag))
                           Assert.Equal(dev.config.pdm, dev.tabcontrol.Controls("pdm") IsNot Nothing)
                       End Sub)
                Assert.Contains("LWRP", Ver(dev))
            Finally
                App.ClearDevices()
            End Try
        Next
    End Sub

    <Fact>
    Sub RefusesAUsedAddressAndAnEmptyDnsName()
        Try
            App.AddDevice("127.0.0.61", "mw61", "Xnode_Analog")
            For Each attempt In {("127.0.0.61", "other", "Already Used"), ("127.0.0.62", " ", "DNS Cannot be Blank")}
                App.Main.BeginInvoke(Sub()
                                         App.Main.ipv4_avail_address.SelectedItem = attempt.Item1
                                         App.Main.dns.Text = attempt.Item2
                                         App.Main.Button1.PerformClick()
                                     End Sub)
                Assert.Contains(attempt.Item3, App.CloseMessageBox())
            Next
            Assert.Equal(1, App.Ui(Function() App.Main.device_list.Count))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub PageMenusChangeTheSelectedDeviceAndReachItsPort93Clients()
        Try
            Dim other = App.AddDevice("127.0.0.62", "mw62", "Xnode_Analog")
            Dim dev = App.AddDevice("127.0.0.63", "mw63", "Xnode_Analog")
            App.Ui(Sub() App.Main.parent_tabcontrol.SelectedIndex = 1)
            App.WaitFor(Function() App.Ui(Function() CType(App.Grid(dev, "sources").Parent, sourcepanel).delay_start))
            Using c As New App.LineClient("127.0.0.63", 93)
                App.WaitFor(Function() dev.connections.Count = 1)
                App.Ui(Sub() App.Main.AllMonoToolStripMenuItem.PerformClick())
                ' Each row's change sends the source list; the last one has both rows mono.
                Dim seen As String = ""
                Do Until Text.RegularExpressions.Regex.IsMatch(seen, "SRC 2 PSNM:""Source 2""[^\n]* NCHN:1 ")
                    seen &= c.ReadUntil("END")
                Loop
            End Using
            App.WaitFor(Function() dev.connections.Count = 0)
            Assert.Equal({"Mono", "Mono"}, Column(dev, "sources", 4))
            Assert.Equal({"Stereo", "Stereo"}, Column(other, "sources", 4))
            ' Under ICH the item named StandToolStripMenuItem reads "Random Stereo".
            For Each item In {App.Main.CLIPToolStripMenuItem, App.Main.StandToolStripMenuItem, App.Main.MaxMetersToolStripMenuItem1,
                              App.Main.AllDownToolStripMenuItem, App.Main.AllToSourcesToolStripMenuItem, App.Main.ShowVERToolStripMenuItem}
                App.Ui(Sub() item.PerformClick())
            Next
            App.Ui(Sub()
                       For Each row As DataGridViewRow In App.Grid(dev, "metercheck").Rows
                           Dim ich = row.Cells(0).Value.ToString.StartsWith("ICH")
                           Assert.Equal({ich.ToString, If(ich, "Random Stereo", "Manual")}, {row.Cells(8).Value.ToString, CStr(row.Cells(3).Value)})
                           If Not ich Then Assert.Equal("0", CStr(row.Cells(1).Value))
                       Next
                       Assert.True(CType(dev.tabcontrol.Controls("log").Controls(0), log).logver)
                   End Sub)
            Assert.All(Column(dev, "streamcheck", 1), Sub(v) Assert.Equal("DOWN", v))
            Assert.All(Column(dev, "destinations", 3), Sub(v) Assert.Equal("To Source", v))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub SavesClearsAndLoadsTheVirtualConfigWithAndWithoutSockets()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "mw-virtual.xml")
        Try
            IO.File.Delete(file) ' a file left by an earlier run would make the save ask first
            Dim dev = App.AddDevice("127.0.0.64", "mw64", "Xnode_Analog")
            App.AddDevice("127.0.0.65", "mw65", "PDM")
            App.Ui(Sub() App.Grid(dev, "sources").Rows(0).Cells(1).Value = "Saved64")
            App.AnswerFile(App.Main.config_save, file, Click(App.Main.SaveConfigToolStripMenuItem))
            App.Ui(Sub() App.Main.ClearDevicesToolStripMenuItem.PerformClick())
            Assert.Empty(Pages())
            Assert.True(Port93Closed("127.0.0.64"))
            For Each sockets In {True, False}
                Click(If(sockets, App.Main.VirtualConfigWithSocketsToolStripMenuItem, App.Main.VirtualConfigNoSocketsToolStripMenuItem))
                App.AnswerFile(App.Main.config_load, file)
                Dim load = App.Shown(Of device_load)()
                App.Ui(Sub() load.Button1.PerformClick())
                App.Done(load)
                ' With sockets the load waits for new addresses behind a progress bar.
                If sockets Then App.Done(App.Shown(Of loading_bar)())
                App.WaitFor(Function() App.Ui(Function() App.Main.device_list.Count = 2))
                Dim back = App.Ui(Function() App.Main.device_list.First(Function(d) d.dns = "mw64"))
                Assert.Equal({"mw64", "mw65"}, Pages())
                Assert.Equal("Saved64", Column(back, "sources", 1)(0))
                ' the rows count themselves in, as after ADD DEVICE
                Assert.Contains($"NSRC:{Column(back, "sources", 1).Length} NDST:{Column(back, "destinations", 1).Length} ", App.Ui(Function() CStr(back.ver)))
                Assert.Equal(If(sockets, "127.0.0.64", "127.0.0.64 (Config Only)"), App.Ui(Function() App.Main.TreeView1.Nodes(0).Nodes(0).Nodes(0).Text))
                Assert.True(If(sockets, Ver(back).Contains("LWRP"), Port93Closed("127.0.0.64")))
            Next
            ' A device the load cannot read (here one without its type) is reported.
            IO.File.WriteAllText(file, "<Devices><Device><guid>g</guid><ip>127.0.0.64</ip><dns>bad</dns><ver>VER DEVN:""X""</ver></Device></Devices>")
            Click(App.Main.VirtualConfigNoSocketsToolStripMenuItem)
            App.AnswerFile(App.Main.config_load, file)
            Dim bad = App.Shown(Of device_load)()
            App.Ui(Sub() bad.Button1.PerformClick())
            Assert.Contains("NullReferenceException", App.CloseMessageBox())
        Finally
            App.ClearDevices()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Sub SaveDeviceConfigWritesTheDeviceOfTheTreeNodeAsATemplate()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "mw-template.xml")
        Try
            IO.File.Delete(file) ' a file left by an earlier run would make the save ask first
            App.AddDevice("127.0.0.66", "mw66", "Xnode_Analog")
            Dim dev = App.AddDevice("127.0.0.67", "mw67", "Xnode_Analog")
            App.Ui(Sub() App.Grid(dev, "sources").Rows(0).Cells(1).Value = "Tpl67")
            RightClickNode(dev)
            Assert.True(App.Ui(Function() App.Main.delete_device.Visible AndAlso App.Main.TreeView1.SelectedNode.Text = "mw67"))
            App.AnswerFile(App.Main.config_save, file, Click(App.Main.SaveDeviceConfigToolStripMenuItem))
            Dim xml As New System.Xml.XmlDocument
            App.Ui(Sub() xml.Load(file))
            Assert.Equal(App.Ui(Function() CStr(dev.ver)), xml.SelectSingleNode("device_config/config").InnerText)
            Assert.Equal("63", xml.SelectSingleNode("device_config/params").InnerText)
            Assert.StartsWith("SRC 1 PSNM:""Tpl67""", xml.SelectSingleNode("device_config/lwrpCommand").InnerText)
        Finally
            App.ClearDevices()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Sub ADeviceConfigSavedInItsTypesConfigFolderAddsTheDeviceBack()
        For Each type In {"Intercom", "Engine"}
            Dim file = IO.Path.Combine(App.Main.config_location, type, "Config", "mw-saved.xml")
            Try
                IO.File.Delete(file) ' a file left by an earlier run would make the save ask first
                ' the program's build makes the Config folders beside it; its copy beside the tests has none
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
                Dim dev = App.AddDevice("127.0.0.80", "mw80", type)
                App.Ui(Sub() App.Grid(dev, "sources").Rows(0).Cells(1).Value = "Kept80")
                RightClickNode(dev)
                App.AnswerFile(App.Main.config_save, file, Click(App.Main.SaveDeviceConfigToolStripMenuItem))
                App.AddDevice("127.0.0.81", "mw81", type, "mw-saved")
                Using c As New App.LineClient("127.0.0.81", 93)
                    Assert.Contains("PSNM:""Kept80""", c.Ask("SRC", "END"))
                End Using
            Finally
                App.ClearDevices()
                IO.File.Delete(file)
            End Try
        Next
    End Sub

    <Fact>
    Sub DownloadAndUploadExchangeTheConfigWithAnotherDeviceOnPort93()
        Try
            Dim dev = App.AddDevice("127.0.0.68", "mw68", "Xnode_Analog")
            Dim other = App.AddDevice("127.0.0.69", "mw69", "Xnode_Analog")
            App.Ui(Sub() App.Grid(dev, "sources").Rows(0).Cells(1).Value = "Up68")
            For Each job In {(App.Main.UploadToDeviceToolStripMenuItem, other, 0, "Up68"), (App.Main.CopyConfigFromDeviceToolStripMenuItem, dev, 1, "Down69")}
                RightClickNode(dev)
                Click(job.Item1)
                ' Both windows have the device box, Button1 (Upload Config / Get) and Button2 (Close).
                Dim window = App.Shown(Of Form)(Function(f) TypeOf f Is send_device_config OrElse TypeOf f Is get_device_config)
                App.Ui(Sub()
                           window.Controls("device").Text = "127.0.0.69"
                           CType(window.Controls("Button1"), Button).PerformClick()
                       End Sub)
                App.WaitFor(Function() Column(job.Item2, "sources", 1)(job.Item3) = job.Item4)
                ' The download lists what it takes in steps of a second or more; closing while a
                ' step is pending would cut it off. It is over once the list stays the same for 3 s.
                Dim listed = -1
                App.WaitFor(Function()
                                Dim n = App.Ui(Function() CType(window.Controls("ListBox1"), ListBox).Items.Count)
                                If n = listed Then Return True
                                listed = n
                                Threading.Thread.Sleep(3000)
                                Return False
                            End Function, 60000)
                App.Ui(Sub()
                           CType(window.Controls("Button2"), Button).PerformClick()
                           App.Grid(other, "sources").Rows(1).Cells(1).Value = "Down69"
                       End Sub)
            Next
            Assert.True(App.Ui(Function() App.Main.Enabled))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub ShowHideDeleteAndTheTabMenuActOnTheirDeviceAndKeepTreeAndTabsInStep()
        Try
            Dim devs = {App.AddDevice("127.0.0.60", "mw60", "Xnode_Analog"), App.AddDevice("127.0.0.61", "mw61", "Xnode_Analog"), App.AddDevice("127.0.0.62", "mw62", "Xnode_Analog")}
            Dim tick = Sub() GetType(Timer).GetMethod("OnTick", Hidden).Invoke(App.Main.Timer2, {EventArgs.Empty})
            ' A right click on the selected tab's header opens the tab menu.
            App.Ui(Sub()
                       App.Main.parent_tabcontrol.SelectedIndex = 0
                       Mouse(App.Main.parent_tabcontrol, "OnMouseUp", App.Main.parent_tabcontrol.GetTabRect(0).Location)
                       App.Main.HideToolStripMenuItem1.PerformClick()
                   End Sub)
            Assert.Equal({"mw61", "mw62"}, Pages())
            RightClickNode(devs(0))
            App.Ui(Sub() App.Main.ShowToolStripMenuItem.PerformClick())
            Assert.Equal({"mw60", "mw61", "mw62"}, Pages())
            Assert.Equal("mw60", App.Ui(Function() App.Main.parent_tabcontrol.SelectedTab.Text))
            RightClickNode(devs(1))
            App.Ui(Sub() App.Main.HideToolStripMenuItem.PerformClick())
            Assert.Equal({"mw60", "mw62"}, Pages())
            App.Ui(Sub()
                       App.Main.HideAllToolStripMenuItem.PerformClick()
                       tick()
                   End Sub)
            Assert.Empty(Pages())
            Assert.False(App.Ui(Function() App.Main.status_dev_dns.Visible))
            App.Ui(Sub()
                       App.Main.ShowAllToolStripMenuItem.PerformClick()
                       App.Main.parent_tabcontrol.SelectedIndex = 2
                       tick()
                   End Sub)
            Assert.Equal({"mw60", "mw61", "mw62"}, Pages())
            Assert.Equal("mw62", App.Ui(Function() App.Main.status_dev_dns.Text))
            ' A tab dragged to the front takes its tree node along.
            App.Ui(Sub()
                       Dim page = App.Main.parent_tabcontrol.TabPages(2)
                       App.Main.parent_tabcontrol.TabPages.Remove(page)
                       App.Main.parent_tabcontrol.TabPages.Insert(0, page)
                       App.Main.sort_TreeView()
                   End Sub)
            Assert.Equal({"mw62", "mw60", "mw61"}, App.Ui(Function() App.Main.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray))
            RightClickNode(devs(1))
            App.Ui(Sub() App.Main.DeleteToolStripMenuItem.PerformClick())
            Assert.Equal({"mw62", "mw60"}, Pages())
            Assert.DoesNotContain(devs(1), App.Ui(Function() App.Main.device_list.ToArray))
            Assert.True(Port93Closed("127.0.0.61"))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub ViewListsDeviceInformationAboutAndLicenseOpenWhatTheyName()
        Try
            Dim dev = App.AddDevice("127.0.0.63", "mw63", "Xnode_Analog")
            Dim other = App.AddDevice("127.0.0.64", "mw64", "PDM")
            App.Ui(Sub() App.Grid(other, "sources").Rows(0).Cells(3).Value = App.Grid(dev, "sources").Rows(1).Cells(3).Value)
            RightClickNode(other)
            For Each view In {(App.Main.SourcesToolStripMenuItem1, "Virtual Device Sources", 4), (App.Main.DuplicateSourcesToolStripMenuItem, "Virtual Device Duplicate Sources", 2),
                              (App.Main.DevicesToolStripMenuItem, "Virtual Devices", 2), (App.Main.DeviceInformationToolStripMenuItem, "Device Information", 17)}
                Click(view.Item1)
                ' The source lists fill while they show; the duplicate list is whole once it is sorted.
                Dim f = App.Shown(Of Form)(Function(w) w.Text = view.Item2 AndAlso w.Controls.OfType(Of DataGridView).Single.Rows.Count = view.Item3 AndAlso
                                               (view.Item1 IsNot App.Main.DuplicateSourcesToolStripMenuItem OrElse w.Controls.OfType(Of DataGridView).Single.SortedColumn IsNot Nothing))
                App.Ui(Sub()
                           Dim rows = f.Controls.OfType(Of DataGridView).Single.Rows.Cast(Of DataGridViewRow)
                           If view.Item3 = 2 And TypeOf f Is source_dialog Then Assert.All(rows, Sub(r) Assert.Equal(102, r.Cells(0).Value))
                           If TypeOf f Is device_info Then Assert.Contains(other.guid, rows.Select(Function(r) CStr(r.Cells(1).Value)))
                           f.Close()
                       End Sub)
            Next
            For Each item In {App.Main.AboutToolStripMenuItem1, App.Main.LicenseToolStripMenuItem}
                Click(item)
                Dim f = App.Shown(Of Form)(Function(w) TypeOf w Is AboutBox1 OrElse TypeOf w Is licenseview)
                App.Ui(Sub() f.Close())
            Next
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub CustomDeviceMasksGiveTheChosenMixerAndPanel()
        For Each choice In {("ENGINE", "STUDIO", Device.vmix_type.engine, Device.panel_type.studio), ("IPORT", "INTERCOM", Device.vmix_type.iport, Device.panel_type.intercom)}
            Dim dev As New Device
            App.Ui(Sub()
                       Dim tabs As New tab_config("mw", "mw", "127.0.0.60")
                       tabs.Show()
                       tabs.vmixerbox.SelectedItem = choice.Item1
                       tabs.panelbox.SelectedItem = choice.Item2
                       tabs.Button1.PerformClick()
                       dev.devicetabconfig = tabs.MyData
                   End Sub)
            Assert.Equal((choice.Item3, choice.Item4), (dev.config.vmix, dev.config.panel))
        Next
    End Sub

    <Fact>
    Sub TheDemoHourEndsTheDemoAndRemovesEveryDevice()
        Assert.True(App.Ui(Function() App.Main.demotimer.Enabled))
        Try
            App.AddDevice("127.0.0.65", "mw65", "Xnode_Analog")
            ' Port 93 starts on its own thread; the demo ends once it listens.
            Using New App.LineClient("127.0.0.65", 93)
            End Using
            App.Main.BeginInvoke(Sub() GetType(Timer).GetMethod("OnTick", Hidden).Invoke(App.Main.demotimer, {EventArgs.Empty}))
            Assert.Contains("demo time is over", App.CloseMessageBox())
            Assert.Equal((0, 0, False), App.Ui(Function() (App.Main.device_list.Count, App.Main.maxdevicecount, App.Main.demotimer.Enabled)))
            Assert.True(Port93Closed("127.0.0.65"))
        Finally
            App.Ui(Sub()
                       App.Main.maxdevicecount = 10
                       App.Main.demotimer.Start()
                   End Sub)
            App.ClearDevices()
        End Try
    End Sub
End Class
