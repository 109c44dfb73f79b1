' Applies one menu command to every fader strip on the Console page of the selected device tab.
' The selected outer tab page holds a TabControl as its first control, and that control's
' "Console" page holds a console_page. Each direct fader_strip child of that page gets the same
' change, and other child controls are skipped. Option Compare Text makes the command names match
' without regard to case.
Option Compare Text
Public Class menu_console
    Public Shared Sub control_console(ctl As String, value As Boolean)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim consoletabpage As TabPage = tc.Controls.Item("Console")

        Dim a_console As console_page = consoletabpage.Controls(0)



        For Each child As Control In a_console.Controls
            If TypeOf child Is fader_strip Then
                Dim a_fader As fader_strip = TryCast(child, fader_strip)
                ' A name outside these cases changes nothing. For example, "PGM2" with True ticks
                ' pgm_2 on every strip.
                Select Case (ctl)
                    Case "fader"
                        If value Then
                            a_fader.set_on()
                        Else
                            a_fader.set_off()
                        End If
                    Case "pgm1"
                        a_fader.pgm_1.Checked = value
                    Case "pgm2"
                        a_fader.pgm_2.Checked = value
                    Case "pgm3"
                        a_fader.pgm_3.Checked = value
                    Case "pgm4"
                        a_fader.pgm_4.Checked = value
                    Case "auxa"
                        a_fader.aux_a.Checked = value
                    Case "auxb"
                        a_fader.aux_b.Checked = value
                    Case "auxc"
                        a_fader.aux_c.Checked = value
                    Case "auxd"
                        a_fader.aux_d.Checked = value
                    Case "prev"
                        a_fader.prev.Checked = value
                    ' All nine checkboxes take the given value, and the strip is then switched off
                    ' whether the value was True or False.
                    Case "all"
                        a_fader.pgm_1.Checked = value
                        a_fader.pgm_2.Checked = value
                        a_fader.pgm_3.Checked = value
                        a_fader.pgm_4.Checked = value
                        a_fader.aux_a.Checked = value
                        a_fader.aux_b.Checked = value
                        a_fader.aux_c.Checked = value
                        a_fader.aux_d.Checked = value
                        a_fader.prev.Checked = value
                        a_fader.set_off()
                End Select
            End If

        Next
    End Sub

End Class
