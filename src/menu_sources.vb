' Opens the add-source form and bulk-edits the source grid of a device. control_sources finds the
' device's TabControl through get_utils.get_form with the given guid, not through the selected
' tab. It then reaches the grid through the "Sources" page and its sourcepanel.
Option Compare Text
Public Class menu_sources
    Public Shared Sub addsource()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim a = New addsource(tc)
        a.Show()
    End Sub
    Public Shared Sub control_sources(ctl As String, value As String, mode As Integer, guid As String)
        Dim tc As TabControl = get_utils.get_form(guid)
        Dim sourcetabpage As TabPage = tc.Controls.Item("Sources")
        Dim sourcepanel2 As sourcepanel = sourcetabpage.Controls(0)
        Dim audiosrcs As DataGridView = sourcepanel2.Controls(0)
        Dim targetcol As Integer
        ' Names map to columns: "enabled" is 2, "audiomode" is 4 and "stream" is 5. Any other name
        ' leaves 0 and changes no row.
        Select Case ctl
            Case "enabled"
                targetcol = 2
            Case "stream"
                targetcol = 5
            Case "audiomode"
                targetcol = 4
        End Select
        For Each row As DataGridViewRow In audiosrcs.Rows
            Select Case (targetcol)
                Case 2
                    row.Cells(targetcol).Value = value

                Case 5
                    row.Cells(targetcol).Value = value
                Case 4
                    row.Cells(targetcol).Value = value
            End Select
        Next

    End Sub
End Class
