' Opens the add-meter form and bulk-edits the meter grid on the "Meter Check" page of the selected
' device tab. The three control methods share one row filter: a row changes when the text in its
' column 0 contains cat, or when cat is "all". Each method then writes into fixed columns: 3 for
' the mode, 1 and 2 for the reset, and 8 or 9 for the clip and low flags.
Option Compare Text
Public Class menu_meter
    Public Shared Sub addmeter()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim _add_meter_form = New add_meter_form(tc)
        _add_meter_form.Show()
    End Sub
    Public Shared Sub control_metermode(cat As String, value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim metertab As TabPage = Nothing
        ' The page is matched on its caption, and the last match wins if several share it.
        For Each tabs As TabPage In tc.TabPages
            If tabs.Text = "Meter Check" Then
                metertab = tabs
            End If
        Next
        Dim metercontrol As meters = metertab.Controls(0)
        Dim grid As DataGridView = metercontrol.Controls(0)
        Dim maxlevel As Integer
        For Each row As DataGridViewRow In grid.Rows
            ' Both sides are lowercased, so cat "mic" matches a row whose column 0 reads "Mic 1",
            ' and "ALL" also selects every row.
            If row.Cells(0).Value.ToString.ToLower.Contains(cat.ToLower) Or cat.ToLower = "all" Then
                row.Cells(3).Value = value

            End If
        Next
    End Sub
    Public Shared Sub control_meterreset(cat As String, value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim metertab As TabPage = Nothing
        For Each tabs As TabPage In tc.TabPages
            If tabs.Text = "Meter Check" Then
                metertab = tabs
            End If
        Next
        Dim metercontrol As meters = metertab.Controls(0)
        Dim grid As DataGridView = metercontrol.Controls(0)
        Dim maxlevel As Integer
        For Each row As DataGridViewRow In grid.Rows
            If row.Cells(0).Value.ToString.ToLower.Contains(cat.ToLower) Or cat.ToLower = "all" Then
                ' Both columns receive the same value, so a reset with "0" sets each of them to
                ' "0".
                row.Cells(2).Value = value
                row.Cells(1).Value = value
            End If
        Next
    End Sub
    Public Shared Sub control_meter(cat As String, mode As String, value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim metertab As TabPage = Nothing
        For Each tabs As TabPage In tc.TabPages
            If tabs.Text = "Meter Check" Then
                metertab = tabs
            End If
        Next
        Dim metercontrol As meters = metertab.Controls(0)
        Dim grid As DataGridView = metercontrol.Controls(0)
        Dim target As Integer
        ' The mode picks the column: "low" is 9 and "clip" is 8. Any other mode leaves target at
        ' 0, which matches no case below, so no row changes.
        Select Case mode
            Case "low"
                target = 9
            Case "clip"
                target = 8
        End Select
        For Each row As DataGridViewRow In grid.Rows
            If row.Cells(0).Value.ToString.ToLower.Contains(cat.ToLower) Or cat.ToLower = "all" Then
                Select Case target
                    Case 8
                        ' Only "true", in any case, gives True. Every other text, such as "yes" or
                        ' "1", stores False.
                        If value.ToLower = "true" Then
                            row.Cells(8).Value = True
                        Else
                            row.Cells(8).Value = False
                        End If
                    Case 9
                        If value.ToLower = "true" Then
                            row.Cells(9).Value = True
                        Else
                            row.Cells(9).Value = False
                        End If
                End Select
            End If
        Next
    End Sub
End Class
