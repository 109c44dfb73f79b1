' Opens the add-stream form, and writes one value into column 1 of every row of the grid on the
' selected device tab's "Stream Check" page.
Option Compare Text
Public Class menu_stream
    Public Shared Sub addstream()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim _add_stream_form = New add_stream_form(tc)
        _add_stream_form.Show()
    End Sub
    Public Shared Sub control_stream(value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim streamtab As TabPage = Nothing
        For Each tabs As TabPage In tc.TabPages
            ' The page is matched on its caption, and the last match wins.
            If tabs.Text = "Stream Check" Then
                streamtab = tabs
            End If
        Next
        Dim streamcontrol As streamcheck = streamtab.Controls(0)
        Dim grid As DataGridView = streamcontrol.Controls(0)
        For Each row As DataGridViewRow In grid.Rows
            ' The value is stored upper-cased, so "on" is written as "ON".
            row.Cells(1).Value = value.ToUpper
        Next
    End Sub
End Class
