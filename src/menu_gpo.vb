''' <summary>
''' Opens a non-modal add-GPO form bound to the selected device tab's inner TabControl.
''' </summary>
Public Class menu_gpo
    Public Shared Sub addgpo()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim _add_gpo_form = New add_gpo_form(tc)
        _add_gpo_form.Show()
    End Sub

End Class
