''' <summary>
''' Adds a GPO port with every pin high, its CFG name and SRCA (RowsAdded in the grid raises NGPO
''' and links an ip/port SRCA in snake mode), and sends it to subscribed port-93 clients.
''' </summary>
Public Class add_gpo_form
    Public Sub New(tc As TabControl)
        InitializeComponent()
        set_page(tc, "gpo")
        num.Value = next_number()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i = add_row(CInt(num.Value).ToString, "h", "", "h", "", "h", "", "h", "", "h", "", cfgname_box.Text, srca_box.Text)
        If i < 0 Then Exit Sub
        TCP_Client.SendGPOCellBroadcast(i, ver_device)
        If cfgname_box.Text <> "" Or srca_box.Text <> "" Then
            TCP_Client.SendCFGGPOBroadcast(i, ver_device)
        End If
        num.Value = next_number()
    End Sub
End Class
