' Writes one value into a chosen column of every row of the Vmode grid in the active parent tab;
' Text comparison makes the caption check case-insensitive.
Option Compare Text
Public Class menu_vmode
 Public Shared Sub control_vmode(ByVal cell As Integer, ByVal value As String)
  Dim tp As TabPage
  Dim tc As TabControl
  Dim v_tp As TabPage = Nothing

  tp = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
  tc = tp.Controls(0)

  For Each childp As TabPage In tc.TabPages
   ' If several tabs match, the last one wins.
   If childp.Text = "Vmode" Then v_tp = childp
  Next

  Dim v_sc As v_mode = v_tp.Controls(0)
  Dim dgv As DataGridView = v_sc.DataGridView1

  For Each row As DataGridViewRow In dgv.Rows
   row.Cells(cell).Value = value

  Next
 End Sub
End Class
