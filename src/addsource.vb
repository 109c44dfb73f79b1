''' <summary>
''' Adds a source row to the device's Sources grid (RowsAdded there raises NSRC) and sends the
''' source list to port-93 clients and a full advertisement, as an edit in the grid does.
''' </summary>
Public Class addsource
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "sources")
        num.Value = next_number()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(CInt(num.Value).ToString, name_box.Text, enabled_box.SelectedItem, CInt(livewire_num.Value).ToString, stmo_box.SelectedItem, stream_box.SelectedItem, gain_box.Text, backfeed_box.Checked)
        If i < 0 Then Exit Sub
        TCP_Client.SendSourcesCellBroadcast(i, ver_device, False)
        For Each ad In MainForm.f.mcast_advd_list
            If ad.ver_device.guid = ver_device.guid Then
                ad.raisefullad(ad)
            End If
        Next
        num.Value = next_number()
    End Sub
End Class
