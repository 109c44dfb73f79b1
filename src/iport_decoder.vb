''' <summary>
''' Shows one device's decoder rows in a grid docked into the given tab page. Construction adds 16
''' rows, or 64 in hdmode. RowsAdded passes each added count to ver_device.addDecoder, and editing a
''' data-row cell sends the config and destinations broadcasts for that row.
''' </summary>
Public Class iport_decoder
    Public ver_device As Device
    Public gpi As DataGridView
    Public gpo As DataGridView
    Public ip As String
    Public state As String = "delayoff"
    Public hdmode As Boolean = False
    Public Sub New(tab As TabPage, ip As String, ver_device As Device, Optional hdmode As Boolean = False)
        Me.ip = ip
        Me.ver_device = ver_device
        Me.hdmode = hdmode
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        DataGridView1.Tag = Me.ver_device.guid
        ' ver_device must be assigned first, because RowsAdded fires while rows load and calls
        ' into it.
        load_dec_panel()
    End Sub
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        SendCFGDECCellBroadcast(e.RowIndex, ver_device)
        SendDestinationsCellBroadcast(e.RowIndex, ver_device, True)
    End Sub

    Private Sub load_dec_panel()
        Dim num = 16
        If hdmode = True Then num = 64
        For i As Integer = 1 To num
            DataGridView1.Rows.Add(i, "Enabled", "", "", "", "", "", "")
        Next
    End Sub
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ver_device.addDecoder(e.RowCount)
    End Sub

End Class
