' Hosts a grid of GPI rows inside a tab page, where column 0 holds the port number and odd columns
' 1, 3, 5, 7 and 9 hold level cells shown as "h", "H" or "L". When a level is edited or toggled
' with the space bar, the row is broadcast through TCP_Client.SendGPICellBroadcast and then copied
' into any linked gpopanel rows held as snakemode routes, which broadcast in turn. Row additions
' and removals are reported to the Device. Option Compare Text makes the string comparisons here
' case-insensitive, so gpo_ip values differing only in case are treated as the same.
Option Compare Text

Public Class gpipanel
    Public ver_device As Device
    Public ip As String


    Public sel_colindex As Integer
    Public sel_rowindex As Integer

    Public snakemodroutes As New List(Of snakemode)

    ''' <summary>
    ''' InitializeComponent must run before DataGridView1 is touched; prefilled rows raise
    ''' RowsAdded, so the device learns the initial count through addGpi.
    ''' </summary>
    Public Sub New(ByVal tab As TabPage, ip As String, ver_device As Device, Optional count As Integer = 0)
        Me.ip = ip
        Me.ver_device = ver_device
        ' This call is required by the designer.
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        DataGridView1.Tag = Me.ver_device.guid
        If count > 0 Then
            fill_gpi(count)
        End If

    End Sub
    ''' <summary>
    ''' A route is keyed by gpo_ip plus rowindex, so an existing route for the same GPO row is
    ''' replaced rather than duplicated before the new one is appended.
    ''' </summary>
    Public Sub add_snakemode(snakemode As snakemode)

        For i As Integer = 0 To snakemodroutes.Count - 1
            If snakemodroutes(i).gpo_ip = snakemode.gpo_ip Then
                If snakemodroutes(i).rowindex = snakemode.rowindex Then
                    snakemodroutes.RemoveAt(i)
                    Exit For
                End If
            End If
        Next

        snakemodroutes.Add(snakemode)

    End Sub
    Public Sub remove_snakemode(ip As String, rowindex As Integer)
        ' Exit For matters here because the loop bound was fixed before RemoveAt, so continuing
        ' after a removal would index past the end.
        For i As Integer = 0 To snakemodroutes.Count - 1
            If snakemodroutes(i).gpo_ip = ip Then
                If snakemodroutes(i).rowindex = rowindex Then
                    snakemodroutes.RemoveAt(i)

                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the list itself, so changes made by callers affect the routes process_snakemode
    ''' walks.
    ''' </summary>
    Public ReadOnly Property SnakeModeRoutes() As List(Of snakemode)
        Get
            Return snakemodroutes
        End Get
    End Property
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If (e.RowIndex = -1) Then Exit Sub
        Select Case e.ColumnIndex
            ' Only level columns forward to linked routes; this handler does not broadcast its own
            ' row.
            Case 1, 3, 5, 7, 9

                process_snakemode(e.RowIndex)
        End Select
    End Sub
    ''' <summary>
    ''' Routes match on the port number in column 0, not on the grid row index; for example, a row
    ''' whose port is 3 updates every route with gpiport 3, copying cells 1 to 9 into that route's
    ''' GPO row and broadcasting it.
    ''' </summary>
    Public Sub process_snakemode(rowindex As Integer)
        For Each connectedmode In snakemodroutes

            If connectedmode.gpiport = CInt(DataGridView1.Rows(rowindex).Cells(0).Value) Then
                For i As Integer = 1 To 9 Step 2
                    connectedmode.gpo.DataGridView1.Rows(connectedmode.rowindex).Cells(i).Value = Me.DataGridView1.Rows(rowindex).Cells(i).Value
                Next
                connectedmode.gpo.sendbroadcast(connectedmode.rowindex)
            End If




        Next


    End Sub
    Private Sub DataGridView1_RowLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowLeave
        If (e.RowIndex = -1) Then Exit Sub
        Select Case e.ColumnIndex
            Case 1, 3, 5, 7, 9

                ' Commits the pending edit so the broadcast and the copy read the new value rather
                ' than the old one.
                DataGridView1.EndEdit(DataGridViewDataErrorContexts.Commit)
                Call TCP_Client.SendGPICellBroadcast(e.RowIndex, ver_device)


                process_snakemode(e.RowIndex)
        End Select

    End Sub

    ''' <summary>
    ''' Ports are numbered from 1, each level starts as "h", and the even columns start empty.
    ''' </summary>
    Private Sub fill_gpi(count As Integer)
        For i = 1 To count


            DataGridView1.Rows.Add(i, "h", "", "h", "", "h", "", "h", "", "h", "")

        Next
    End Sub
    ''' <summary>
    ''' Remembers the last hovered level cell, which KeyDown toggles instead of the current cell.
    ''' </summary>
    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        Select Case e.ColumnIndex
            Case 1, 3, 5, 7, 9
                sel_colindex = e.ColumnIndex
                sel_rowindex = e.RowIndex

        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Space Then
            If sel_rowindex <> -1 And sel_colindex <> -1 Then

                ' Only "h" or "H" becomes "L"; any other value, including an empty cell, becomes
                ' "H".
                If Convert.ToString(DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value).ToLower = "h" Then

                    DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value = "L"
                    Call TCP_Client.SendGPICellBroadcast(sel_rowindex, ver_device)
                    process_snakemode(sel_rowindex)

                Else
                    DataGridView1.Rows(sel_rowindex).Cells(sel_colindex).Value = "H"
                    Call TCP_Client.SendGPICellBroadcast(sel_rowindex, ver_device)

                    process_snakemode(sel_rowindex)

                End If



            End If

        End If
    End Sub
    ''' <summary>
    ''' Row under the last right-click, read later by the delete menu item.
    ''' </summary>
    Private menuRowIndex As Integer = 0

    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            'get the indexes
            Me.DataGridView1.Rows(e.RowIndex).Selected = True
            Me.menuRowIndex = e.RowIndex
            ' Moving the current cell to column 1 keeps the clicked row selected while the menu is
            ' open.
            Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(e.RowIndex).Cells(1)
            Me.ContextMenuStrip1.Show(Me.DataGridView1, e.Location)

            'show contex menu

            ContextMenuStrip1.Show(Cursor.Position)
        End If

    End Sub

    Private Sub DeleteGPIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteGPIToolStripMenuItem.Click
        'delete
        If Not DataGridView1.Rows(menuRowIndex).IsNewRow Then
            DataGridView1.Rows.RemoveAt(menuRowIndex)
        End If
    End Sub

    Private Sub DataGridView1_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ver_device.addGpi(e.RowCount)
    End Sub

    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Me.ver_device.RemoveGpi(e.RowCount)
    End Sub
End Class
''' <summary>
''' Links a GPI port to one row of a gpopanel; gpiport drives matching in process_snakemode, while
''' gpo_ip and rowindex identify the route in add_snakemode and remove_snakemode.
''' </summary>
Public Class snakemode
    Public gpiport As Integer
    Public gpoport As Integer
    Public ver_device As Device
    Public gpo As gpopanel
    Public rowindex As Integer
    Public gpi_ip As String
    Public gpo_ip As String
    Public Sub New(gpiport As Integer, gpoport As Integer, gpo_ip As String, gpi_ip As String, ver_device As Device, gpo As gpopanel, rowindex As Integer)
        Me.gpiport = gpiport
        Me.gpoport = gpoport
        Me.ver_device = ver_device
        Me.gpo = gpo
        Me.rowindex = rowindex
        Me.gpi_ip = gpi_ip
        Me.gpo_ip = gpo_ip
    End Sub
End Class
