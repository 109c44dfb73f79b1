' Keeps the main form's log filter menu items and the filter flags of the selected device tab's
' log control in step. control_log flips one filter: it uses the menu item's checked state to
' decide the new value, then sets both the flag and the item. loadlogsettings copies all nine
' flags from the log control into the menu items. Running loadlogsettings for the current tab
' first makes the menu state match the flags that control_log is about to flip. Option Compare
' Text makes the tab caption and the filter names match regardless of case.
Option Compare Text
Public Class menu_log
    Public Shared Sub control_log(value As String)
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim logtab As TabPage = Nothing
        ' The log page is found by its caption rather than its name. If several pages are
        ' captioned "Log", the last one wins.
        For Each tabs As TabPage In tc.TabPages
            If tabs.Text = "Log" Then
                logtab = tabs
            End If
        Next

        ' TryCast yields Nothing when the page's first control is not a log, and then nothing is
        ' toggled.
        Dim logcontrol As log = TryCast(logtab.Controls(0), log)
        If logcontrol IsNot Nothing Then
            ' Every case follows one pattern: a checked item turns its flag and itself off, and an
            ' unchecked one turns both on. For example, with Show VER checked, "VER" leaves logver
            ' False and the item unchecked. A name matching no case changes nothing.
            Select Case value
                Case "VER"
                    If MainForm.f.ShowVERToolStripMenuItem.Checked = True Then
                        logcontrol.logver = False
                        MainForm.f.ShowVERToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logver = True
                        MainForm.f.ShowVERToolStripMenuItem.Checked = True
                    End If
                Case "MTR"
                    If MainForm.f.ShowMTRToolStripMenuItem.Checked = True Then
                        logcontrol.logmtr = False
                        MainForm.f.ShowMTRToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logmtr = True
                        MainForm.f.ShowMTRToolStripMenuItem.Checked = True
                    End If

                ' Here "ADVD" drives the short advertisement flag through the Show Short item,
                ' while "ADVD_" below drives logadvd.
                Case "ADVD"
                    If MainForm.f.ShowShortToolStripMenuItem.Checked = True Then
                        logcontrol.logshortadvertisement = False
                        MainForm.f.ShowShortToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logshortadvertisement = True
                        MainForm.f.ShowShortToolStripMenuItem.Checked = True
                    End If
                ' ADVDDEBUG pairs logadvddebug with the CMSG menu item, not with an item named
                ' after it.
                Case "ADVDDEBUG"
                    If MainForm.f.ShowCMSGToolStripMenuItem.Checked = True Then
                        logcontrol.logadvddebug = False
                        MainForm.f.ShowCMSGToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logadvddebug = True
                        MainForm.f.ShowCMSGToolStripMenuItem.Checked = True
                    End If
                Case "MCAST"
                    If MainForm.f.ShowAllMulticastGPIOToolStripMenuItem.Checked = True Then
                        logcontrol.logallmcast = False
                        MainForm.f.ShowAllMulticastGPIOToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logallmcast = True
                        MainForm.f.ShowAllMulticastGPIOToolStripMenuItem.Checked = True
                    End If
                Case "LWRD"
                    If MainForm.f.ShowLWRDToolStripMenuItem.Checked = True Then
                        logcontrol.loglwrd = False
                        MainForm.f.ShowLWRDToolStripMenuItem.Checked = False
                    Else
                        logcontrol.loglwrd = True
                        MainForm.f.ShowLWRDToolStripMenuItem.Checked = True
                    End If

                Case "LWCP"
                    If MainForm.f.ShowLWCPToolStripMenuItem.Checked = True Then
                        logcontrol.loglwcp = False
                        MainForm.f.ShowLWCPToolStripMenuItem.Checked = False
                    Else
                        logcontrol.loglwcp = True
                        MainForm.f.ShowLWCPToolStripMenuItem.Checked = True
                    End If

                Case "ADVD_"
                    If MainForm.f.ShowADVDToolStripMenuItem.Checked = True Then
                        logcontrol.logadvd = False
                        MainForm.f.ShowADVDToolStripMenuItem.Checked = False
                    Else
                        logcontrol.logadvd = True
                        MainForm.f.ShowADVDToolStripMenuItem.Checked = True
                    End If
                Case "GPIOR"
                    If MainForm.f.ShowGPIORToolStripMenuItem.Checked = True Then
                        logcontrol.loggpior = False
                        MainForm.f.ShowGPIORToolStripMenuItem.Checked = False
                    Else
                        logcontrol.loggpior = True
                        MainForm.f.ShowGPIORToolStripMenuItem.Checked = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs the reverse direction of control_log: it reads the flags and sets each menu item to
    ''' match, changing no flag. When the Log page's first control is not a log, the menu items stay
    ''' as they were.
    ''' </summary>
    Public Shared Sub loadlogsettings()
        Dim tp As TabPage = MainForm.f.parent_tabcontrol.TabPages(MainForm.f.parent_tabcontrol.SelectedIndex)
        Dim tc As TabControl = tp.Controls(0)
        Dim logtab As TabPage = Nothing
        For Each tabs As TabPage In tc.TabPages
            If tabs.Text = "Log" Then
                logtab = tabs
            End If
        Next

        Dim logcontrol As log = TryCast(logtab.Controls(0), log)
        If logcontrol IsNot Nothing Then
            ' Each flag is copied one to one. The same ADVD pairing holds here:
            ' logshortadvertisement sets the Show Short item and logadvd sets the Show ADVD item.
            If logcontrol.logver = True Then
                MainForm.f.ShowVERToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowVERToolStripMenuItem.Checked = False
            End If

            If logcontrol.logmtr = True Then
                MainForm.f.ShowMTRToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowMTRToolStripMenuItem.Checked = False
            End If
            If logcontrol.logshortadvertisement = True Then
                MainForm.f.ShowShortToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowShortToolStripMenuItem.Checked = False
            End If
            If logcontrol.logadvddebug = True Then
                MainForm.f.ShowCMSGToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowCMSGToolStripMenuItem.Checked = False
            End If
            If logcontrol.logallmcast = True Then
                MainForm.f.ShowAllMulticastGPIOToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowAllMulticastGPIOToolStripMenuItem.Checked = False
            End If
            If logcontrol.loglwrd = True Then
                MainForm.f.ShowLWRDToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowLWRDToolStripMenuItem.Checked = False
            End If
            If logcontrol.loglwcp = True Then
                MainForm.f.ShowLWCPToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowLWCPToolStripMenuItem.Checked = False
            End If
            If logcontrol.logadvd = True Then
                MainForm.f.ShowADVDToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowADVDToolStripMenuItem.Checked = False
            End If
            If logcontrol.loggpior = True Then
                MainForm.f.ShowGPIORToolStripMenuItem.Checked = True
            Else
                MainForm.f.ShowGPIORToolStripMenuItem.Checked = False
            End If
        End If
    End Sub
End Class
