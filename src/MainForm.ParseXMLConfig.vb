' Toggles menu items as tab pages are entered and left, registers per-device multicast and log
' panels, and fills a device's tab pages from a saved XML configuration. ParseXMLConfig first
' reads DNS and VER from the VDM section. It then replays each stored lwrpCommand line into the
' sources, destinations and GPO grids, updating rows that already exist through get_device_config
' and adding the rest. Finally it sizes the GPO, GPI, meter and stream-check grids from counts in
' the VER text and the device's nsrc and ndst values. Each grid is the first control of a panel
' that is itself the first control of a named page in the device's tabcontrol.
Option Compare Text

Imports System.Net
Imports System.IO.Ports
Imports System.Net.Sockets

Imports System.Xml
Imports System.IO
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Timers

Partial Public Class MainForm
    Inherits Form

#Region "Tab page menu visibility"
    ''' <summary>
    ''' Each handler climbs two parents from the sender to find the hosting form. The menu item is
    ''' toggled only when that form is not a TabForm, so pages shown in a separate TabForm window
    ''' leave the main menu alone. The calls are late-bound, so the sender must have a Parent chain
    ''' at least two levels deep.
    ''' </summary>
    Public Sub log_tabpage_exit(sender As Object, e As EventArgs)
        Dim pform As TabForm = TryCast(sender.parent.parent, TabForm)
        If pform Is Nothing Then LogToolStripMenuItem.Visible = False
    End Sub
    Public Sub gpi_tabpage_enter(sender As Object, e As EventArgs)
        Dim pform As TabForm = TryCast(sender.parent.parent, TabForm)
        If pform Is Nothing Then GPIToolStripMenuItem.Visible = True
    End Sub
    Public Sub gpi_tabpage_exit(sender As Object, e As EventArgs)
        Dim pform As TabForm = TryCast(sender.parent.parent, TabForm)
        If pform Is Nothing Then GPIToolStripMenuItem.Visible = False
    End Sub
    Public Sub gpo_tabpage_enter(sender As Object, e As EventArgs)
        Dim pform As TabForm = TryCast(sender.parent.parent, TabForm)
        If pform Is Nothing Then GPOToolStripMenuItem.Visible = True
    End Sub
    Public Sub gpo_tabpage_exit(sender As Object, e As EventArgs)
        Dim pform As TabForm = TryCast(sender.parent.parent, TabForm)
        If pform Is Nothing Then GPOToolStripMenuItem.Visible = False
    End Sub
#End Region

#Region " mcast_send/log forms creation "
    ''' <summary>
    ''' Wraps the tab page in a multicast_panel keyed by the device's guid and appends it to
    ''' mcast_send_list; add_log_form does the same with a log panel and logbox_list.
    ''' </summary>
    Public Sub add_mcast_form(tab As TabPage, ver_device As Device)
        mcast_send_list.Add(New multicast_panel(tab, ver_device.guid, ver_device))
    End Sub
    Public Sub add_log_form(tab As TabPage, ver_device As Device)
        logbox_list.Add(New log(tab, ver_device.guid, ver_device))
    End Sub
#End Region

#Region "Parameter creation From XML Config"
    ''' <summary>
    ''' Changes the given Device and its grids in place and returns that same instance.
    ''' </summary>
    Public Function ParseXMLConfig(ver_device As Device, device_config As String, Optional xmlnode As XmlNode = Nothing) As Device
        ' Declared As Object and reused for both the GPO and the GPI panel lookups below.
        Dim ioPanel = Nothing

        ' DNS and VER are copied only when their elements exist, so a configuration without them
        ' keeps the device's current values.
        If xmlnode IsNot Nothing Then
            If xmlnode.SelectSingleNode("configuration/VDM") IsNot Nothing Then
                If xmlnode.SelectSingleNode("configuration/VDM/DNS") IsNot Nothing Then
                    ver_device.dns = xmlnode.SelectSingleNode("configuration/VDM/DNS").InnerText
                End If
                If xmlnode.SelectSingleNode("configuration/VDM/VER") IsNot Nothing Then
                    ver_device.ver = xmlnode.SelectSingleNode("configuration/VDM/VER").InnerText
                End If
            End If
        End If

        ' The // path matches lwrpCommand elements at any depth. Each element's text is one
        ' command line, and its first space-separated token selects the handler; under Option
        ' Compare Text these = tests ignore case.
        Dim nodeCol As XmlNodeList = xmlnode.SelectNodes("//lwrpCommand")
        For Each curNode As XmlNode In nodeCol
            Dim send_message As String = curNode.InnerText
            Dim response As String = curNode.InnerText
            Dim array() As String = Split(response, " ")
            If array(0) <> "" Then
                If array(0) = "SRC" Then

                    ' These lookups are not checked, so a SRC line needs a sources page whose
                    ' first control is a sourcepanel that holds the grid as its own first control.
                    Dim sourceform As sourcepanel = ver_device.tabcontrol.Controls("sources").Controls(0)
                    Dim table As DataGridView = sourceform.Controls(0)

                    ' Lines whose second token contains ENC# are skipped. For the rest, a row
                    ' already keyed by the same SRC number in column 0 is updated through
                    ' Process_Src_Message; otherwise a new row is added.
                    If array(1).Contains("ENC#") Then

                    ElseIf get_utils.does_value_exsist(table, get_utils.get_num(response, "SRC"), 0) Then
                        get_device_config.Process_Src_Message(response, ver_device)

                    Else
                        ' Column order: source number, PSNM name without quotes, enabled state
                        ' from RTPE, Livewire number from the RTPA address, channel count from
                        ' NCHN, stream type from RTPP, then the INGN gain.
                        table.Rows.Add(get_utils.get_num(response, "SRC"), get_utils.get_lwrpquotes(response, "PSNM").Replace(Chr(34), ""), get_utils.get_ch_enabled(get_utils.get_lwrpval(response, "RTPE")), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "RTPA"))), get_utils.channelcount(get_utils.get_lwrpval(response, "NCHN")), get_utils.get_streamtype(get_utils.get_lwrpval(response, "RTPP")), get_utils.get_lwrpval(response, "INGN"))
                    End If

                ElseIf array(0) = "DST" Then

                    Dim destform As destpanel = ver_device.tabcontrol.Controls("destinations").Controls(0)
                    Dim table As DataGridView = destform.Controls(0)
                    ' DEC# lines are skipped. The branches below differ only in how the third
                    ' column is built and which gain fills the fifth. They are tested in order, so
                    ' a line holding both "INGN:" plus three spaces and OUGN takes the input-gain
                    ' branch. String.Contains is case-sensitive and is not affected by Option
                    ' Compare Text.
                    If array(1).Contains("DEC#") Then
                    Else

                        If response.Contains("INGN:   ") Then
                            If get_utils.does_value_exsist(table, get_utils.get_num(response, "DST"), 0) Then
                                get_device_config.Process_Dst_Message(response, ver_device)

                            Else

                                table.Rows.Add(get_utils.get_num(response, "DST"), get_utils.get_lwrpquotes(response, "NAME").Replace(Chr(34), ""), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_backfeed(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_lwrpval(response, "INGN"), get_utils.channelcount(get_utils.get_lwrpval(response, "NCHN")))

                            End If
                        ElseIf response.Contains("OUGN") Then
                            If get_utils.does_value_exsist(table, get_utils.get_num(response, "DST"), 0) Then
                                get_device_config.Process_Dst_Message(response, ver_device)

                            Else
                                ' For OUGN lines the third column joins the Livewire number and
                                ' the split_dstname_dst part of ADDR with a space, and the gain
                                ' column takes OUGN.
                                table.Rows.Add(get_utils.get_num(response, "DST"), get_utils.get_lwrpquotes(response, "NAME").Replace(Chr(34), ""), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))) & " " & get_utils.split_dstname_dst(get_utils.get_lwrpquotes(response, "ADDR")), get_utils.get_backfeed(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_lwrpval(response, "OUGN"), get_utils.channelcount(get_utils.get_lwrpval(response, "NCHN")))

                            End If
                        ElseIf response.Contains("HPGATE") Then
                            If get_utils.does_value_exsist(table, get_utils.get_num(response, "DST"), 0) Then
                                get_device_config.Process_Dst_Message(response, ver_device)

                            Else

                                ' HPGATE lines also take OUGN for the gain but keep the plain
                                ' Livewire number.
                                table.Rows.Add(get_utils.get_num(response, "DST"), get_utils.get_lwrpquotes(response, "NAME").Replace(Chr(34), ""), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_backfeed(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_lwrpval(response, "OUGN"), get_utils.channelcount(get_utils.get_lwrpval(response, "NCHN")))

                            End If
                        Else
                            If get_utils.does_value_exsist(table, get_utils.get_num(response, "DST"), 0) Then
                                get_device_config.Process_Dst_Message(response, ver_device)

                            Else

                                ' Any other DST line falls back to INGN for the gain column.
                                table.Rows.Add(get_utils.get_num(response, "DST"), get_utils.get_lwrpquotes(response, "NAME").Replace(Chr(34), ""), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_backfeed(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(response, "ADDR"))), get_utils.get_lwrpval(response, "INGN"), get_utils.channelcount(get_utils.get_lwrpval(response, "NCHN")))
                            End If

                        End If
                    End If

                ElseIf array(0) = "TZD" Then

                ElseIf array(0) = "<txt>hostname" Then
                    ' Only the second token is kept, so the hostname ends at the first space after
                    ' "<txt>hostname", and the closing tag is stripped from it.
                    ver_device.Hostname = array(1).Replace("</txt>", "")

                ElseIf array(0) = "CFG" Then

                    ' CFG lines always add a GPO row, with no check for an existing number. The
                    ' five "h"/empty pairs fill the middle columns, followed by NAME and SRCA with
                    ' their quotes removed.
                    Dim gpoform As gpopanel = ver_device.tabcontrol.Controls("gpo").Controls(0)
                    Dim table As DataGridView = gpoform.Controls(0)

                    table.Rows.Add(get_utils.get_num(response, "GPO"), "h", "", "h", "", "h", "", "h", "", "h", "", get_utils.get_lwrpquotes(response, "NAME").Replace(Chr(34), ""), get_utils.get_lwrpquotes(response, "SRCA").Replace(Chr(34), ""))


                End If
            End If

        Next


        ' Get number of GPIs and GPOs from the VER text: VDM/VER, or config in a saved device config
        Dim ver As String = VerNode(xmlnode).InnerText
        ' Both counts stay strings until TryParse below, so a missing or non-numeric value simply
        ' yields no rows.
        Dim tempNumGPI As String = get_utils.get_lwrpval(ver, "NGPI")
        Dim tempNumGPO As String = get_utils.get_lwrpval(ver, "NGPO")

        ' GPO initialization (CFG messages may already have added GPO rows)
        If ver_device.tabcontrol.Controls("gpo") IsNot Nothing Then
            ioPanel = TryCast(ver_device.tabcontrol.Controls("gpo").Controls(0), gpopanel)
            If ioPanel IsNot Nothing Then
                Dim gpoTable As DataGridView = TryCast(ioPanel.Controls(0), DataGridView)
                ' Because CFG commands fill the GPO grid first, these numbered placeholder rows
                ' appear only when no CFG line was present. For NGPO 4, the rows are numbered 1 to
                ' 4, each with empty name and SRCA columns.
                If gpoTable IsNot Nothing AndAlso gpoTable.Rows.Count = 0 Then
                    ' Only add rows if table is empty
                    Dim nGPO As Integer
                    If Integer.TryParse(tempNumGPO, nGPO) AndAlso nGPO > 0 Then
                        For i As Integer = 1 To nGPO
                            gpoTable.Rows.Add(i.ToString(), "h", "", "h", "", "h", "", "h", "", "h", "", "", "")
                        Next
                    End If
                End If
            End If
        End If

        ' GPI initialization
        If ver_device.tabcontrol.Controls("gpi") IsNot Nothing Then
            ioPanel = TryCast(ver_device.tabcontrol.Controls("gpi").Controls(0), gpipanel)
            If ioPanel IsNot Nothing Then
                Dim gpiTable As DataGridView = TryCast(ioPanel.Controls(0), DataGridView)
                ' Unlike the GPO grid, GPI rows are added whether or not the grid already has
                ' rows, and each row lacks the two trailing name and SRCA values.
                If gpiTable IsNot Nothing Then
                    Dim nGPI As Integer
                    If Integer.TryParse(tempNumGPI, nGPI) AndAlso nGPI > 0 Then
                        For i As Integer = 1 To nGPI
                            gpiTable.Rows.Add(i.ToString(), "h", "", "h", "", "h", "", "h", "", "h", "")
                        Next
                    End If
                End If
            End If
        End If

        ' Meter-Check initialization
        If ver_device.tabcontrol.Controls("metercheck") IsNot Nothing Then
            Dim nsrc As Integer
            ' Input rows come first, then output rows, so with nsrc 2 and ndst 1 the grid reads
            ' ICH 1, ICH 2, OCH 1. A count that fails to parse or is zero adds nothing for that
            ' side.
            If Integer.TryParse(ver_device.nsrc, nsrc) AndAlso nsrc > 0 Then
                Dim meterTab As meters = TryCast(ver_device.tabcontrol.Controls("metercheck").Controls(0), meters)
                If meterTab IsNot Nothing Then
                    Dim meterTable As DataGridView = TryCast(meterTab.Controls(0), DataGridView)
                    If meterTable IsNot Nothing Then

                        For c As Integer = 1 To nsrc
                            ' Every row starts with the same fixed values: "-1000" in the second
                            ' and third columns, get_meteraudio(0), then the pairs 0 and 60000.
                            meterTable.Rows.Add("ICH " & c.ToString(), "-1000", "-1000", get_utils.get_meteraudio(0), 0, 60000, 0, 60000)
                        Next c
                    End If
                End If
            End If

            Dim ndst_string As String = ver_device.ndst
            Dim ndst As Integer = 0
            If Integer.TryParse(ndst_string, ndst) AndAlso CInt(ver_device.ndst) > 0 Then
                Dim meterTab As meters = TryCast(ver_device.tabcontrol.Controls("metercheck").Controls(0), meters)
                If meterTab IsNot Nothing Then
                    Dim meterTable As DataGridView = TryCast(meterTab.Controls(0), DataGridView)
                    If meterTable IsNot Nothing Then

                        For c As Integer = 1 To CInt(ver_device.ndst)
                            meterTable.Rows.Add("OCH " & c.ToString(), "-1000", "-1000", get_utils.get_meteraudio(0), 0, 60000, 0, 60000)
                        Next c
                    End If
                End If
            End If

        End If

        ' Stream-Check records for streamcheck tab
        If ver_device.tabcontrol.Controls("streamcheck") IsNot Nothing Then
            ' One row is added per source number, each starting as "UP"; destinations get no
            ' stream-check rows.
            Dim streamcheckTab As streamcheck = TryCast(ver_device.tabcontrol.Controls("streamcheck").Controls(0), streamcheck)
            If streamcheckTab IsNot Nothing Then
                Dim streamTable As DataGridView = TryCast(streamcheckTab.Controls(0), DataGridView)
                If streamTable IsNot Nothing Then
                    Dim nsrc As Integer
                    If Integer.TryParse(ver_device.nsrc, nsrc) AndAlso nsrc > 0 Then
                        For i As Integer = 1 To nsrc
                            streamTable.Rows.Add(i, "UP")
                        Next
                    End If
                End If
            End If
        End If


        ' The argument object itself is returned, so a caller holding the original reference
        ' already sees every change.
        Return ver_device
    End Function

#End Region


End Class
