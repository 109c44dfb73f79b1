''' <summary>
''' A user control that adds itself to the given tab, fills it, and tags its grid with the device's
''' guid. Edits to column 1 of any data row are sent through TCP_Client.SendStreamCellBroadcast with
''' that row index and the device. A right-click on a row selects it, stores its index in rowIndex
''' and opens the context menu. The Delete item then removes the row from the last right-click,
''' unless it is the grid's new-entry row.
''' </summary>
Public Class streamcheck
    Dim rowIndex As Integer = 0
    Public ver_device As Device
    Public ip As String
    Sub New(ByVal tab As TabPage, ByVal ip As String, ByVal ver_device As Device)
        Me.ip = ip
        Me.ver_device = ver_device
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        Me.DataGridView1.Tag = Me.ver_device.guid
    End Sub
  
    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.RowIndex = -1 Then

        Else
            If e.ColumnIndex = 1 Then
                TCP_Client.SendStreamCellBroadcast(e.RowIndex, Me.ver_device)
            End If
        End If
    End Sub
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            DataGridView1.Rows(e.RowIndex).Selected = True
            rowIndex = e.RowIndex
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(1)
            ContextMenuStrip1.Show(DataGridView1, e.Location)
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    Private Sub DeleteStreamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStreamToolStripMenuItem.Click
        If Not DataGridView1.Rows(rowIndex).IsNewRow Then
            DataGridView1.Rows.RemoveAt(rowIndex)
        End If
    End Sub
End Class
