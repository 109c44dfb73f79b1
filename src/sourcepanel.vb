' Presents one device's sources in an editable grid docked inside a given tab, and keeps the
' device and its listeners in step with edits. Adding or removing rows adjusts the device's source
' count, while value edits and checkbox clicks in column 7 send a broadcast and re-raise full
' advertisements for the matching device. A one-shot timer sets delay_start, and no broadcast
' happens before it fires. Right-clicking opens a context menu for deleting a row, and
' right-clicking in column 3 opens a dialog that numbers the selected cells. Option Compare Text
' makes string comparisons here case-insensitive, including the dialog's mode names.
Option Compare Text

Imports System.Text.RegularExpressions

Public Class sourcepanel
    Public ver_device As Device
    ''' <summary>
    ''' Stays False until Timer1 first ticks, so grid edits made before then, such as rows loaded at
    ''' startup, are not broadcast.
    ''' </summary>
    Public delay_start As Boolean = False
    Public iport_mode As Boolean = False
    Public ip As String

    ''' <summary>
    ''' Row last right-clicked, which the delete menu item removes; it starts at 0.
    ''' </summary>
    Private rowindex As Integer = 0


    Sub New(tab As TabPage, ip As String, ver_device As Device, Optional iport_mode As Boolean = False)

        Me.iport_mode = iport_mode
        Me.ip = ip
        Me.ver_device = ver_device
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'Add source panel to tab
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        ' Tags the grid with the device guid, the same value the advertiser loops below match
        ' against.
        DataGridView1.Tag = Me.ver_device.guid
    End Sub

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = MouseButtons.Right Then
            If sender.SelectedCells.Count > 0 Then
                If sender.SelectedCells(0).ColumnIndex = 3 Then

                    ' The dialog is seeded with the clicked cell's current value.
                    Dim v As New cell_increment(sender.SelectedCells(0).Value)
                    Dim dr = v.ShowDialog()

                    If dr = DialogResult.OK Then
                        Dim cur_value As Integer = v.value
                        Select Case v.mode
                            Case "Increment Selection"
                                If sender.SelectedCells.Count > 0 Then
                                    ' Walks SelectedCells from the last index to the first, so a
                                    ' value of 100 over three selected cells gives 100, 101 and
                                    ' 102 in that reverse order.
                                    For i = sender.SelectedCells.Count - 1 To 0 Step -1
                                        sender.SelectedCells(i).value = cur_value
                                        cur_value += 1
                                    Next
                                End If
                            ' These two modes are accepted but change no cells.
                            Case "Increment Below This Cell"
                            Case "Increment Above This Cell"
                        End Select
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' This event is executed whenever a checkbox is checked. When checked it will advertise its source
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Only the checkbox column reacts, and header clicks (row -1) are ignored.
        If e.ColumnIndex = 7 AndAlso Not (e.RowIndex < 0) Then
            Dim newvalue = Not CBool(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If delay_start = True Then
                If e.ColumnIndex = 3 And e.RowIndex <> -1 Then
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Regex.Replace(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "[^\d]", "")
                End If
                ' Sends the changed row, then re-raises a full advertisement from every advertiser
                ' whose device guid equals this panel's.
                TCP_Client.SendSourcesCellBroadcast(e.RowIndex, ver_device, False)
                For Each ad In MainForm.f.mcast_advd_list
                    If ad.ver_device.guid = Me.ver_device.guid Then
                        ad.raisefullad(ad)
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' A checkbox cell stays dirty until focus leaves it, so committing here lets a click take
    ''' effect at once rather than on the next cell change.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then
            ' This fires the cell value changed handler below
            DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub


    ''' <summary>
    ''' The cell value changed handler will hear any changes in st/mon, agc, audio ports, and send out updates to the virtual device union clients
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If delay_start = True Then
            If e.ColumnIndex = 3 And e.RowIndex <> -1 Then
                ' Keeps only digits in column 3, so "12a3" becomes "123"; Convert.ToString turns
                ' an empty cell into an empty string before the replace.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Regex.Replace(Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "[^\d]", "")
            End If
            TCP_Client.SendSourcesCellBroadcast(e.RowIndex, ver_device, False)
            For Each ad In MainForm.f.mcast_advd_list
                If ad.ver_device.guid = Me.ver_device.guid Then
                    ad.raisefullad(ad)
                End If
            Next
        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer fire once, so delay_start is set a single time and stays
        ' set.
        Timer1.Enabled = False
        delay_start = True
    End Sub

    Public Sub dataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Only non-empty column 3 cells get a tooltip, built from get_utils.livewire_to_multicast
        ' on the cell text.
        If e.ColumnIndex = 3 Then
            If e.Value IsNot Nothing Then
                With DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    .ToolTipText = "SRC: " & get_utils.livewire_to_multicast(CStr(.Value), "From Source")
                End With
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            DataGridView1.Rows(e.RowIndex).Selected = True
            rowindex = e.RowIndex
            ' Making a cell of the clicked row current keeps the selection and the stored rowindex
            ' on the same row.
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(1)
            ContextMenuStrip1.Show(DataGridView1, e.Location)
            ContextMenuStrip1.Show(Cursor.Position)
        End If

    End Sub

    Private Sub DeleteSourceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSourceToolStripMenuItem.Click
        ' The uncommitted new-row placeholder cannot be removed, since RemoveAt throws for it.
        If Not (DataGridView1.Rows(rowindex).IsNewRow) Then
            DataGridView1.Rows.RemoveAt(rowindex)
        End If
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Only the first row of the added batch gets the False default, while addSrc receives the
        ' whole batch count.
        If DataGridView1.Rows(e.RowIndex).Cells(7).Value Is Nothing Then
            DataGridView1.Rows(e.RowIndex).Cells(7).Value = False
        End If

        ver_device.addSrc(e.RowCount)
    End Sub
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Passes the number of removed rows so the device's source count follows the grid.
        ver_device.RemoveSrc(e.RowCount)
    End Sub

End Class
