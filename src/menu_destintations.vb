' Opens the add-destination form and bulk-edits the destination grid of the selected device tab.
' Both grid methods reach the grid the same way: the selected outer page, its first control as the
' inner TabControl, the "Destinations" page, its destpanel, and the panel's first control as the
' DataGridView.
Option Compare Text
Public Class menu_destintations
    Public Shared Sub adddestination()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim a = New add_dst_form(tc)
        a.Show()
    End Sub

    Public Shared Sub control_destinations(ctl As String, value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim destinationtabpage As TabPage = tc.Controls.Item("Destinations")
        Dim destpanel2 As destpanel = destinationtabpage.Controls(0)
        Dim destgrid As DataGridView = destpanel2.Controls(0)
        Dim targetcol As Integer
        ' The command picks one column: "feed" is column 3 and "audiomode" is column 5. Any other
        ' name leaves targetcol at 0, which no case below matches, so no row changes.
        Select Case (ctl)
            Case "feed"
                targetcol = 3
            Case "audiomode"
                targetcol = 5
        End Select
        For Each row As DataGridViewRow In destgrid.Rows
            Select Case (targetcol)
                Case 3
                    row.Cells(targetcol).Value = value
                Case 5
                    row.Cells(targetcol).Value = value
            End Select
        Next
    End Sub
    Public Shared Sub zero_dest()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim destinationtabpage As TabPage = tc.Controls.Item("Destinations")
        Dim destpanel2 As destpanel = destinationtabpage.Controls(0)
        Dim destgrid As DataGridView = destpanel2.Controls(0)
        For Each row As DataGridViewRow In destgrid.Rows
            ' Every row gets the string "0" in column 2, not a numeric zero.
            row.Cells(2).Value = "0"
        Next
    End Sub
End Class
