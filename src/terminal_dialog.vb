''' <summary>
''' Fills a grid with one row per LivewireTerminal in the passed list (name, IP address, source
''' count and list key), then sorts it by name. The refresh button clears and rebuilds the same rows
''' from the list as it stands then. Double-clicking a row reads the key back from the fourth cell,
''' gathers that terminal's sources and opens a source_dialog on them.
''' </summary>
Public Class terminal_dialog
    Public terminals As SortedList(Of Integer, LivewireTerminal)
    Public Sub New(ByVal terminals_ As SortedList(Of Integer, LivewireTerminal))
        terminals = terminals_
        InitializeComponent()
        Me.ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub terminal_dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        ' The label starts at zero and is rewritten on each pass, so an empty list shows "0
        ' Devices".
        Me.ToolStripStatusLabel1.Text = i.ToString & " Devices"
        For Each Terminal In terminals
            i += 1
            Me.ToolStripStatusLabel1.Text = i.ToString & " Devices"
            ' The key goes in the fourth cell because the double-click handler looks the terminal
            ' up by it.
            Me.DataGridView1.Rows.Add(Terminal.Value.TerminalName, Terminal.Value.IpAddress.ToString, Terminal.Value.SourceCount, Terminal.Key)
        Next
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton2.Click
        Me.DataGridView1.Rows.Clear()
        Dim i As Integer = 0
        Me.ToolStripStatusLabel1.Text = i.ToString & " Devices"
        For Each Terminal In terminals
            i += 1
            Me.ToolStripStatusLabel1.Text = i.ToString & " Devices"
            Me.DataGridView1.Rows.Add(Terminal.Value.TerminalName, Terminal.Value.IpAddress.ToString, Terminal.Value.SourceCount, Terminal.Key)
        Next
        DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A header double-click gives RowIndex -1, which has no row to read.
        If e.RowIndex < 0 Then Exit Sub
        Dim serial As Integer = 0
        Dim list_sources As New List(Of LivewireSource)
        serial = CInt(DataGridView1.Rows(e.RowIndex).Cells(3).Value)
        For Each i In terminals(serial).Sources
            list_sources.Add(i.Value)
        Next
        Dim sources_dialog As New source_dialog(list_sources, terminals(serial).TerminalName & " Sources", Nothing, terminals(serial))
        sources_dialog.Show()
    End Sub
End Class
