''' <summary>
''' Shows one device's encoder rows in a grid docked into the given tab page, loading 16 rows, or 64
''' in hdmode, numbered from 1. RowsAdded reports each added count to ver_device.addEncoder, and
''' editing a data-row cell sends the config and sources broadcasts for that row.
''' </summary>
Public Class iport_encoder
    Public ver_device As Device
    Public gpi As DataGridView
    Public gpo As DataGridView
    Public ip As String
    Public hdmode As Boolean = False
    Public Sub New(tab As TabPage, ip As String, ver_device As Device, Optional hdmode As Boolean = False)
        Me.ip = ip
        Me.ver_device = ver_device
        Me.hdmode = hdmode
        InitializeComponent()
        DataGridView1.Tag = Me.ver_device.guid
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        ' Runs after ver_device is set, since RowsAdded calls into it.
        load_enc_panel()
    End Sub

    Private Sub load_enc_panel()
        Dim num = 16
        If hdmode = True Then num = 64
        For i As Integer = 1 To num
            DataGridView1.Rows.Add(i, "Enabled", "", "")
        Next
    End Sub

    Private Sub DataGridView1_CellValueChanged_1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        SendCFGENCCellBroadcast(e.RowIndex, ver_device)
        SendSourcesCellBroadcast(e.RowIndex, ver_device, True)
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ver_device.addEncoder(e.RowCount)
    End Sub
End Class
