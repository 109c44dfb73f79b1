Public Class StartTests
    <Fact>
    Sub StartsBehindTheLicenceDialogWithTheDeviceTypesAndAdapters()
        Dim types = App.Ui(Function() App.Main.axiadevice.Items.Cast(Of String).ToList)
        Assert.Contains("Xnode_Analog", types)
        Assert.Contains("lo", App.Ui(Function() App.Main.nic_combobox.Items.Cast(Of String).ToList))
        Assert.Equal(10, App.Main.maxdevicecount)
    End Sub
End Class
