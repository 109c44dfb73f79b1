''' <summary>
''' Dialogs, Add forms and device windows, driven as a user drives them. Devices use 127.0.0.50-59.
''' </summary>
Public Class DialogTests

    ''' <summary>Raises a protected mouse or cell event of a control, as the pointer does.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType.GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    <Fact>
    Sub OfflineActivationIsNotOkWhenTheLicenseFileIsRefused()
        Dim result As DialogResult = DialogResult.None
        App.Main.BeginInvoke(Sub() result = New offline_activation(App.Main.tlli, "Name", "a@b.cd", "SERIAL-1").ShowDialog())
        Dim dlg = App.Shown(Of offline_activation)()
        Assert.Equal("SERIAL-1", App.Ui(Function() dlg.serial_box.Text))
        App.Ui(Sub() dlg.file_box.Text = "/tmp/none.lic")
        App.Main.BeginInvoke(Sub() dlg.register_button.PerformClick())
        Assert.Contains("Registration failed", App.CloseMessageBox())
        Assert.True(App.Ui(Function() dlg.Visible))
        App.Ui(Sub() dlg.cancel_button.PerformClick())
        App.WaitFor(Function() result <> DialogResult.None)
        Assert.Equal(DialogResult.Cancel, result)
    End Sub

    <Fact>
    Sub RenumbersTheSelectedLivewireCellsFromTheStartGiven()
        Try
            Dim dev = App.AddDevice("127.0.0.50", "dlg50", "Xnode_Analog")
            Dim g = App.Grid(dev, "sources")
            App.Main.BeginInvoke(Sub()
                                     g.ClearSelection()
                                     g.Rows(0).Cells(3).Selected = True
                                     g.Rows(1).Cells(3).Selected = True
                                     Raise(g, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(3, 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                                 End Sub)
            Dim dlg = App.Shown(Of cell_increment)()
            App.Ui(Sub()
                       dlg.start_value.Value = 4005
                       dlg.Button1.PerformClick()
                   End Sub)
            App.WaitFor(Function() App.Ui(Function() CInt(g.Rows(0).Cells(3).Value) + CInt(g.Rows(1).Cells(3).Value) = 8011))
            Assert.Equal({4005, 4006}, App.Ui(Function() {CInt(g.Rows(0).Cells(3).Value), CInt(g.Rows(1).Cells(3).Value)}).OrderBy(Function(v) v))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub ChangesTheDnsNameThroughTheAddressDialogAndRefusesABlankOne()
        Try
            Dim dev = App.AddDevice("127.0.0.51", "dlg51", "Xnode_Analog")
            For Each answer In {"renamed51", ""}
                App.Ui(Sub() App.Main.parent_tabcontrol.SelectedTab = App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid))
                App.Main.BeginInvoke(Sub() menu_device.change_dns())
                Dim dlg = App.Shown(Of address_changer)(Function(f) f.TextBox1.Text = "")
                Assert.Equal("DNS Change", App.Ui(Function() dlg.Text))
                App.Main.BeginInvoke(Sub()
                                         dlg.TextBox1.Text = answer
                                         dlg.Button1.PerformClick()
                                     End Sub)
                If answer = "" Then Assert.Contains("DNS Cannot be Blank", App.CloseMessageBox())
                App.WaitFor(Function() dev.dns = "renamed51")
                App.WaitFor(Function() App.Ui(Function() Not dlg.Visible))
            Next
        Finally
            App.ClearDevices()
        End Try
    End Sub

    ''' <summary>
    ''' Opens an Add form from its menu item, fills the named controls (name, text pairs), presses
    ''' Add and closes the form.
    ''' </summary>
    Private Shared Sub AddThrough(item As ToolStripMenuItem, ParamArray boxes() As String)
        App.Ui(Sub() item.PerformClick())
        Dim f = App.Shown(Of add_form)()
        App.Ui(Sub()
                   For i = 0 To boxes.Length - 1 Step 2
                       f.Controls(boxes(i)).Text = boxes(i + 1)
                   Next
                   CType(f.Controls("Button1"), Button).PerformClick()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Sub EachAddFormAddsARowThatVerListingsAndSubscribersSee()
        Try
            Dim dev = App.AddDevice("127.0.0.52", "dlg52", "Xnode_Analog")
            App.Ui(Sub() App.Main.parent_tabcontrol.SelectedTab = App.Main.tabpage_list.First(Function(p) p.Tag = dev.guid))
            ' Template rows are numbered from 1, so the next free number is the row count plus 1.
            Dim nextOf = Function(page As String) App.Ui(Function() App.Grid(dev, page).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow AndAlso Not CStr(r.Cells(0).Value).StartsWith("OCH")) + 1)
            Dim n = {"sources", "destinations", "gpi", "gpo", "streamcheck", "metercheck"}.Select(nextOf).ToArray
            Using c As New App.LineClient("127.0.0.52", 93, "127.0.0.53")
                For Each subscribe In {"ADD GPI", "ADD GPO", "CFG GPO"}
                    c.Ask(subscribe, "END")
                Next
                Dim ver = c.Ask("VER", "NGPO")
                With App.Main
                    AddThrough(.AddSourceToolStripMenuItem, "name_box", "New Src")
                    c.ReadUntil("SRC " & n(0) & " PSNM:""New Src""")
                    AddThrough(.AddDestinationsToolStripMenuItem, "name_box", "New Dst")
                    c.ReadUntil("DST " & n(1) & " NAME:""New Dst""")
                    AddThrough(.ADDGPIToolStripMenuItem)
                    c.ReadUntil("GPI " & n(2) & " hhhhh")
                    AddThrough(.AddGPOToolStripMenuItem, "cfgname_box", "Out")
                    c.ReadUntil("CFG GPO " & n(3) & " SRCA:"""" NAME:""Out""")
                    AddThrough(.AddStreamToolStripMenuItem)
                    c.ReadUntil("STAT DST " & n(4) & " STREAM:UP")
                    AddThrough(.AddMeterToolStripMenuItem)
                End With
                Dim ver2 = c.Ask("VER", "NGPO")
                For Each count In {"NSRC", "NDST", "NGPI", "NGPO"}
                    Assert.Equal(Val(get_utils.get_lwrpval(ver, count)) + 1, Val(get_utils.get_lwrpval(ver2, count)))
                Next
                c.Ask("MTR", "MTR ICH " & n(5) & " PEEK:-1000:-1000")
                ' A number already in the grid is refused.
                App.Ui(Sub() App.Main.ADDGPIToolStripMenuItem.PerformClick())
                Dim f = App.Shown(Of add_gpi_form)()
                App.Main.BeginInvoke(Sub()
                                         f.num.Value = 1
                                         f.Button1.PerformClick()
                                     End Sub)
                Assert.Contains("Already Exists", App.CloseMessageBox())
                App.Ui(Sub() f.Close())
                Assert.Equal(n(2) + 1, nextOf("gpi"))
                ' Deleting the GPI row again lowers NGPI, not NGPO.
                Dim gpi = CType(App.Grid(dev, "gpi").Parent, gpipanel)
                App.Ui(Sub()
                           Raise(gpi.DataGridView1, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, n(2) - 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                           gpi.DeleteGPIToolStripMenuItem.PerformClick()
                           gpi.ContextMenuStrip1.Close()
                       End Sub)
                Dim ver3 = c.Ask("VER", "NGPO")
                Assert.Equal(Val(get_utils.get_lwrpval(ver, "NGPI")), Val(get_utils.get_lwrpval(ver3, "NGPI")))
                Assert.Equal(Val(get_utils.get_lwrpval(ver2, "NGPO")), Val(get_utils.get_lwrpval(ver3, "NGPO")))
            End Using
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub AGpoRowLinkedToAnotherDevicesGpiStillFollowsItAfterRowsAreDeleted()
        Try
            Dim a = App.AddDevice("127.0.0.58", "dlg58", "PDM")
            Dim b = App.AddDevice("127.0.0.59", "dlg59", "Xnode_Analog")
            Dim gpo = CType(App.Grid(a, "gpo").Parent, gpopanel)
            Dim gpi = App.Grid(b, "gpi")
            Dim delete = Sub(row As Integer)
                             Raise(gpo.DataGridView1, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, row, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
                             gpo.DeleteGPOToolStripMenuItem.PerformClick()
                             gpo.ContextMenuStrip1.Close()
                         End Sub
            Dim pins = Function() App.Ui(Function() {CStr(gpo.DataGridView1.Rows(0).Cells(1).Value), CStr(gpo.DataGridView1.Rows(1).Cells(1).Value)})
            ' GPO 2 follows GPI 1 of the other device; deleting GPO 1 moves it to the first row.
            App.Ui(Sub()
                       gpo.DataGridView1.Rows(1).Cells(12).Value = "127.0.0.59/1"
                       delete(0)
                       gpi.Rows(0).Cells(1).Value = "l"
                   End Sub)
            Assert.Equal({"l", "h"}, pins())
            ' Deleting the linked row itself ends the link.
            App.Ui(Sub()
                       delete(0)
                       gpi.Rows(0).Cells(1).Value = "h"
                   End Sub)
            Assert.Equal({"h", "h"}, pins())
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub DraggingASecondTabOutOpensItsWindowThatActsOnItAndDocksBackOnClose()
        Try
            Dim dev1 = App.AddDevice("127.0.0.54", "dlg54", "Xnode_Analog")
            Dim dev2 = App.AddDevice("127.0.0.55", "dlg55", "Xnode_Analog")
            Dim tabs = App.Main.parent_tabcontrol
            App.Ui(Sub()
                       Dim i = tabs.TabPages.IndexOf(App.Main.tabpage_list.First(Function(p) p.Tag = dev2.guid))
                       Dim r = tabs.GetTabRect(i)
                       Cursor.Position = tabs.PointToScreen(New Drawing.Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
                       Raise(tabs, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
                       Raise(tabs, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, r.X + 2, tabs.Height - 5, 0))
                   End Sub)
            Dim frm = App.Shown(Of TabForm)()
            Assert.Equal(dev2.guid, CStr(frm.Tag))
            Assert.Equal("dlg55", App.Ui(Function() frm.Text))
            Assert.Same(dev2.tabcontrol, App.Ui(Function() frm.Controls(0)))
            Assert.Equal(1, App.Ui(Function() tabs.TabCount))
            ' Its own Sources menu acts on its device, not on the one selected in the main window.
            App.Ui(Sub() frm.AllDisabledToolStripMenuItem.PerformClick())
            Dim g1 = App.Grid(dev1, "sources"), g2 = App.Grid(dev2, "sources")
            Assert.Equal(New Object() {"Enabled", "Disabled"}, App.Ui(Function() {g1.Rows(0).Cells(2).Value, g2.Rows(0).Cells(2).Value}))
            App.Ui(Sub() frm.Close())
            Assert.Equal(2, App.Ui(Function() tabs.TabCount))
            Assert.Same(dev2.tabcontrol, App.Ui(Function() tabs.TabPages(1).Controls(0)))
        Finally
            App.ClearDevices()
        End Try
    End Sub

    <Fact>
    Sub UndockAllOpensAWindowPerDeviceAndDockAllPutsThemBack()
        Try
            Dim devs = {App.AddDevice("127.0.0.56", "dlg56", "Xnode_Analog"), App.AddDevice("127.0.0.57", "dlg57", "Intercom")}
            App.Ui(Sub() App.Main.UndockAllTabsToolStripMenuItem.PerformClick())
            Assert.Equal(0, App.Ui(Function() App.Main.parent_tabcontrol.TabCount))
            Assert.Equal(devs.Select(Function(d) d.guid).OrderBy(Function(g) g),
                         App.Ui(Function() Application.OpenForms.OfType(Of TabForm).Select(Function(f) CStr(f.Tag)).OrderBy(Function(g) g).ToList))
            App.Ui(Sub() App.Main.DockAllTabsToolStripMenuItem.PerformClick())
            Assert.Empty(App.Ui(Function() Application.OpenForms.OfType(Of TabForm).ToList))
            Assert.Equal(devs.Select(Function(d) CObj(d.tabcontrol)), App.Ui(Function() App.Main.parent_tabcontrol.TabPages.Cast(Of TabPage).Select(Function(p) CObj(p.Controls(0))).ToList))
        Finally
            App.ClearDevices()
        End Try
    End Sub
End Class
