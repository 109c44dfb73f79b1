' A user control, docked into the given tab page, that shows and edits one device's destination
' table in DataGridView1. Column 2 holds a source number and column 3 its direction, "To Source"
' or "From Source". Double-clicking column 2 picks a source through source_dialog, and
' right-clicking fills the selected cells with consecutive numbers. Every committed cell change is
' broadcast through TCP_Client with its row index, and row adds and removes are mirrored into
' ver_device's destination count. Option Compare Text makes the "To Source" comparisons
' case-insensitive.
Option Compare Text

Imports System.Net
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json

Public Class destpanel
    Public ver_device As Device
    ''' <summary>
    ''' Passed unchanged to every cell broadcast, along with ver_device.
    ''' </summary>
    Public iport_mode As Boolean = False
    Public ip As String

    Public delay_start As Boolean = False

    Public Sub New(tab As TabPage, ip As String, ver_device As Device, Optional iport_mode As Boolean = False)
        Me.iport_mode = iport_mode

        Me.ip = ip
        Me.ver_device = ver_device
        Me.InitializeComponent()

        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        ' This must follow InitializeComponent, because DataGridView1 does not exist before that
        ' call.
        Me.DataGridView1.Tag = Me.ver_device.guid

    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick


        ' Only data rows react: RowIndex is -1 on the column header.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
            ' In virtual-source mode the dialog gets no source list and no device.
            If MainForm.f.usevirtualsources Then
                Dim sel As New source_dialog(Nothing, "", Nothing, Nothing)
                ' A result of 1 is DialogResult.OK, so cancelling leaves both cells unchanged.
                If sel.ShowDialog() = 1 Then
                    sender.Rows(e.RowIndex).Cells(2).Value = sel.source_num
                    If sel.backfeed Then
                        sender.Rows(e.RowIndex).Cells(3).Value = "To Source"
                    Else
                        sender.Rows(e.RowIndex).Cells(3).Value = "From Source"
                    End If
                End If
                sel.Dispose()
            Else


                ' The dialog lists the sources advertised for this device, matched by guid. If no
                ' advertisement has this guid, no dialog opens. Exit For stops at the first match.
                For Each l As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
                    If l.ver_device.guid = Me.ver_device.guid Then
                        Dim sel As New source_dialog(l.Sources, "Sources Found By " + Me.ver_device.dns, Me.ver_device, Nothing)
                        If sel.ShowDialog() = 1 Then
                            sender.Rows(e.RowIndex).Cells(2).Value = sel.source_num
                            If sel.backfeed Then
                                sender.Rows(e.RowIndex).Cells(3).Value = "To Source"
                            Else
                                sender.Rows(e.RowIndex).Cells(3).Value = "From Source"
                            End If
                        End If
                        sel.Dispose()
                        Exit For
                    End If
                Next

            End If


        End If

    End Sub


    Public Sub dataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If e.ColumnIndex = 2 AndAlso e.Value IsNot Nothing Then

            Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)

            ' The direction in column 3 picks both the tooltip prefix and the mode passed to
            ' livewire_to_multicast.
            If DataGridView1.Rows(e.RowIndex).Cells(3).Value = "To Source" Then
                cell.ToolTipText = "TO SRC: " + livewire_to_multicast(cell.Value, "To Source")
            Else
                cell.ToolTipText = "SRC: " + livewire_to_multicast(cell.Value, "From Source")

            End If
            cell = Nothing

        End If
    End Sub

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = MouseButtons.Right Then
            ' Only the first selected cell is checked for column 2. Later selected cells in other
            ' columns are still overwritten.
            If sender.SelectedCells.Count > 0 Then
                If sender.SelectedCells(0).ColumnIndex = 2 Then


                    Dim increment_val As New cell_increment(sender.SelectedCells(0).Value)

                    If increment_val.ShowDialog = DialogResult.OK Then
                        Dim value As Integer = increment_val.value
                        Select Case increment_val.mode
                            Case "Increment Selection"
                                If sender.SelectedCells.Count > 0 Then
                                    ' Walks SelectedCells from last to first. For example, with a
                                    ' start value of 5 and three selected cells, index 2 gets 5,
                                    ' index 1 gets 6 and index 0 gets 7. Each write raises
                                    ' CellValueChanged, so each cell is broadcast on its own.
                                    For x = sender.SelectedCells.Count - 1 To 0 Step -1


                                        sender.SelectedCells(x).Value = value
                                        value += 1

                                    Next x

                                End If
                            Case "Increment Below This Cell"
                            Case "Increment Above This Cell"

                        End Select

                    End If
                    increment_val.Dispose()
                End If
            End If

        End If
    End Sub



    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Header-row changes carry RowIndex -1 and are not sent.
        If e.RowIndex = -1 Then Return
        Dim list As DataGridView = CType(sender, DataGridView)
        ' Only the row index goes out, so the broadcast reads the row's contents elsewhere.
        TCP_Client.SendDestinationsCellBroadcast(e.RowIndex, Me.ver_device, Me.iport_mode)
    End Sub

    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            Me.DataGridView1.Rows(e.RowIndex).Selected = True
            ' Remembered for DeleteDestinationToolStripMenuItem_Click, which runs later from the
            ' context menu.
            Me.rowIndex = e.RowIndex
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(e.RowIndex).Cells(1)
            Me.ContextMenuStrip1.Show(Me.DataGridView1, e.Location)
            Me.ContextMenuStrip1.Show(Cursor.Position)
        End If

    End Sub
    Private rowIndex As Integer = 0

    Private Sub DeleteDestinationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteDestinationToolStripMenuItem.Click
        ' The grid's new-row placeholder cannot be removed, so it is skipped.
        If DataGridView1.Rows(Me.rowIndex).IsNewRow() = False Then


            Me.DataGridView1.Rows.RemoveAt(Me.rowIndex)

        End If
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' RowCount can exceed one when several rows are added at once, so the device count grows
        ' by the full batch.
        Me.ver_device.addDst(e.RowCount)
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Any removal, including one from the context menu, shrinks the device's count by
        ' e.RowCount.
        Me.ver_device.RemoveDst(e.RowCount)
    End Sub
End Class
