''' <summary>
''' Adds a stream-check row for a destination number and sends its STAT line to port-93 clients.
''' </summary>
Public Class add_stream_form
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "streamcheck")
        num.Value = next_number()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(CInt(num.Value).ToString, state_box.SelectedItem)
        If i < 0 Then Exit Sub
        TCP_Client.SendStreamCellBroadcast(i, ver_device)
        num.Value = next_number()
    End Sub
End Class
