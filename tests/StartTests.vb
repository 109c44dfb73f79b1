Public Class StartTests
    <Fact>
    Sub StartsBehindTheLicenceDialogWithTheDeviceTypesAndAdapters()
        Dim types = App.Ui(Function() App.Main.axiadevice.Items.Cast(Of String).ToList)
        Assert.Contains("Xnode_Analog", types)
        Assert.Contains("lo", App.Ui(Function() App.Main.nic_combobox.Items.Cast(Of String).ToList))
        Assert.Contains("127.0.0.2", App.Ui(Function() App.Main.ipv4_avail_address.Items.Cast(Of String).ToList))
        Assert.Equal(10, App.Main.maxdevicecount)
    End Sub

    <Fact>
    Sub AddDeviceServesPort93AndClearingFreesIt()
        Try
            Dim dev = App.AddDevice("127.0.0.2", "SPINE-1", "Xnode_Analog")
            Assert.NotNull(dev)
            Using c As New App.LineClient("127.0.0.2", 93)
                Assert.Contains("DEVN:""Xnode_Analog""", c.Ask("VER", vbCrLf))
                App.WaitFor(Function() dev.connections.Count = 1)
            End Using
            App.WaitFor(Function() dev.connections.Count = 0)
        Finally
            App.ClearDevices()
        End Try
        Assert.Empty(App.Main.device_list)
        Assert.Throws(Of Net.Sockets.SocketException)(Sub() Call New Net.Sockets.TcpClient().Connect("127.0.0.2", 93))
    End Sub
End Class
