' Shows one device's audio meters as rows in a grid that fills a given tab page. Edits to the
' level and time columns, and clicks on the two checkbox columns, are sent through
' TCP_Client.SendMeterCellBroadcast with the row, the column and the device. A timer animates rows
' whose audio type (column 3) is a Random or Sweep type by rewriting the level cells in columns 1
' and 2 on each tick. The timer is turned on or off when rows are added or a type is picked.
' Option Compare Text makes every comparison with the type names case-insensitive.
Option Compare Text
Imports System.Math
Imports System.ComponentModel
Imports VirtualDeviceManager.Devman
Partial Public Class meters
    ''' <summary>
    ''' Device passed to every broadcast; its guid is also put in the grid's Tag.
    ''' </summary>
    Public ver_device As Device
    Public ip As String

    ''' <summary>
    ''' Row last right-clicked, used by the delete menu item; it stays 0 until the first
    ''' right-click.
    ''' </summary>
    Dim rowIndex As Integer = 0

    ''' <summary>
    ''' ver_device must not be Nothing, because its guid is read here; the control adds itself to
    ''' the tab and docks to fill it.
    ''' </summary>
    Public Sub New(ByVal tab As TabPage, ByVal ip As String, ByVal ver_device As Device)

        Me.ip = ip
        Me.ver_device = ver_device

        ' This call is required by the designer.
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        ' Add any initialization after the InitializeComponent() call.

        DataGridView1.Tag = Me.ver_device.guid

    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object,
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles DataGridView1.CellValueChanged
        ' Header cells report row -1, and there is no meter row to broadcast for them.
        If e.RowIndex = -1 Then Exit Sub

        Select Case e.ColumnIndex
            ' Type changes are not broadcast; the timer side of a type change is handled in
            ' ComboBox_SelectionChanged.
            Case 3 'audio type
            Case 4, 5, 6, 7, 10 'clipping level, clip time, silence level, silence time
                TCP_Client.SendMeterCellBroadcast(e.RowIndex, e.ColumnIndex, ver_device)
        End Select
    End Sub
    ''' <summary>
    ''' Levels are stored as negative numeric strings. Random types write -(Ceiling(Rnd*1000)+1),
    ''' between "-1" and "-1001". Stereo uses the same number for both channels.
    ''' </summary>
    Private Sub process_tab_meters()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(3).Value = "Random Stereo" Then
                Dim randnum As String = CInt(Math.Ceiling(Rnd() * 1000)) + 1
                row.Cells(1).Value = "-" + randnum
                row.Cells(2).Value = "-" + randnum
            ElseIf row.Cells(3).Value = "Random Left" Then
                Dim randnum As String = CInt(Math.Ceiling(Rnd() * 1000)) + 1
                row.Cells(1).Value = "-" + randnum
            ElseIf row.Cells(3).Value = "Random Right" Then
                Dim randnum As String = CInt(Math.Ceiling(Rnd() * 1000)) + 1
                row.Cells(2).Value = "-" + randnum
            ElseIf row.Cells(3).Value = "Sweep Stereo" Then
                ' A sweep strips the minus sign and lowers the magnitude by 25 per tick, so the
                ' level rises toward zero and then wraps: "-100" becomes "-75", "-50", "-25", then
                ' "-1000". An empty or non-numeric cell gives Val 0 and resets to "-1000".
                Dim LVL As String = Convert.ToString(row.Cells(1).Value)
                LVL = LVL.Replace("-", "")
                If Val(LVL) <= 25 Then
                    row.Cells(1).Value = "-1000"
                    row.Cells(2).Value = "-1000"
                Else
                    row.Cells(1).Value = "-" & (CInt(LVL) - 25)
                    row.Cells(2).Value = "-" & (CInt(LVL) - 25)
                End If
            ElseIf row.Cells(3).Value = "Sweep Left" Then
                Dim LVL As String = Convert.ToString(row.Cells(1).Value)
                LVL = LVL.Replace("-", "")
                If Val(LVL) <= 25 Then
                    row.Cells(1).Value = "-1000"
                Else
                    row.Cells(1).Value = "-" & (CInt(LVL) - 25)
                End If

            ElseIf row.Cells(3).Value = "Sweep Right" Then
                ' Sweep Right reads and writes only column 2, and Sweep Left only column 1.
                Dim LVL As String = Convert.ToString(row.Cells(2).Value)
                LVL = LVL.Replace("-", "")
                If Val(LVL) <= 25 Then
                    row.Cells(2).Value = "-1000"
                Else
                    row.Cells(2).Value = "-" & (CInt(LVL) - 25)
                End If
            End If
        Next
    End Sub
    Private Sub meters_timer_Tick(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) _
                             Handles meters_timer.Tick

        process_tab_meters()


    End Sub

    ''' <summary>
    ''' Empty checkbox cells 8 and 9 are set to False so they hold a Boolean for CBool and for
    ''' display.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim start_timer As Boolean = False

        If DataGridView1.Rows(e.RowIndex).Cells(8).Value Is Nothing Then
            DataGridView1.Rows(e.RowIndex).Cells(8).Value = False
        End If
        If DataGridView1.Rows(e.RowIndex).Cells(9).Value Is Nothing Then
            DataGridView1.Rows(e.RowIndex).Cells(9).Value = False
        End If

        ' An empty type cell compares as an empty string, not "Manual", so it also starts the
        ' timer.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(3).Value <> "Manual" Then
                start_timer = True
                Exit For
            End If
        Next
        If start_timer Then
            meters_timer.Enabled = True
            meters_timer.Start()
        Else
            meters_timer.Enabled = False
            meters_timer.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Right-clicking a header row gives RowIndex -1, and Rows(-1) throws; the empty Catch swallows
    ''' that error, so nothing happens.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp

        'If a row is right clicked...
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                'Select row
                DataGridView1.Rows(e.RowIndex).Selected = True

                ' Saved here for DeleteMeterToolStripMenuItem_Click.
                rowIndex = e.RowIndex

                'Select the cell in the second column
                DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(1)

                'Pop up the context menu
                ContextMenuStrip1.Show(DataGridView1, e.Location)
                ContextMenuStrip1.Show(Cursor.Position)

            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub DeleteMeterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMeterToolStripMenuItem.Click
        ' The placeholder new row cannot be removed; deleting a row does not re-check whether the
        ' timer should still run.
        If Not (DataGridView1.Rows(rowIndex).IsNewRow) Then
            DataGridView1.Rows.RemoveAt(rowIndex)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        If e.RowIndex < 0 Then Exit Sub

        ' The checkbox columns are broadcast here on click, because CellValueChanged does not
        ' include columns 8 and 9.
        If e.ColumnIndex = 8 Or e.ColumnIndex = 9 Then

            Dim fader_type As Boolean = Not CBool(Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            TCP_Client.SendMeterCellBroadcast(e.RowIndex, e.ColumnIndex, ver_device)

        End If
    End Sub

    ''' <summary>
    ''' Holds the editing combobox the grid is showing, so the selection handler can read its
    ''' SelectedItem.
    ''' </summary>
    Private WithEvents ComboBoxEditingControl As ComboBox = Nothing

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing

        'Get a reference to the underlying combobox control in the cell.
        If TypeOf (e.Control) Is ComboBox Then
            ComboBoxEditingControl = CType(e.Control, ComboBox)
            'add an event handler to catch selection changes.
            RemoveHandler ComboBoxEditingControl.SelectedIndexChanged, AddressOf ComboBox_SelectionChanged
            ' The grid reuses its editing control across edits, so the handler is removed first to
            ' keep it from being attached again and firing more than once.
            AddHandler ComboBoxEditingControl.SelectedIndexChanged, AddressOf ComboBox_SelectionChanged
        End If
    End Sub

    Private Sub ComboBox_SelectionChanged(sender As System.Object, e As System.EventArgs)

        'Get the new selection from the control.
        Dim val As Object = ComboBoxEditingControl.SelectedItem
        Dim start_timer As Boolean = False

        ' Picking a non-Manual type starts the timer at once; picking Manual leaves it running
        ' only if some row's type is still not Manual.
        If val = "Manual" Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells(3).Value <> "Manual" Then
                    start_timer = True
                    Exit For
                End If
            Next
        Else
            start_timer = True
        End If

        If start_timer Then
            meters_timer.Enabled = True
            meters_timer.Start()
        Else
            meters_timer.Enabled = False
            meters_timer.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Committing as soon as the cell is dirty makes checkbox and combobox changes raise
    ''' CellValueChanged right away rather than when the cell loses focus.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        'Make sure that the datagridview is in edit mode and that the current cell is a checkbox or combobox cell.

        If DataGridView1.IsCurrentCellDirty = True Then

            Dim cell As DataGridViewCell = DataGridView1.CurrentCell

            Select Case True

                'Is it a checkbox or combobox cell?
                Case TypeOf cell.OwningColumn Is DataGridViewCheckBoxColumn, TypeOf cell.OwningColumn Is DataGridViewComboBoxColumn
                    'Yes...programatically commit the changes or the selected has no affect until edit ends.
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End Select
        End If
    End Sub


End Class
