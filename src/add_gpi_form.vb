''' <summary>
''' Adds a GPI port with every pin high (RowsAdded in the grid raises NGPI) and sends its state to
''' subscribed port-93 clients.
''' </summary>
Public Class add_gpi_form
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "gpi")
        num.Value = next_number()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(CInt(num.Value).ToString, "h", "", "h", "", "h", "", "h", "", "h", "")
        If i < 0 Then Exit Sub
        TCP_Client.SendGPICellBroadcast(i, ver_device)
        num.Value = next_number()
    End Sub
End Class
