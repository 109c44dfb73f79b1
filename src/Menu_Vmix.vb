''' <summary>
''' Sets the output source type to Disabled on the five numbered combo boxes inside every v_mix
''' control whose tab caption contains Vmix, under the active parent tab.
''' </summary>
Public Class menu_vmix
 Public Shared Sub disable_faders()
  Dim tp As TabPage
  Dim tc As TabControl
  Dim v_tp As TabPage
  Dim vm As v_mix

  tp = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
  tc = tp.Controls(0)

  For Each childp As TabPage In tc.TabPages
   If childp.Text.Contains("Vmix") Then
    v_tp = childp
    vm = v_tp.Controls(0)
    Dim outtype_combo As ComboBox

    For i = 1 To 5
     outtype_combo = vm.Controls("vmix" + i.ToString + "_outsrctype")
     outtype_combo.SelectedItem = "Disabled"
    Next
   End If
  Next

 End Sub

End Class
