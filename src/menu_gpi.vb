''' <summary>
''' Opens forms for the selected device tab. One is an add-GPI form bound to its inner TabControl.
''' The other is a window listing the SnakeModeRoutes of the gpipanel that is the first control on
''' the inner "gpi" page.
''' </summary>
Public Class menu_gpi
    Public Shared Sub addgpi()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim a = New add_gpi_form(tc)
        a.Show()
    End Sub
    Public Shared Sub showsnakemode()
        Dim SnakeModeList As List(Of snakemode) = New List(Of snakemode)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        SnakeModeList = TryCast(tc.Controls.Item("gpi").Controls(0), gpipanel).SnakeModeRoutes
        Dim snakemodeviewvb As snakemodeviewvb = New snakemodeviewvb(SnakeModeList)
        snakemodeviewvb.Show()
    End Sub

End Class
