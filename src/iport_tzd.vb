' User control that fills a tab page with a grid of settings rows for a device: 16 rows, or 64 in
' hdmode. Each added row is reported to the device. An edited cell sends a per-row broadcast,
' chosen by the cell's column. Double-clicking column 2 or 3 edits that cell through a tzd_offset
' dialog.
Imports System.Windows.Forms

Public Class iport_tzd
    Public ver_device As Device
    Public gpi As DataGridView
    Public gpo As DataGridView
    Public ip As String
    Public hdmode As Boolean = False

    Sub New(tab As TabPage, ip As String, ver_device As Device, Optional hdmode As Boolean = False)
        Me.ip = ip
        Me.ver_device = ver_device
        Me.hdmode = hdmode

        InitializeComponent()
        tab.Controls.Add(Me)
        DataGridView1.Tag = Me.ver_device.guid

        Me.Dock = DockStyle.Fill
        ' The rows must be filled after ver_device is assigned, because the RowsAdded handler
        ' calls ver_device.addTzd.
        load_tzd_panel()
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' A RowIndex of -1 means a header cell, so nothing is sent.
        If (e.RowIndex <> -1) Then


            ' Columns 0 to 3 send one broadcast and columns 4 to 7 send the other. Any other
            ' column sends nothing.
            Select Case e.ColumnIndex
                Case 0, 1, 2, 3
                    TCP_Client.SendTZDCellBroadcast(e.RowIndex, ver_device)
                Case 4, 5, 6, 7
                    TCP_Client.SendENCCellBroadcast(e.RowIndex, ver_device)
            End Select
        End If
    End Sub


    Private Sub load_tzd_panel()
        Dim num_of_rows As Integer = 16
        If hdmode Then
            num_of_rows = 64
        End If

        For i As Integer = 1 To num_of_rows
            ' Each row holds eight cells: its 1-based number, then seven default values.
            DataGridView1.Rows.Add(i, "Enabled", "8:0", "0:0:0.0", "AACLC", "48", "192", "Stereo")
        Next
    End Sub


    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex < 0 Then
            Return
        End If

        ' The cell changes only when the dialog returns OK. Setting Value raises CellValueChanged,
        ' which sends the broadcast for that row.
        If e.ColumnIndex = 3 Then
            Dim form As New tzd_offset("Delay Offset", 1, DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If (form.ShowDialog() = DialogResult.OK) Then
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = form.MyData()
            End If
            form.Dispose()
        End If

        If e.ColumnIndex = 2 Then
            Dim form As New tzd_offset("Timezone Storage", 0, DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If (form.ShowDialog() = DialogResult.OK) Then
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = form.MyData()
            End If
            form.Dispose()
        End If
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' e.RowCount is the number of rows in this batch. load_tzd_panel adds one row per call.
        ver_device.addTzd(e.RowCount)
    End Sub
End Class
