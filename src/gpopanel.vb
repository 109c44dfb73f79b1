' Shows a device's general purpose outputs as grid rows and keeps each edit in step with the
' device and its peers. Edits to the odd state columns and to columns 11 and 12 are committed and
' sent through TCP_Client, and state edits also go to the matching PDM entry when the device
' config has pdm set. Column 12 holds an address/value route; when the address matches a listed
' device, one snakemode object is built and stored both here and in that device's gpipanel, and an
' invalid value removes it from both. Option Compare Text makes the string = comparisons in this
' file ignore case.
Option Compare Text

Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json
Public Class gpopanel
    Public ver_device As Device
    Public ip As String
    ''' <summary>
    ''' Column and row of the last hovered state cell, written by CellMouseMove and read by the
    ''' Space handler; both start at 0 until a hover sets them.
    ''' </summary>
    Public sel_colindex As Integer
    Public sel_rowindex As Integer
    ''' <summary>
    ''' The grid's Tag carries the device guid. A positive count fills that many default rows, and
    ''' each add raises RowsAdded, which reaches ver_device.addGpo.
    ''' </summary>
    Public Sub New(tab As TabPage, ip As String, ver_device As Device, Optional count As Integer = 0)
        Me.ip = ip
        Me.ver_device = ver_device
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        Me.DataGridView1.Tag = ver_device.guid
        If count > 0 Then
            fill_gpo(count)
        End If
    End Sub
    ''' <summary>
    ''' True only for a non-null value containing a slash whose text before the first slash passes
    ''' IsValidIPAddress; a value with no slash returns False without splitting.
    ''' </summary>
    Private Function validate_snakemode(ByVal snakemode As String) As Boolean
        If Not snakemode Is Nothing Then
            If snakemode.Contains("/") Then
                Dim route() As String
                ' A limit of -1 keeps every piece, so "a/b/c" yields three parts, but only the
                ' first is checked here.
                route = Split(snakemode, "/", -1, CompareMethod.Text)
                If MainForm.f.IsValidIPAddress(route(0)) Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Replaces rather than duplicates: the first route with the same gpi_ip and row index is
    ''' dropped before the new one is appended.
    ''' </summary>
    Public Sub add_snakemode(snakemode As snakemode)
        For i = 0 To snakemodroutes.Count - 1
            If snakemodroutes.Item(i).gpi_ip = snakemode.gpi_ip Then
                If snakemodroutes.Item(i).rowindex = snakemode.rowindex Then
                    snakemodroutes.RemoveAt(i)
                    Exit For
                End If
            End If
        Next
        snakemodroutes.Add(snakemode)
    End Sub
    ''' <summary>
    ''' Drops the first route on this row from both sides: the matching device's gpipanel is told by
    ''' gpo address and row, then the local entry goes.
    ''' </summary>
    Public Sub remove_snakemode(rowindex As Integer)
        For i = 0 To snakemodroutes.Count - 1
            If snakemodroutes(i).rowindex = rowindex Then
                For Each device In MainForm.f.device_list
                    If device.ip = snakemodroutes(i).gpi_ip Then
                        Dim panel As gpipanel = TryCast(device.tabcontrol.Controls.Item("gpi").Controls(0), gpipanel)

                        panel.remove_snakemode(snakemodroutes(i).gpo_ip, rowindex)
                        Exit For
                    End If
                Next
                snakemodroutes.RemoveAt(i)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Leaving a row commits the pending edit so the broadcast reads the committed cell values;
    ''' e.ColumnIndex is the column the focus was in.
    ''' </summary>
    Private Sub DataGridView1_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowLeave
        If (e.RowIndex <> -1) Then
            Select Case e.ColumnIndex
                Case 1, 3, 5, 7, 9, 11
                    DataGridView1.EndEdit(DataGridViewDataErrorContexts.Commit)
                    TCP_Client.SendGPOCellBroadcast(e.RowIndex, ver_device)
                Case 12
                    DataGridView1.EndEdit(DataGridViewDataErrorContexts.Commit)
                    TCP_Client.SendCFGGPOBroadcast(e.RowIndex, ver_device)
                    ' A valid route links the row to the device named before the slash; anything
                    ' else, including an emptied cell, unlinks it.
                    If validate_snakemode(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value) Then
                        Dim units() As String
                        units = Split(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value, "/", -1, CompareMethod.Text)
                        For Each device In MainForm.f.device_list
                            If device.ip = units(0) Then
                                Dim panel As gpipanel = TryCast(device.tabcontrol.Controls.Item("gpi").Controls(0), gpipanel)

                                ' units(1) is the part after the first slash, Cells(0) is the
                                ' row's number, and e.RowIndex is stored so later deletes can find
                                ' and renumber the route.
                                Dim snakemode As New snakemode(units(1), DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value, ver_device.ip, device.ip, device, Me, e.RowIndex)
                                panel.add_snakemode(snakemode)
                                add_snakemode(snakemode)
                                Exit For
                            End If
                        Next
                    Else
                        remove_snakemode(e.RowIndex)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Each row is its number followed by "h" in state columns 1, 3, 5, 7, 9 and empty text in 2,
    ''' 4, 6, 8, 10; columns 11 and 12 stay unset.
    ''' </summary>
    Private Sub fill_gpo(count As Integer)
        For i As Integer = 1 To count
            DataGridView1.Rows.Add(i, "h", "", "h", "", "h", "", "h", "", "h", "")
        Next
    End Sub

    Private Sub DataGridView1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove

        ' Only state columns update the selection, so hovering other columns leaves the last state
        ' cell as the Space target.
        Select Case e.ColumnIndex
            Case 1, 3, 5, 7, 9
                sel_colindex = e.ColumnIndex
                sel_rowindex = e.RowIndex
        End Select
    End Sub
    Public Sub sendbroadcast(rowindex As Integer)
        TCP_Client.SendGPOCellBroadcast(rowindex, ver_device)
    End Sub
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Space Then
            If Not sel_rowindex = -1 And Not sel_colindex = -1 Then
                ' Any value other than "h" (case ignored) becomes "H", so an empty cell toggles to
                ' "H" first; each toggle is sent at once.
                If Convert.ToString(DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value).ToLower = "h" Then
                    DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value = "L"
                    TCP_Client.SendGPOCellBroadcast(sel_rowindex, ver_device)
                Else
                    DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value = "H"
                    TCP_Client.SendGPOCellBroadcast(sel_rowindex, ver_device)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Row last right-clicked; DeleteGPOToolStripMenuItem_Click removes this row.
    ''' </summary>
    Dim rowIndex As Integer = 0
    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp

        ' right clicking causes _CellMouseUp, but does NOT select the row
        ' left clicking causes _CellMouseUp, and selects the row
        ' We need it selected for context menu, so we select it ourselves
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            ' select the row we right clicked on
            ' and by setting the CurrentCell, we ensure the row is not just selected, but *focused*:
            DataGridView1.Rows(e.RowIndex).Selected = True
            ' Stored before the menu opens, since the delete handler reads this field rather than
            ' the current selection.
            rowIndex = e.RowIndex
            DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(1)

            ContextMenuStrip1.Show(DataGridView1, e.Location)

            ContextMenuStrip1.Show(Cursor.Position)

        End If
    End Sub

    Private Sub DeleteGPOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteGPOToolStripMenuItem.Click
        ' The new-row placeholder is skipped because it cannot be removed.
        If Not DataGridView1.Rows(rowIndex).IsNewRow Then
            ' The row's link goes with it, and the links of the rows below move up with their rows.
            ' Both panels hold the same route objects.
            remove_snakemode(rowIndex)
            For Each route In snakemodroutes
                If route.rowindex > rowIndex Then route.rowindex -= 1
            Next
            ' Removing the row raises RowsRemoved, which calls ver_device.RemoveGpo with a count
            ' of 1.
            DataGridView1.Rows.RemoveAt(rowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Unlike RowLeave, this fires on every committed value change, including values set in code
    ''' such as the Space toggle.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If (e.RowIndex <> -1) Then
            Select Case e.ColumnIndex
                Case 1, 3, 5, 7, 9
                    If ver_device.config.pdm Then
                        For Each PDM In MainForm.f.pdms
                            If PDM.ip = ip Then

                                ' Output number is (column + 1) / 2, so column 7 becomes output 4;
                                ' the row's number in column 0 and the new value go with it.
                                Select Case e.ColumnIndex
                                    Case 1
                                        PDM.process_gpo_message(1, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)
                                    Case 3
                                        PDM.process_gpo_message(2, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)
                                    Case 5
                                        PDM.process_gpo_message(3, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)
                                    Case 7
                                        PDM.process_gpo_message(4, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)
                                    Case 9
                                        PDM.process_gpo_message(5, DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)
                                End Select

                                Exit For
                            End If
                        Next
                    End If

                Case 12
                    ' Any exception during linking is swallowed, so a bad route or a missing gpi
                    ' tab leaves the row unlinked without an error.
                    Try
                        DataGridView1.EndEdit(DataGridViewDataErrorContexts.Commit)
                        TCP_Client.SendCFGGPOBroadcast(e.RowIndex, ver_device)
                        If validate_snakemode(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value) Then
                            Dim units() As String
                            units = Split(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value, "/", -1, CompareMethod.Text)
                            For Each device In MainForm.f.device_list
                                If device.ip = units(0) Then
                                    Dim panel As gpipanel = TryCast(device.tabcontrol.Controls.Item("gpi").Controls(0), gpipanel)

                                    ' This loop has no Exit For, so every listed device with a
                                    ' matching address gets its own route object.
                                    Dim snakemode As New snakemode(units(1), DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value, ver_device.ip, device.ip, device, Me, e.RowIndex)
                                    panel.add_snakemode(snakemode)
                                    add_snakemode(snakemode)
                                End If
                            Next
                        Else
                            remove_snakemode(e.RowIndex)
                        End If
                    Catch ex As Exception

                    End Try
                ' Column 11 only needs the config broadcast; it never creates or removes a link.
                Case 11
                    TCP_Client.SendCFGGPOBroadcast(e.RowIndex, ver_device)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Routes whose GPO side is this panel; the same objects sit in the linked gpipanel, so
    ''' changing rowindex here is seen there.
    ''' </summary>
    Public snakemodroutes As New List(Of snakemode)
    ''' <summary>
    ''' The device's output count is raised first, then the route in the first added row is linked,
    ''' so a row added with a filled column 12 is linked at once.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ver_device.addGpo(e.RowCount)
        Try
            DataGridView1.EndEdit(DataGridViewDataErrorContexts.Commit)
            ' Default rows from fill_gpo have an empty column 12, so they take the unlink branch,
            ' which finds no route and changes nothing.
            If validate_snakemode(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value) Then
                Dim units() As String
                units = Split(DataGridView1.Rows.Item(e.RowIndex).Cells(12).Value, "/", -1, CompareMethod.Text)
                For Each device In MainForm.f.device_list
                    If device.ip = units(0) Then
                        Dim panel As gpipanel = TryCast(device.tabcontrol.Controls.Item("gpi").Controls(0), gpipanel)

                        Dim snakemode As New snakemode(units(1), DataGridView1.Rows.Item(e.RowIndex).Cells(0).Value, ver_device.ip, device.ip, device, Me, e.RowIndex)
                        panel.add_snakemode(snakemode)
                        add_snakemode(snakemode)
                    End If
                Next
            Else
                remove_snakemode(e.RowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Mirrors removals so the device's output count matches the row count.
        ver_device.RemoveGpo(e.RowCount)
    End Sub
End Class
