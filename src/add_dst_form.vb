''' <summary>
''' Adds a destination row to the device's Destinations grid (RowsAdded there raises NDST) and
''' sends it to port-93 clients the way the panel does after an edit.
''' </summary>
Public Class add_dst_form
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "destinations")
        num.Value = next_number()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(CInt(num.Value).ToString, name_box.Text, livewire_box.Text, feed_box.SelectedItem, gain_box.Text, stmo_box.SelectedItem)
        If i < 0 Then Exit Sub
        TCP_Client.SendDestinationsCellBroadcast(i, ver_device, CType(grid.Parent, destpanel).iport_mode)
        num.Value = next_number()
    End Sub
End Class
