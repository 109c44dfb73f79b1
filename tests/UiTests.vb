Imports System.Reflection

''' <summary>
''' The Vmix pages (v_mix), the console strips (fader_strip), the intercom LCD panel (lcd_panel)
''' and the PDM panel as a user meets them on an Engine, Intercom or PDM device, and the readers of
''' packed engine configs. Devices use 127.0.0.40-49.
''' </summary>
Public Class UiTests

    ''' <summary>The v_mix on the device's "Vmix n" page.</summary>
    Private Shared Function Mixer(dev As Device, n As Integer) As v_mix
        Return App.Ui(Function() CType(dev.tabcontrol.Controls("vmix" & n).Controls(0), v_mix))
    End Function

    ''' <summary>The third strip of the device's Console page.</summary>
    Private Shared Function Strip3(dev As Device) As fader_strip
        Return App.Ui(Function() CType(dev.tabcontrol.Controls("console").Controls(0).Controls("Fader_strip3"), fader_strip))
    End Function

    ''' <summary>
    ''' Saves the virtual config, clears the devices and loads the file back without sockets, as
    ''' File > Save Virtual Config and Load Virtual Config do; returns the device of that DNS name.
    ''' </summary>
    Private Shared Function SaveAndReload(dns As String) As Device
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "ui-virtual.xml")
        Try
            IO.File.Delete(file) ' a file left by an earlier run would make the save ask first
            App.AnswerFile(App.Main.config_save, file, App.Main.BeginInvoke(Sub() config.save_devices_config()))
            App.ClearDevices()
            App.Main.BeginInvoke(Sub() config.load_devices_config(True))
            App.AnswerFile(App.Main.config_load, file)
            Dim load = App.Shown(Of device_load)()
            App.Ui(Sub() load.Button1.PerformClick())
            Return App.WaitFor(Function() App.Ui(Function() App.Main.device_list.FirstOrDefault(Function(d) d.dns = dns)), 30000)
        Finally
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Sub EngineVmixPagesComeFromTheTemplateAndEditsReachPort93Clients()
        Try
            Dim dev = App.AddDevice("127.0.0.40", "ui40", "Engine")
            Dim vm = Mixer(dev, 1)
            Assert.Equal({"Vmix 1 Out 3", "153", "Standard", "103", "EXTERNAL", "True"},
                         App.Ui(Function() {vm.vmix3_outsrcnam.Text, vm.vmix3_outsrcnum.Text, vm.vmix3_outsrctype.Text, vm.vmix3_srcnum.Text, vm.vmix3_ip.Text, CStr(vm.vmix3_on.Checked)}))
            Using c As New App.LineClient("127.0.0.40", 93)
                Dim srcs = c.Ask("SRC", "END")
                Assert.Contains("SRC 22 PSNM:""Vmix 1 Out 3"" RTPE:1 RTPA:""239.192.0.153"" SHAB:0 NCHN:2 RTPP:240 INGN:0 FASM:1 RTPB:0 IO:""lwcp://VMIX.SUB#1.FADER_OUT#3""", srcs)
                Assert.Contains("SRC 60 PSNM:""Vmix 1 Sub""", srcs)
                Assert.Contains("DST 66 NAME:""VMIX 1 in 3"" INGN:0 ADDR:""239.192.0.103"" NCHN:2 IO:""lwcp://VMIX.SUB#1.FADER_IN#3""", c.Ask("DST", "END"))
                App.WaitFor(Function() vm.delay_start)
                App.Ui(Sub() vm.vmix3_srcname.Text = "Mic 3")
                Assert.Contains("DST 66 NAME:""VMIX 1 in 3"" INGN:0 ADDR:""239.192.0.103 <Mic 3>""", c.ReadUntil("Mic 3>"))
                c.Send("LOGIN")
                c.Send("SRC 21 PSNM:""Remote 2""")
                Assert.Contains("SRC 21 PSNM:""Remote 2"" RTPE:1 RTPA:""239.192.0.152""", c.ReadUntil("FADER_OUT#2"))
                Assert.Equal("Remote 2", App.Ui(Function() vm.vmix2_outsrcnam.Text))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub VmixEditsFollowTheListingRules()
        Try
            Dim dev = App.AddDevice("127.0.0.41", "ui41", "Engine")
            Dim vm = Mixer(dev, 2)
            App.WaitFor(Function() vm.delay_start)
            Using c As New App.LineClient("127.0.0.41", 93)
                App.WaitFor(Function() dev.connections.Count = 1)
                ' A Livewire number keeps only its digits.
                App.Ui(Sub() vm.vmix1_outsrcnum.Text = "4a07")
                Assert.Equal("407", App.Ui(Function() vm.vmix1_outsrcnum.Text))
                ' An output that is still disabled is not listed, so nothing is sent for it; once
                ' enabled it is, under mixer 2's numbers.
                App.Ui(Sub() vm.vmix1_outsrctype.SelectedItem = "Live")
                Dim line = c.ReadUntil("FADER_OUT#1")
                Assert.StartsWith("SRC 25 PSNM:"""" RTPE:1 RTPA:""239.192.1.151"" SHAB:0 NCHN:2 RTPP:12", line)
                Assert.Contains("lwcp://VMIX.SUB#2.FADER_OUT#1", line)
                App.Ui(Sub() vm.vmix_sub_name.Text = "Sub 2")
                Assert.Contains("SRC 61 PSNM:""Sub 2""", c.ReadUntil("SUB#2.SUB_OUT"))
                App.Ui(Sub() vm.vmix5_instream.SelectedItem = "To Source")
                Assert.Contains("DST 73 NAME:""VMIX 2 in 5""", c.ReadUntil("FADER_IN#5"))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub EngineConfigRestoresFaderInputsAndVmodeModes()
        Dim dir = IO.Path.Combine(App.Main.config_location.Replace("\", "/"), "Engine", "Config")
        Dim file = IO.Path.Combine(dir, "ui-restore.xml")
        Try
            IO.Directory.CreateDirectory(dir)
            ' The device backups write the input's device name, a template export its shown name.
            IO.File.WriteAllText(file, "<configuration><params>50171</params><VDM><VER>VER LWRP:1.1 DEVN:""Engine"" NSRC:0 NDST:0 NGPI:1 NGPO:1</VER></VDM>" &
                "<lwrpCommand>VMIX 3 FADER:2 TIMEUP:.5 TIMEDOWN:.7 GAIN:-3 STATE:ON INPUT:VMIX_SUB02</lwrpCommand>" &
                "<lwrpCommand>VMIX 3 FADER:4 TIMEUP:0 TIMEDOWN:0 GAIN:0 STATE:OFF INPUT:VMODE_4</lwrpCommand>" &
                "<lwrpCommand>VMODE 2 SELECTOR:VMODE#3 AUDIOMODE:UPMIX_L</lwrpCommand></configuration>")
            Dim dev = App.AddDevice("127.0.0.42", "ui42", "Engine", "ui-restore")
            Dim vm = Mixer(dev, 3)
            Assert.Equal({"VMIX_SUB_2", ".5", ".7", "-3", "True", "VMODE_4"},
                         App.Ui(Function() {vm.vmix2_ip.Text, vm.vmix2_fadeup.Text, vm.vmix2_fadedown.Text, vm.vmix2_gain.Text, CStr(vm.vmix2_on.Checked), vm.vmix4_ip.Text}))
            Dim row = App.Ui(Function() CType(dev.tabcontrol.Controls("vmode").Controls(0), v_mode).DataGridView1.Rows(1))
            Assert.Equal({"VMODE_3", "Upmix_from_L"}, App.Ui(Function() {CStr(row.Cells(3).Value), CStr(row.Cells(7).Value)}))
        Finally
            App.ClearDevices()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Sub VmixPagesAndConsoleStripsSurviveSaveAndLoad()
        Try
            Dim dev = App.AddDevice("127.0.0.43", "ui43", "Engine")
            Dim vm = Mixer(dev, 1)
            Dim vm9 = Mixer(dev, 9)
            Dim strip = Strip3(dev)
            App.Ui(Sub()
                       strip.aux_c.Checked = True
                       strip.set_on()
                       vm.vmix3_outsrcnam.Text = "Saved 3"
                       vm.vmix_sub_outsrctype.SelectedItem = "Live"
                       vm.vmix2_ip.SelectedIndex = vm.vmix2_ip.FindStringExact("VMODE_7")
                       vm.vmix4_off.Checked = True
                       vm9.vmix1_srcnum.Text = "777"
                   End Sub)
            Dim back = SaveAndReload("ui43")
            vm = Mixer(back, 1)
            vm9 = Mixer(back, 9)
            strip = Strip3(back)
            Assert.Equal({"Saved 3", "Live", "VMODE_7", "False", "True", "777", "True", "True"},
                         App.Ui(Function() {vm.vmix3_outsrcnam.Text, vm.vmix_sub_outsrctype.Text, vm.vmix2_ip.Text, CStr(vm.vmix4_on.Checked), CStr(vm.vmix1_on.Checked), vm9.vmix1_srcnum.Text, CStr(strip.aux_c.Checked), CStr(strip.button_on_state)}))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub IntercomPanelIdSurvivesSaveAndLoad()
        Try
            Dim dev = App.AddDevice("127.0.0.44", "ui44", "Intercom")
            App.Ui(Sub() CType(dev.tabcontrol.Controls("lcdpanel").Controls(0), lcd_panel).NumericUpDown1.Value = 7)
            Dim back = SaveAndReload("ui44")
            Assert.Equal(7D, App.Ui(Function() CType(back.tabcontrol.Controls("lcdpanel").Controls("lcd_panel"), lcd_panel).NumericUpDown1.Value))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub ConsoleMenuChangesEveryStripAndPreviewReaches4010Clients()
        Try
            Dim dev = App.AddDevice("127.0.0.45", "ui45", "Engine")
            Dim strips = App.Ui(Function()
                                    App.Main.parent_tabcontrol.SelectedTab = App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid)
                                    Return dev.tabcontrol.Controls("console").Controls(0).Controls.Cast(Of fader_strip).ToList
                                End Function)
            Assert.Equal(20, strips.Count)
            App.Ui(Sub()
                       menu_console.control_console("pgm2", True)
                       menu_console.control_console("fader", True)
                   End Sub)
            Assert.True(App.Ui(Function() strips.All(Function(s) s.pgm_2.Checked AndAlso s.button_on_state AndAlso Not s.aux_a.Checked)))
            App.WaitFor(Function() strips.All(Function(s) s.delay_start))
            Using c As New App.LineClient("127.0.0.45", 4010)
                App.WaitFor(Function() TCP_Client4010.AllClient4010.ToArray.Any(Function(x) x.ver_device Is dev))
                App.Ui(Sub() menu_console.control_console("prev", True))
                Assert.Contains("EVENT mon crhp=preview" & vbCrLf, c.ReadUntil("crhp=preview"))
            End Using
            App.Ui(Sub() menu_console.control_console("all", False))
            Assert.True(App.Ui(Function() strips.All(Function(s) Not s.pgm_2.Checked AndAlso Not s.prev.Checked AndAlso Not s.button_on_state)))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub PdmCoughLampIsLitWhileTheButtonShowsOnAndGoesOutOnRelease()
        Try
            Dim dev = App.AddDevice("127.0.0.49", "ui49", "PDM")
            Dim pdm = App.Ui(Function() App.Main.pdms.First(Function(p) p.ver_device Is dev))
            Dim press = Sub(method As String) GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pdm.coughbutton, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            Dim lamp = Function() CStr(pdm.gpi.Rows(0).Cells(1).Value)
            App.Ui(Sub()
                       CType(pdm.Panel1.Controls("port1_gpo_pin1"), ComboBox).SelectedItem = "CoughLamp"
                       press("OnMouseDown")
                   End Sub)
            ' While held, the lamp flashes with the button: lit (L) when it shows its on colour.
            Dim colour = App.WaitFor(Function() App.Ui(Function() If(lamp() = "L", CObj(pdm.coughbutton.BackColor), Nothing)))
            Assert.Equal(Drawing.Color.FromArgb(192, 192, 255), colour)
            App.Ui(Sub() press("OnMouseUp"))
            App.WaitFor(Function() App.Ui(Function() lamp() = "H"))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub VmixOutputsAreExportedAndListedUnderTheirOwnNames()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "ui-template.xml")
        Try
            IO.File.Delete(file) ' a file left by an earlier run would make the save ask first
            Dim dev = App.AddDevice("127.0.0.46", "ui46", "Engine")
            Dim names = App.Ui(Function() get_utils.load_virtualdevicesources.Select(Function(s) s.primarySourceId & " " & s.sourceName).ToList)
            ' each output once, though the device has a page for each of its mixers
            Assert.Single(names.Where(Function(n) n = "152 Vmix 1 Out 2"))
            Assert.Contains("155 Vmix 1 Out 5", names)
            App.Ui(Sub() App.Main.SourcesToolStripMenuItem1.PerformClick())
            Dim list = App.Shown(Of source_dialog)(Function(w) w.Text = "Virtual Device Sources")
            Assert.Equal(1, App.Ui(Function() list.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(1).Value) = "Vmix 1 Out 2")))
            App.Ui(Sub() list.Close())
            Dim consoleList = App.Ui(Function() CType(dev.tabcontrol.Controls("consolesrc").Controls(0), console_source))
            App.Ui(Sub()
                       dev.tabcontrol.SelectedTab = consoleList.Parent
                       consoleList.Button3.PerformClick()
                   End Sub)
            Assert.Equal(1, App.Ui(Function() consoleList.ListView1.Items.Cast(Of ListViewItem).Count(Function(i) i.Text = "Vmix 1 Out 2")))
            App.AnswerFile(App.Main.config_save, file, App.Main.BeginInvoke(Sub() config.save_device_templates(dev.guid, "Engine")))
            Dim lines = App.Ui(Function()
                                   Dim xml As New System.Xml.XmlDocument
                                   xml.Load(file)
                                   Return xml.SelectNodes("//lwrpCommand").Cast(Of System.Xml.XmlNode).Select(Function(n) n.InnerText).ToList
                               End Function)
            Assert.Contains(lines, Function(l) l.StartsWith("DST 64 NAME:""VMIX 1 in 1"" INGN:0 ADDR:""239.192.0.101"""))
            Assert.Contains(lines, Function(l) l.StartsWith("SRC 23 PSNM:""Vmix 1 Out 4"" RTPE:1 RTPA:""239.192.0.154"""))
            Assert.Contains("VMIX 1 FADER:5 TIMEUP:0 TIMEDOWN:0 GAIN:0 STATE:ON INPUT:EXTERNAL", lines)
        Finally
            App.ClearDevices()
            IO.File.Delete(file)
        End Try
    End Sub
    <Fact>
    Sub EngineConfigReadersReturnShowsAndVmixNamesAndUnpackWholeData()
        Dim xml As New System.Xml.XmlDocument
        xml.LoadXml("<configuration><shows><show t=""Morning"" x=""1""><ENBL v=""1""/><CH01><A1GN v=""3""/></CH01></show></shows><audioDestinations>" &
                    "<lwrpCommand>DST 64 NAME:""VMIX 1 in 1"" ADDR:""239.192.0.103 &lt;Mic 3&gt;"" NCHN:2</lwrpCommand></audioDestinations></configuration>")
        ' The console shows, with their settings and channels, go back to the caller.
        Dim show = CType(get_utils.GetConsoleShows(xml, Nothing), List(Of ConsoleShowProfile)).Single
        Assert.Equal({"Morning", "1", "3"}, {show.ShowName, show.ENBL, show.channellist.Single.A1GN})
        get_utils.SetPropertyValueByPath(show, "CHXX.FSSG", "7")
        Assert.Equal("7", show.CHXX.FSSG)
        ' A Vmix input keeps the name that follows its address.
        Dim input As New VMIX_Dst("[vmix_1-1]", New Device With {.devicetype = "Quasar"})
        App.Ui(Sub() get_utils.ExtractVmixAddressQuasar(xml, New List(Of VMIX_Dst) From {input}))
        Assert.Equal({"<Mic 3>", "103"}, {input.Source_Name.Trim, input.Channel})
        ' Gzip data longer than one 64 KB block comes back whole.
        Dim data = Enumerable.Range(0, 200000).Select(Function(i) CByte(i Mod 251)).ToArray
        Dim packed As New IO.MemoryStream
        Using z As New IO.Compression.GZipStream(packed, IO.Compression.CompressionMode.Compress, True)
            z.Write(data, 0, data.Length)
        End Using
        packed.Position = 0
        Assert.Equal(data, get_utils.Decompress(packed))
    End Sub

    <Fact>
    Sub UploadToDeviceSendsTheVmixPages()
        Try
            Dim a = App.AddDevice("127.0.0.47", "ui47", "Engine")
            Dim b = App.AddDevice("127.0.0.48", "ui48", "Engine")
            Dim va = Mixer(a, 1)
            Dim vb = Mixer(b, 1)
            Dim upload = App.Ui(Function()
                                    va.vmix2_outsrcnam.Text = "Upload 2"
                                    App.Main.TreeView1.SelectedNode = App.Main.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "ui47")
                                    Dim s As New send_device_config(a.guid)
                                    s.Show()
                                    s.device.Text = "127.0.0.48"
                                    s.set_src.Checked = True
                                    s.set_dst.Checked = True
                                    Return s
                                End Function)
            App.Main.BeginInvoke(Sub() upload.Button1.PerformClick())
            App.WaitFor(Function() App.Ui(Function() vb.vmix2_outsrcnam.Text = "Upload 2"))
            Dim sent = App.Ui(Function() String.Join(vbLf, upload.ListBox1.Items.Cast(Of String)))
            Assert.Contains("SRC 21 PSNM:""Upload 2"" RTPE:1 RTPA:""239.192.0.152"" SHAB:0 NCHN:2 RTPP:240 INGN:0 FASM:1 RTPB:0 IO:""lwcp://VMIX.SUB#1.FADER_OUT#2""", sent)
            Assert.Contains("DST 65 NAME:""VMIX 1 in 2"" INGN:0 ADDR:""239.192.0.102"" NCHN:0 IO:""lwcp://VMIX.SUB#1.FADER_IN#2""", sent)
            App.Ui(Sub() upload.Close())
        Finally
            App.ClearDevices()
        End Try
    End Sub
End Class
