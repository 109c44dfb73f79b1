' Device menu actions for the device whose guid is stored in the Tag of the selected tab's inner
' TabControl. Each method finds that device by comparing guids, in either the device list or the
' multicast advertisement list. It then opens a dialog, a browser page or a message box. The
' advertisement and webserver actions stop at the first match and show a message when nothing
' matches.
Option Compare Text
Public Class menu_device
    Public Shared Sub change_dns()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)

        ' The loop does not stop at a match, so every entry with this guid gets its own rename
        ' dialog.
        For Each p In MainForm.f.device_list
            If p.guid = tc.Tag Then

                Dim a = New address_changer("Assign DNS Name", "DNS Change", 0)
                If a.ShowDialog() = DialogResult.OK Then

                    ' A blank name is refused and the stored name is kept. Any other text, trimmed,
                    ' updates the device list entry first and is then passed to update_dns.
                    Select Case If(a.MyData, "").Trim
                        Case ""
                            MsgBox("DNS Cannot be Blank")
                        Case Else
                            p.dns = a.MyData.Trim
                            MainForm.f.update_dns(p.guid, p.dns)
                    End Select

                End If
            End If
        Next
    End Sub
    Public Shared Sub show_advdsources() 'shows advd sources for this device
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        ' The first advertisement whose ver_device has this guid supplies the sources. A device
        ' with no such entry falls through to the message below.
        For Each p In MainForm.f.mcast_advd_list
            If p.ver_device.guid = tc.Tag Then
                Dim showmydialog As source_dialog
                showmydialog = New source_dialog(p.Sources, "", p.ver_device, Nothing)
                showmydialog.Show()
                Exit Sub
            End If
        Next

        MsgBox("Advertisement has been disabled for this device.")
    End Sub
    Public Shared Sub show_advdterm()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        For Each p In MainForm.f.mcast_advd_list
            If p.ver_device.guid = tc.Tag Then
                Dim showmydialog As terminal_dialog
                showmydialog = New terminal_dialog(p.Terminals)
                showmydialog.Show()
                Exit Sub
            End If
        Next
        MsgBox("Advertisement has been disabled for this device.")
    End Sub
    Public Shared Sub show_webserver()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        For Each p In MainForm.f.device_list
            If p.guid = tc.Tag Then
                ' Process.Start with a URL hands it to the system's default handler; here it is
                ' the device's IP over plain HTTP.
                System.Diagnostics.Process.Start("http://" & p.ip)
                Exit Sub
            End If
        Next
        MsgBox("Webserver has been disabled for this device.")
    End Sub
End Class
