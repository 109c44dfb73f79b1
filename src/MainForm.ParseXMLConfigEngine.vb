' Restores a saved device configuration into the device's editor tabs. It obtains the XML
' document, either through a utility helper when a zipped-files node is present or by reloading it
' from its own location. It then walks every lwrpCommand element, sorting each command by its
' first word (SRC, DST, vmix, vmode, MTR) into grids, text boxes and comboboxes, or renumbering it
' and handing it to Process_Src_Message / Process_Dst_Message. Afterwards it adds GPIO rows from
' the NGPI/NGPO counts in the VER text and, if the device still has no VER, fills it from the
' device type's template file. Option Compare Text makes every string "=" here case-insensitive,
' while String.Contains and IndexOf stay case-sensitive. The Device and the controls on its
' tabcontrol are changed in place, so the tabs looked up below must already exist before the call.
Option Compare Text

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Restore_Config"

    ''' <summary>
    ''' Returns the same Device instance it was given, after filling it and its controls. xmlnode is
    ''' optional in the signature, but it is dereferenced straight away. If it is Nothing, the
    ''' resulting exception is caught below and the device comes back unchanged.
    ''' </summary>
    Public Function ParseXMLConfigEngine(ByVal ver_device As Device, ByVal device_config As String, Optional ByVal xmlnode As System.Xml.XmlDocument = Nothing) As Device

        ' Any exception below ends the whole restore at that point and is shown in a message box.
        ' This covers a missing XML node, a missing control, a non-numeric token, too few tokens
        ' or a missing template. Commands already applied stay applied, and the partly filled
        ' device is still returned.
        Try
            Dim lwrp As String
            Dim hv As String
            Dim file_zip As System.Xml.XmlNode


            ' The presence of filesZip chooses where the command document comes from. With it, a
            ' helper returns a replacement document and DNS/VER are read from it. Without it, the
            ' document is simply reloaded.
            file_zip = xmlnode.SelectSingleNode("configuration/configFiles/filesZip")

            'Retrieves Settings from XML File
            If file_zip IsNot Nothing Then

                ' ToLower is redundant under Option Compare Text, so any casing of the type
                ' selects the iport helper, which is given only the BaseURI and the device. Every
                ' other type also passes the current document.
                If ver_device.devicetype.ToLower = "iport" Then
                    xmlnode = get_utils.GetEngineBase64Iport(xmlnode.BaseURI, ver_device)
                    ' A missing configuration/VDM/DNS or VER node gives Nothing from
                    ' SelectSingleNode. Reading InnerText then throws into the outer Catch, so no
                    ' commands are restored.
                    ver_device.dns = xmlnode.SelectSingleNode("configuration/VDM/DNS").InnerText
                    ver_device.ver = xmlnode.SelectSingleNode("configuration/VDM/VER").InnerText
                Else
                    xmlnode = get_utils.GetEngineBase64(xmlnode.BaseURI, ver_device, xmlnode)
                    ver_device.dns = xmlnode.SelectSingleNode("configuration/VDM/DNS").InnerText
                    ver_device.ver = xmlnode.SelectSingleNode("configuration/VDM/VER").InnerText
                End If
            Else
                ' Reloads the document from its own BaseURI, replacing whatever it held in memory.
                ' The caller's document therefore has to carry a location that Load can open
                ' again.
                xmlnode.Load(xmlnode.BaseURI)
            End If


            'LOAD THE CONSOLE SHOWS
            If xmlnode.SelectSingleNode("configuration/shows") IsNot Nothing Then
                ' Shows are restored before any lwrpCommand, and only when the shows node exists.
                get_utils.GetConsoleShows(xmlnode, ver_device)
            End If

            ' ".//" from the document node matches lwrpCommand elements at any depth, in document
            ' order. That order is the order commands are applied, so a later command for the same
            ' control overwrites an earlier one.
            Dim lwrpcommands = xmlnode.SelectNodes(".//lwrpCommand")

            'LOAD THE COMMANDS FROM THE XML FILE
            For Each lwrpcommand As System.Xml.XmlNode In lwrpcommands

                ' hv keeps the untrimmed text used for every value lookup below. lwrp is the copy
                ' that is trimmed and possibly renumbered before being forwarded to the
                ' Process_*_Message calls.
                hv = lwrpcommand.InnerText 'hv is just a string handle (easy to type)
                lwrp = hv ' Get the pure LWRP message without the <LWRP advanced control>. Currently the entire message is there. lwrp is the original message

                ''' The SPLIT() function is a VB command that writes substrings of the found word or symbol


                'GET RID OF WHITESPACE BEFORE THE START OF THE LWRP COMMAND
                lwrp = lwrp.Trim()
                ' Splitting on a single space turns runs of spaces into empty tokens, so the
                ' positional reads lwrparr(1) and lwrparr(3) assume single spacing. A one-word
                ' command has no lwrparr(1), and the first access to it throws.
                Dim lwrparr() As String = Split(lwrp, " ", , vbTextCompare) 'Use the SPLIT() function to put all the words into lwrparr()

                ' After Trim, a blank or whitespace-only command splits into a single empty token
                ' and is skipped here.
                If lwrparr(0) = "" Then Continue For 'If the 1st word (array x=0) is empty, skip

                ' Because of Option Compare Text this matches "SRC" in any casing.
                If lwrparr(0) = "SRC" Then 'LWRP.First = SRC
                    ' String.Contains is case-sensitive, so only an upper-case "ENC" in the
                    ' channel token sends the command to the encoder branches further down.
                    If lwrparr(1).Contains("ENC") = False Then 'Third word isn't Encoder, it is capture channel
                        'SOURCE LIVEWIRE 20->59
                        If lwrparr(1) >= 20 And lwrparr(1) <= 59 Or lwrparr(1) >= 149 And lwrparr(1) <= 188 Or lwrparr(1) >= 60 And lwrparr(1) <= 68 Or lwrparr(1) >= 189 And lwrparr(1) <= 196 Then
                            'SOURCES FROM LIVEWIRE TO VMIX
                            Dim vmix_num = get_utils.get_vmix_from_src(lwrparr(1))

                            ' 68 is left out by the "<= 67" bound, so it falls through to the
                            ' main-output case below. Sub outputs replace vmix_num with the sub
                            ' lookup and write to the first child of the tab keyed "vmix" & N.
                            If lwrparr(1) >= 60 And lwrparr(1) <= 67 Or lwrparr(1) >= 189 And lwrparr(1) <= 196 Then 'IF SOURCE IS NOT A MAIN OUTPUT
                                vmix_num = get_utils.get_vmixsub_from_src(lwrparr(1))
                                Dim vmix_sub = CType(ver_device.tabcontrol.Controls("vmix" & vmix_num).Controls(0), v_mix)
                                CType(vmix_sub.Controls("vmix_sub_name"), TextBox).Text = get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, "") 'GET THE BIRD NAME FROM FROM LWRP
                                CType(vmix_sub.Controls("vmix_sub_srcnum"), TextBox).Text = get_utils.get_livewirenumber(get_utils.get_lwrpquotes(hv, "RTPA")) 'GET 224.X.X.X PORT# FROM LWRP AND PUT INTO LIVEWIRE NUMBER TEXTBOX

                                ' If RTPE is not "1", the choice is made by position, so
                                ' vmix_sub_outsrctype must keep its unicast entry at index 3.
                                Dim cb As ComboBox = vmix_sub.Controls("vmix_sub_outsrctype")
                                'GET ENABLED FROM THE LWRP AND CHECK FOR MULTICAST OR UNICAST.
                                If get_utils.get_lwrpval(hv, "RTPE").Replace(ControlChars.Quote, "") = "1" Then
                                    'IF ITS MULTICAST THEN GET MULTICAST FROM THE LWRP
                                    cb.SelectedItem = get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP"))
                                Else
                                    'IF ITS UNICAST, ALL CHANNELS UNICAST, THERE IS SUPPOSED TO BE ONLY 1 UNICAST CONNECTION (IE STEREO OR MONO NOT SEPERATE)
                                    cb.SelectedIndex = 3
                                End If

                                'IF MAIN VMIX OUTPUT
                            ElseIf lwrparr(1) >= 20 And lwrparr(1) <= 59 Or lwrparr(1) >= 149 And lwrparr(1) <= 188 Then
                                Dim src As String

                                'WRITES SOURCE LEV FOR THE VMIX CHANNEL. GETS SOURCE LEV FROM SRC + COMMAND (UNLESS ITS STATIC READ ONLY)
                                'ADD SOURCE LEV BECAUSE IT CAN BE CUSTOM
                                src = CDbl(lwrparr(1)) - get_utils.get_src_from_vmix(vmix_num) + 1
                                src = src.Replace("""", "")
                                ' The vmix page is found by its caption "Vmix N" (compared
                                ' case-insensitively), then the child control named "vmix" & N. If
                                ' a slot control named with src is missing, CType yields Nothing
                                ' and setting .Text throws into the outer Catch.
                                For Each vmix_src As TabPage In ver_device.tabcontrol.TabPages
                                    If vmix_src.Text = "Vmix " & vmix_num Then
                                        'Vmix1 Sources Tabpage is selected
                                        For Each vmix_sources As Control In vmix_src.Controls
                                            If vmix_sources.Name = "vmix" & vmix_num Then
                                                'Vmix1 panels in Sources Tabpage is selected where inputs get assigned to buttons such as SRCA, SRCB etc
                                                CType(vmix_sources.Controls("vmix" & src & "_gain"), TextBox).Text = get_utils.get_lwrpval(hv, "INGN") 'Sets the Gain into the Input mix
                                                CType(vmix_sources.Controls("vmix" & src & "_outsrcnam"), TextBox).Text = get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, "") 'gets the Inputs name for the sources tab
                                                CType(vmix_sources.Controls("vmix" & src & "_outsrcnum"), TextBox).Text = get_utils.get_livewirenumber(get_utils.get_lwrpquotes(hv, "RTPA")) 'gets the Inputs Livewire number for sources tab

                                                Dim combobox As ComboBox = CType(vmix_sources.Controls("vmix" & src & "_outsrctype"), ComboBox)
                                                If get_utils.get_lwrpval(hv, "RTPE").Replace(ControlChars.Quote, "") = "1" Then
                                                    'sets the Stream type: Multicast
                                                    combobox.SelectedItem = get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP"))
                                                Else
                                                    'In theory this isn't possible for engine devices where all the main vmix inputs are multicasts on Instreams
                                                    combobox.SelectedItem = "Disabled"
                                                End If
                                            End If
                                        Next
                                    End If
                                Next
                            ElseIf lwrparr(1) = 68 Then 'Main Output
                                ' Source 68 always writes to the vmix 1 page, whatever number
                                ' get_vmix_from_src returned.
                                Dim vmix_mix = CType(ver_device.tabcontrol.Controls("vmix" & 1).Controls(0), v_mix)
                                CType(vmix_mix.Controls("vmixmain_outsrcnam"), TextBox).Text = get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, "") 'get bird name from inbetween the "" quotation marks
                                CType(vmix_mix.Controls("vmixmain_outsrcnum"), TextBox).Text = get_utils.get_livewirenumber(get_utils.get_lwrpquotes(hv, "RTPA")) 'Get the IP and convert to livewire number and add to the text box
                                Dim source_type_combobox As ComboBox = CType(vmix_mix.Controls("vmixmain_outsrctype"), ComboBox) 'Get the Comboboxes Name from vmix_mix TabControl

                                If get_utils.get_lwrpval(hv, "RTPE").Replace(ControlChars.Quote, "") = "1" Then
                                    source_type_combobox.SelectedItem = (get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP"))) 'Set Source Type to the combobox
                                Else
                                    ' As for the sub outputs, a non-multicast main output is
                                    ' selected by index 3, so vmixmain_outsrctype must keep that
                                    ' entry at that position.
                                    source_type_combobox.SelectedIndex = 3
                                End If

                            End If
                            ''''''''''''
                            'IF SOURCES LIVEWIRE IS 69 -> 84
                        ElseIf lwrparr(1) >= 69 And lwrparr(1) <= 84 Then
                            'METER SOURCE
                            Dim meter_num = lwrparr(1)
                            ' Sources 69–84 go to the VMode grid rather than a vmix page. The
                            ' VMode tab must hold a v_mode control keyed "v_mode".
                            Dim vmode_meters_tab As TabPage = CType(ver_device.tabcontrol.Controls("VMode"), TabPage)
                            Dim vmode_meters As v_mode = CType(vmode_meters_tab.Controls("v_mode"), v_mode)
                            Dim vmode_meters_grid = vmode_meters.DataGridView1

                            For Each grid_row As DataGridViewRow In vmode_meters_grid.Rows
                                ' Compares the cell's Object value with the token string
                                ' late-bound, so a row whose column 0 holds the same number,
                                ' whether as text or as a number, is updated. Every matching row
                                ' is written.
                                If grid_row.Cells(0).Value = meter_num Then
                                    grid_row.Cells(8).Value = get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, "")
                                    grid_row.Cells(9).Value = get_utils.get_livewirenumber(get_utils.get_lwrpquotes(hv, "RTPA"))
                                    ' Cell 10 first gets the stream type and is overwritten with
                                    ' "Disabled" only when RTPE is exactly "0". Unlike the vmix
                                    ' branches, RTPE is not stripped of quotes here.
                                    grid_row.Cells(10).Value = get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP"))
                                    If get_utils.get_lwrpval(hv, "RTPE") = "0" Then
                                        grid_row.Cells(10).Value = "Disabled"
                                    End If
                                End If
                            Next
                            'ENCODER SOURCE

                        Else
                            ' A non-ENC token whose text still contains "SRC ENC#" is added as a
                            ' new row with no duplicate check.
                            If hv.Contains("SRC ENC#") Then
                                Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                                Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                                ' The seven values fill the source grid columns in order: number,
                                ' name, enabled flag, Livewire number, channel count, stream type
                                ' and gain.
                                source_grid.Rows.Add(get_utils.get_num(hv, "SRC"), get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                                     get_utils.get_ch_enabled(get_utils.get_lwrpval(hv, "RTPE")), get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(hv, "RTPA"))),
                                                     get_utils.channelcount(get_utils.get_lwrpval(hv, "NCHN")), get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP")),
                                                     get_utils.get_lwrpval(hv, "INGN"))
                            Else
                                Dim src As Integer
                                src = CInt(get_utils.get_num(hv, "SRC"))
                                ' These sources become grid rows: below 80 when the device has no
                                ' encoder, below 20 when it has one, 265–268, or 801–864. Every
                                ' other number is forwarded to Process_Src_Message instead.
                                If (src < 80 And ver_device.config.encoder = False) Or (src < 20 And ver_device.config.encoder = True) Or (src >= 265 And src <= 268) Or (src >= 801 And src <= 864) Then
                                    Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                                    Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                                    If src >= 801 And src <= 864 Then
                                        ' Shifts 801–864 down by 200, for example 801 becomes 601
                                        ' and 864 becomes 664. Replace rewrites every occurrence
                                        ' of those digits anywhere in hv. Only hv changes; lwrp
                                        ' keeps the original number for the Process_Src_Message
                                        ' call below.
                                        hv = hv.Replace(src.ToString, (src - 200).ToString)
                                    End If
                                    ' If column 0 already holds this source number, the command
                                    ' updates the existing row through Process_Src_Message instead
                                    ' of adding a second one.
                                    If get_utils.does_value_exsist(source_grid, get_utils.get_num(hv, "SRC"), 0) Then
                                        'This SRC is already present in the grid
                                        get_device_config.Process_Src_Message(lwrp, ver_device)
                                    Else
                                        source_grid.Rows.Add(
                                            get_utils.get_num(hv, "SRC"),
                                            get_utils.get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                            get_utils.get_ch_enabled(get_utils.get_lwrpval(hv, "RTPE")),
                                            get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(hv, "RTPA"))),
                                            get_utils.channelcount(get_utils.get_lwrpval(hv, "NCHN")),
                                            get_utils.get_streamtype(get_utils.get_lwrpval(hv, "RTPP")),
                                            get_utils.get_lwrpval(hv, "INGN"))
                                    End If
                                Else
                                    'AnyOther
                                    If ver_device.config.vmix = Device.vmix_type.engine Then
                                        ' For engine-type vmix devices, the forwarded command is
                                        ' renumbered 40 lower, so "SRC 205 …" is passed on as "SRC
                                        ' 165 …". Other device types forward the number unchanged.
                                        lwrp = lwrp.Replace("SRC " & get_utils.get_num(hv, "SRC"), "SRC " & CInt(get_utils.get_num(hv, "SRC") - 40).ToString)
                                    End If
                                    get_device_config.Process_Src_Message(lwrp, ver_device)
                                End If
                            End If
                        End If
                    ElseIf hv.Contains("lwcp://DEC#") = False Then
                        If hv.Contains("SRC ENC#") Then
                            Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                            Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                            source_grid.Rows.Add(
                                get_num(hv, "SRC"),
                                get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                get_ch_enabled(get_lwrpval(hv, "RTPE")),
                                get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "RTPA"))),
                                channelcount(get_lwrpval(hv, "NCHN")),
                                get_streamtype(get_lwrpval(hv, "RTPP")),
                                get_lwrpval(hv, "INGN"))
                        Else
                            ' Uses the same encoder-dependent thresholds as the non-ENC path:
                            ' below 80 without an encoder, below 20 with one.
                            If ((CInt(get_num(hv, "SRC")) < 80) And (ver_device.config.encoder = False)) Or ((CInt(get_num(hv, "SRC")) < 20) And (ver_device.config.encoder = True)) Then
                                Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                                Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                                ' A source number already in column 0 is routed to
                                ' Process_Src_Message, so a repeated SRC never duplicates a grid
                                ' row.
                                If does_value_exsist(source_grid, get_num(hv, "SRC"), 0) Then
                                    'This SRC is already present in the grid
                                    get_device_config.Process_Src_Message(lwrp, ver_device)
                                Else
                                    source_grid.Rows.Add(
                                        get_num(hv, "SRC"),
                                        get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                        get_ch_enabled(get_lwrpval(hv, "RTPE")),
                                        get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "RTPA"))),
                                        channelcount(get_lwrpval(hv, "NCHN")),
                                        get_streamtype(get_lwrpval(hv, "RTPP")),
                                        get_lwrpval(hv, "INGN"))
                                End If
                            Else
                                'anyother
                                If ver_device.config.vmix = Device.vmix_type.engine Then
                                    ' Applies the same 40-lower renumbering for engine devices,
                                    ' for example SRC 300 is forwarded as SRC 260.
                                    lwrp = lwrp.Replace("SRC " & get_num(hv, "SRC"), "SRC " & CInt(get_num(hv, "SRC") - 40).ToString)
                                End If
                                get_device_config.Process_Src_Message(lwrp, ver_device)
                            End If
                        End If
                    Else
                        If hv.Contains("SRC ENC#") Then
                            Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                            Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                            source_grid.Rows.Add(
                                get_num(hv, "SRC"),
                                get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                get_ch_enabled(get_lwrpval(hv, "RTPE")),
                                get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "RTPA"))),
                                channelcount(get_lwrpval(hv, "NCHN")),
                                get_streamtype(get_lwrpval(hv, "RTPP")),
                                get_lwrpval(hv, "INGN"))
                        Else
                            If ((CInt(get_num(hv, "SRC")) < 80) And (ver_device.config.encoder = False)) Or ((CInt(get_num(hv, "SRC")) < 20) And (ver_device.config.encoder = True)) Then
                                Dim source_tab = CType(ver_device.tabcontrol.Controls("sources").Controls(0), sourcepanel)
                                Dim source_grid = CType(source_tab.Controls(0), DataGridView)
                                If does_value_exsist(source_grid, get_num(hv, "SRC"), 0) Then
                                    'This SRC is already present in the grid
                                    get_device_config.Process_Src_Message(lwrp, ver_device)
                                Else
                                    source_grid.Rows.Add(
                                        get_num(hv, "SRC"),
                                        get_lwrpquotes(hv, "PSNM").Replace(ControlChars.Quote, ""),
                                        get_ch_enabled(get_lwrpval(hv, "RTPE")),
                                        get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "RTPA"))),
                                        channelcount(get_lwrpval(hv, "NCHN")),
                                        get_streamtype(get_lwrpval(hv, "RTPP")),
                                        get_lwrpval(hv, "INGN"))
                                End If
                            Else
                                'anyother
                                If ver_device.config.vmix = Device.vmix_type.engine Then
                                    lwrp = lwrp.Replace("SRC " & get_num(hv, "SRC"), "SRC " & CInt(get_num(hv, "SRC") - 40).ToString)
                                End If
                                get_device_config.Process_Src_Message(lwrp, ver_device)
                            End If
                        End If
                    End If

                ElseIf lwrparr(0) = "DST" Then 'LWRP.First = DST
                    ' Case-sensitive test: only an upper-case "DEC" in the channel token selects
                    ' the decoder branch at the end.
                    If lwrparr(1).Contains("DEC") = False Then
                        'DSTS FROM LIVEWIRE TO VMIX
                        If lwrparr(1) >= 64 And lwrparr(1) <= 103 Or lwrparr(1) >= 312 And lwrparr(1) <= 351 Then
                            ' Destinations 64–103 and 312–351 are vmix inputs. As with sources,
                            ' they map to slot dst = number - get_dst_from_vmix(vmix) + 1. For
                            ' example, with a base of 64, DST 70 writes to the controls
                            ' vmix7_srcname, vmix7_srcnum and vmix7_instream.
                            Dim vmix_num = get_utils.get_vmix_from_dst(lwrparr(1))
                            'WRITES DST LEV FOR THE VMIX CHANNEL. GETS SOURCE LEV FROM SRC + COMMAND (UNLESS ITS STATIC READ ONLY)
                            Dim dst As String
                            dst = CDbl(lwrparr(1)) - get_utils.get_dst_from_vmix(vmix_num) + 1
                            For Each vmix_dst As TabPage In ver_device.tabcontrol.TabPages
                                If vmix_dst.Text = "Vmix " & vmix_num Then
                                    'This selects the correct Tab, for the IO takes the selected VMIX number
                                    For Each vmix_destination As Control In vmix_dst.Controls
                                        If vmix_destination.Name = "vmix" & vmix_num Then
                                            '*********DSTS ARE 3 CONTROLS ASSIGN NAME, SRC NUMBER AND BACKFEED TYPE.
                                            Dim textbox_srcname As TextBox = CType(vmix_destination.Controls("vmix" & dst & "_srcname"), TextBox)
                                            ' The display name is the name part of the ADDR value
                                            ' with its angle brackets removed. The address part of
                                            ' the same ADDR feeds the Livewire number in the next
                                            ' control.
                                            textbox_srcname.Text = get_utils.split_dstname_dst(get_utils.get_lwrpquotes(hv, "ADDR")).Replace("<", "").Replace(">", "")
                                            Dim textbox_srcnum As TextBox = CType(vmix_destination.Controls("vmix" & dst & "_srcnum"), TextBox)
                                            textbox_srcnum.Text = get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(hv, "ADDR")))
                                            Dim combobox_source_type As ComboBox = CType(vmix_destination.Controls("vmix" & dst & "_instream"), ComboBox)
                                            ' The backfeed helper is given the whole ADDR value,
                                            ' whereas the destination grids below pass only its
                                            ' split multicast part.
                                            combobox_source_type.SelectedItem = get_utils.get_backfeed(get_utils.get_lwrpquotes(hv, "ADDR"))
                                        End If
                                    Next
                                End If
                            Next
                            '**********************VMIX DSTS 104->111 is Monitor BUSS inputs*****************************
                            'DST's FOR ASSOCIATED BUTTONS
                        ElseIf lwrparr(1) >= 104 And lwrparr(1) <= 111 Or lwrparr(1) >= 352 And lwrparr(1) <= 359 Then
                            ' DSTs 104–111 and 352–359 update the VMode grid rows whose column 1
                            ' matches the number. They fill name, Livewire number and backfeed in
                            ' cells 4, 5 and 6.
                            Dim dst_num = lwrparr(1)
                            Dim vmode_meters_tab As TabPage = CType(ver_device.tabcontrol.Controls("VMode"), TabPage)
                            Dim vmode_meters As v_mode = CType(vmode_meters_tab.Controls("v_mode"), v_mode)
                            Dim vmode_meters_grid = vmode_meters.DataGridView1

                            For Each grid_row As DataGridViewRow In vmode_meters_grid.Rows
                                If grid_row.Cells(1).Value = dst_num Then
                                    grid_row.Cells(4).Value = get_utils.split_dstname_dst(get_utils.get_lwrpquotes(hv, "ADDR")).Replace("<", "").Replace(">", "")
                                    grid_row.Cells(5).Value = get_utils.get_livewirenumber(get_utils.split_multicast_dst(get_utils.get_lwrpquotes(hv, "ADDR")))
                                    grid_row.Cells(6).Value = get_utils.get_backfeed(get_utils.get_lwrpquotes(hv, "ADDR"))
                                End If
                            Next

                        Else
                            ' A non-DEC token with "DST DEC#" in its text is added without a
                            ' duplicate check.
                            If hv.Contains("DST DEC#") Then
                                Dim dest_tab = CType(ver_device.tabcontrol.Controls("destinations").Controls(0), destpanel)
                                Dim dest_grid = CType(dest_tab.Controls(0), DataGridView)
                                ' The six values fill the destination grid columns in order:
                                ' number, name, Livewire number, backfeed, gain and channel count.
                                dest_grid.Rows.Add(
                                    get_num(hv, "DST"),
                                    get_lwrpquotes(hv, "NAME").Replace(ControlChars.Quote, ""),
                                    get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                    get_backfeed(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                    get_lwrpval(hv, "INGN"),
                                    channelcount(get_lwrpval(hv, "NCHN")))
                            Else
                                'AnyOther
                                If CInt(get_num(hv, "DST")) < 135 Or CInt(get_num(hv, "DST")) > 423 Then
                                    ' Destinations below 135 or above 423 become grid rows. Those
                                    ' from 135 to 423 take the renumber-and-forward path below.
                                    Dim dest_tab = CType(ver_device.tabcontrol.Controls("destinations").Controls(0), destpanel)
                                    Dim dest_grid = CType(dest_tab.Controls(0), DataGridView)
                                    ' An existing row for this DST number is updated through
                                    ' Process_Dst_Message rather than duplicated.
                                    If does_value_exsist(dest_grid, get_num(hv, "DST"), 0) Then
                                        get_device_config.Process_Dst_Message(lwrp, ver_device)
                                    Else
                                        dest_grid.Rows.Add(
                                            get_num(hv, "DST"),
                                            get_lwrpquotes(hv, "NAME").Replace(ControlChars.Quote, ""),
                                            get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                            get_backfeed(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                            get_lwrpval(hv, "INGN"),
                                            channelcount(get_lwrpval(hv, "NCHN")))
                                    End If
                                Else
                                    'anyother            
                                    If ver_device.config.vmix = Device.vmix_type.engine And ver_device.devicetype <> "IportHD" And ver_device.devicetype = "Zephyr_Connect" Then
                                        ' ToLower makes these case-sensitive Contains checks match
                                        ' any casing. Text with "vmix" but not name:"vmode is
                                        ' remapped as a vmix destination; text with "vmode" is
                                        ' remapped as a VMode destination.
                                        If hv.ToLower.Contains("vmix") And Not hv.ToLower.Contains("name:""vmode") Then
                                            ' The fourth token picks the lower or upper range.
                                            ' Here it is converted without stripping quotes,
                                            ' unlike the vmode checks below.
                                            If CInt(lwrparr(3)) < 9 Then
                                                Dim num As Integer = lwrparr(1)
                                                ' Maps pairs of device DSTs onto vmix DSTs from 64.
                                                ' For example, DST 136 → 64 and DST 140 → (140 -
                                                ' 136) / 2 + 64 = 66. "/" is floating division, so
                                                ' an odd number gives a .5 that Integer assignment
                                                ' rounds to the nearest even value: 137 → 64.5 → 64.
                                                num = (num - 136) / 2 + 64
                                                lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                            ElseIf CInt(lwrparr(3)) > 8 Then
                                                Dim num As Integer = lwrparr(1)
                                                ' Upper vmix range: DST 216 → 312 and DST 230 → (230
                                                ' - 216) / 2 + 312 = 319.
                                                num = (num - 216) / 2 + 312
                                                lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                            End If
                                        ElseIf hv.ToLower.Contains("vmode") Then
                                            ' In the vmode checks the quotes are removed from the
                                            ' fourth token before conversion.
                                            If CInt(lwrparr(3).Replace("""", "")) < 9 Then
                                                Dim num As Integer = lwrparr(1)
                                                ' Lower VMode range: DST 216 → 104 and DST 220 →
                                                ' 106. The same 216 base as the upper vmix range is
                                                ' told apart only by the "vmode" text test.
                                                num = (num - 216) / 2 + 104
                                                lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                            ElseIf CInt(lwrparr(3).Replace("""", "")) > 8 Then
                                                Dim num As Integer = lwrparr(1)
                                                ' Upper VMode range: DST 232 → 352 and DST 240 →
                                                ' 356.
                                                num = (num - 232) / 2 + 352
                                                lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                            End If
                                        End If
                                    End If
                                    ' Forwards the command whether or not it was renumbered. Other
                                    ' device types pass the original number through.
                                    get_device_config.Process_Dst_Message(lwrp, ver_device)
                                End If
                            End If
                        End If
                    Else
                        ' Decoder-token branch. A "DST DEC#" line is always appended as a new row.
                        If hv.Contains("DST DEC#") Then
                            Dim dest_tab = CType(ver_device.tabcontrol.Controls("destinations").Controls(0), destpanel)
                            Dim dest_grid = CType(dest_tab.Controls(0), DataGridView)
                            dest_grid.Rows.Add(
                                get_num(hv, "DST"),
                                get_lwrpquotes(hv, "NAME").Replace(ControlChars.Quote, ""),
                                get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                get_backfeed(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                get_lwrpval(hv, "INGN"),
                                channelcount(get_lwrpval(hv, "NCHN")))
                        Else
                            ' Here only numbers below 135 become grid rows; everything from 135 up
                            ' is forwarded.
                            If CInt(get_num(hv, "DST")) < 135 Then
                                Dim dest_tab = CType(ver_device.tabcontrol.Controls("destinations").Controls(0), destpanel)
                                Dim dest_grid = CType(dest_tab.Controls(0), DataGridView)
                                If does_value_exsist(dest_grid, get_num(hv, "DST"), 0) Then
                                    get_device_config.Process_Dst_Message(lwrp, ver_device)
                                Else
                                    dest_grid.Rows.Add(
                                        get_num(hv, "DST"),
                                        get_lwrpquotes(hv, "NAME").Replace(ControlChars.Quote, ""),
                                        get_livewirenumber(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                        get_backfeed(split_multicast_dst(get_lwrpquotes(hv, "ADDR"))),
                                        get_lwrpval(hv, "INGN"),
                                        channelcount(get_lwrpval(hv, "NCHN")))
                                End If
                            Else
                                'Anyother
                                If ver_device.config.vmix = Device.vmix_type.engine Then
                                    ' The same four remappings as above, applied to any
                                    ' engine-type vmix device without a device-type check.
                                    If hv.ToLower.Contains("vmix") And Not hv.ToLower.Contains("name:""vmode") Then
                                        If CInt(lwrparr(3)) < 9 Then
                                            Dim num As Integer = lwrparr(1)
                                            num = (num - 136) / 2 + 64
                                            lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                        ElseIf CInt(lwrparr(3)) > 8 Then
                                            Dim num As Integer = lwrparr(1)
                                            num = (num - 216) / 2 + 312
                                            lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                        End If
                                    ElseIf hv.ToLower.Contains("vmode") Then
                                        If CInt(lwrparr(3).Replace("""", "")) < 9 Then
                                            Dim num As Integer = lwrparr(1)
                                            num = (num - 216) / 2 + 104
                                            lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                        ElseIf CInt(lwrparr(3).Replace("""", "")) > 8 Then
                                            Dim num As Integer = lwrparr(1)
                                            num = (num - 232) / 2 + 352
                                            lwrp = lwrp.Replace("DST " & get_num(hv, "DST"), "DST " & num.ToString)
                                        End If
                                    End If
                                End If
                                ' The command is forwarded last, after any renumbering above.
                                get_device_config.Process_Dst_Message(lwrp, ver_device)
                            End If
                        End If
                    End If


                ElseIf lwrparr(0).ToLower = "vmix" Then   '-------------------v_mix input---------------------------
                    ' The second token selects the vmix page, and the FADER value selects which
                    ' vmix{n}_… control set on that page is filled.
                    Dim mix_num As String = lwrparr(1)
                    Dim input_num As String = get_utils.get_lwrpval(hv, "FADER")

                    ' Every control looked up here must exist under the exact built name. A
                    ' missing one yields Nothing, and the first property access throws into the
                    ' outer Catch, ending the restore.
                    Dim vmix_mix = CType(ver_device.tabcontrol.Controls("vmix" & mix_num).Controls(0), v_mix)
                    Dim fadeup As TextBox = CType(vmix_mix.Controls("vmix" & input_num & "_fadeup"), TextBox)
                    Dim fadedown As TextBox = CType(vmix_mix.Controls("vmix" & input_num & "_fadedown"), TextBox)
                    Dim gain As TextBox = CType(vmix_mix.Controls("vmix" & input_num & "_gain"), TextBox)

                    Dim comboboxinput As ComboBox = CType(vmix_mix.Controls("vmix" & input_num & "_ip"), ComboBox)
                    Dim panel_radiobutton As Panel = CType(vmix_mix.Controls("vmix" & input_num & "_panel"), Panel)
                    Dim radonn As RadioButton = CType(panel_radiobutton.Controls("vmix" & input_num & "_on"), RadioButton)
                    Dim radbutoff As RadioButton = CType(panel_radiobutton.Controls("vmix" & input_num & "_off"), RadioButton)


                    ' TIMEUP, TIMEDOWN and GAIN are copied as returned by get_lwrpval, without
                    ' quote stripping.
                    fadeup.Text = get_utils.get_lwrpval(hv, "TIMEUP")
                    fadedown.Text = get_utils.get_lwrpval(hv, "TIMEDOWN")
                    gain.Text = get_utils.get_lwrpval(hv, "GAIN")
                    ' The INPUT value is the device name of the input (device backups) or its
                    ' shown name (template export). With no match the combobox keeps its current
                    ' selection.
                    Dim matched_input As VmixInput = comboboxinput.Items.Cast(Of VmixInput).Where(Function(vinput) vinput.lwcpname = get_utils.get_lwrpval(hv, "INPUT") Or vinput.guiname = get_utils.get_lwrpval(hv, "INPUT")).FirstOrDefault
                    ' IndexOf gives -1 when there is no match. That value is never applied,
                    ' because the assignment is guarded by the match check.
                    Dim SelectedIndex As Int16 = comboboxinput.Items.IndexOf(matched_input)
                    If matched_input IsNot Nothing Then
                        comboboxinput.SelectedIndex = SelectedIndex
                    End If

                    ' Only a STATE of "on", in any casing, turns the input on. Any other or
                    ' missing value checks the off button.
                    If get_utils.get_lwrpval(hv, "STATE").ToLower = "on" Then
                        radonn.Checked = True
                    Else
                        radbutoff.Checked = True
                    End If

                ElseIf lwrparr(0).ToLower = "vmode" Then   '-------------------vmode---------------------------
                    ' The second token is the VMode name matched against column 2 of the VMode
                    ' grid. Every row with that name is updated.
                    Dim vmoden As String = lwrparr(1)

                    Dim tab = CType(ver_device.tabcontrol.Controls("VMode"), TabPage)
                    Dim v_modecontrols = CType(tab.Controls("v_mode"), v_mode)

                    Dim vmodegrid = v_modecontrols.DataGridView1

                    For Each vmoderow As DataGridViewRow In vmodegrid.Rows
                        If vmoderow.Cells(2).Value = vmoden Then 'File Name Variable (1.10 LWRP)
                            ' Cast requires all column 3 items to be VmodeAudioInput. A SELECTOR
                            ' with no matching lwcpname leaves the cell unchanged; a match stores
                            ' its guiname.
                            Dim group_item As VmodeAudioInput = CType(vmoderow.Cells(3), DataGridViewComboBoxCell).Items.Cast(Of VmodeAudioInput).Where(Function(vinput) vinput.lwcpname = get_utils.get_lwrpval(hv, "SELECTOR")).FirstOrDefault
                            If group_item IsNot Nothing Then
                                vmoderow.Cells(3).Value = group_item.guiname
                            End If
                            ' Column 7 follows the same rule for AUDIOMODE against VmodeAudioMode
                            ' items.
                            Dim group_mode As VmodeAudioMode = CType(vmoderow.Cells(7), DataGridViewComboBoxCell).Items.Cast(Of VmodeAudioMode).Where(Function(vmode) vmode.lwcpname = get_utils.get_lwrpval(hv, "AUDIOMODE")).FirstOrDefault
                            If group_mode IsNot Nothing Then
                                vmoderow.Cells(7).Value = group_mode.guiname
                            End If

                        End If
                    Next

                ElseIf lwrparr(0) = "MTR" Then ' meter subscription
                    ' PEEK is split on ":". peekvar(1) is read below, so a PEEK value without a
                    ' colon throws.
                    Dim peekvar() As String = Split(get_utils.get_lwrpval(hv, "PEEK"), ":")
                    ' IndexOf is 0-based and Mid is 1-based, so the start lands 4 characters past
                    ' "MTR", just after "MTR ". Six characters are taken from there. For example,
                    ' "MTR ICH 1 PEEK:…" gives "ICH 1 ", which splits into "ICH" and "1".
                    Dim tmphv As String = Mid(hv, (hv.IndexOf("MTR")) + 5, 6)
                    Dim lwrparrx() As String = Split(tmphv, " ")

                    ' The six-character window can cut a long number short, so the second part is
                    ' replaced with the full number get_num reads after the first token. With no
                    ' space inside the window, lwrparrx(1) does not exist and this line throws.
                    lwrparrx(1) = get_utils.get_num(hv, lwrparrx(0))

                    ' Only the first tab captioned "Meter Check" gets the row. If there is none,
                    ' the MTR command is silently dropped.
                    For Each tab As Control In ver_device.tabcontrol.Controls 'TabControl with all the meter subscription information
                        If tab.Text = "Meter Check" Then
                            Dim meter_panel = CType(tab.Controls(0), meters)
                            Dim gridview = CType(meter_panel.Controls(0), DataGridView)
                            ' The row holds the token pair such as "ICH 1", the two PEEK parts,
                            ' get_meteraudio(0) and the fixed values 0, 60000, 0, 60000.
                            gridview.Rows.Add(lwrparrx(0) & " " & lwrparrx(1), peekvar(0), peekvar(1), get_utils.get_meteraudio(0), 0, 60000, 0, 60000)
                            Exit For
                        End If
                    Next

                End If
            Next


            ' The GPI and GPO counts come from the VER text (VDM/VER, or config in a saved device
            ' config). A file with neither throws here and skips both the port rows and the
            ' template fallback.
            Dim ver As String = VerNode(xmlnode).InnerText
            ' Both counts stay as text from get_lwrpval and are converted with CInt only inside
            ' the inner Try below.
            Dim gpi_count = get_utils.get_lwrpval(ver, "NGPI")
            Dim gpo_count = get_utils.get_lwrpval(ver, "NGPO")

            ' This inner Try keeps a failure in GPIO row building, such as a missing gpo/gpi tab
            ' or a non-numeric count, from skipping the template fallback that follows.
            Try
                Dim gpoTab As gpopanel = CType(ver_device.tabcontrol.Controls("gpo").Controls(0), gpopanel)
                If gpoTab IsNot Nothing Then
                    Dim gridview = CType(gpoTab.Controls(0), DataGridView)
                    ' GPO rows are added only to an empty grid, so a second restore does not
                    ' repeat them.
                    If gridview.Rows.Count = 0 Then


                        If CInt(gpo_count) > 0 Then
                            ' "+ 1 - 1" cancels out, so the loop runs 1 to the count. For example,
                            ' NGPO 4 adds rows numbered 1 to 4.
                            For x = 1 To CInt(gpo_count) + 1 - 1 Step 1
                                ' Each GPO row has 13 cells: the port number, five "h"/"" pairs,
                                ' then two blanks.
                                gridview.Rows.Add(x.ToString, "h", "", "h", "", "h", "", "h", "", "h", "", "", "")
                            Next
                        End If

                    End If
                End If

                Dim gpiTab As gpipanel = CType(ver_device.tabcontrol.Controls("gpi").Controls(0), gpipanel)
                If gpiTab IsNot Nothing Then
                    Dim gridview = CType(gpiTab.Controls(0), DataGridView)

                    ' GPI rows are appended without checking existing rows, so each call adds
                    ' another set numbered 1 to NGPI.
                    If CInt(gpi_count) > 0 Then
                        For x = 1 To CInt(gpi_count) + 1 - 1 Step 1 'GPI
                            ' Each GPI row has 11 cells: the port number followed by five "h"/""
                            ' pairs.
                            gridview.Rows.Add(x.ToString, "h", "", "h", "", "h", "", "h", "", "h", "")
                        Next
                    End If

                End If
            Catch ex As Exception
                ' Reports the GPIO failure and carries on to the template check.
                MsgBox(ex.ToString)
            End Try


            ' Runs only when nothing above set ver_device.ver. The device type then picks a
            ' template under config_location.
            If ver_device.ver = "" Then

                ' For example, a device type T reads config_location\T\Template\T.xml. A missing
                ' file throws into the outer Catch.
                Dim input_file As String = config_location & "\" & ver_device.devicetype & "\Template\" & ver_device.devicetype & ".xml"
                Using str As New IO.StreamReader(input_file)
                    hv = str.ReadLine
                    ' Reads until ReadLine returns Nothing. Using closes the reader even if
                    ' parsing a line throws.
                    Do Until hv Is Nothing
                        ' Every line containing "<config>" overwrites the fields, so the last such
                        ' line in the template wins. The tags are stripped before parsing.
                        If hv.Contains("<config>") Then
                            hv = hv.Replace("<config>", "")
                            hv = hv.Replace("</config>", "")
                            ver_device.ver = hv
                            ver_device.devn = get_utils.get_lwrpquotes(hv, "DEVN")
                            ver_device.devn = ver_device.devn.Replace(ControlChars.Quote, "")
                            ver_device.nsrc = get_utils.get_lwrpval(hv, "NSRC")
                            If ver_device.nsrc.Contains("/") Then
                                ' An NSRC in "a/b" form keeps only the part after the first slash,
                                ' so "8/16" becomes "16".
                                ver_device.nsrc = Split(ver_device.nsrc, "/")(1)
                            End If
                            ver_device.ndst = get_utils.get_lwrpval(hv, "NDST")
                            ver_device.ngpi = get_utils.get_lwrpval(hv, "NGPI")
                            ver_device.ngpo = get_utils.get_lwrpval(hv & vbNewLine, "NGPO")

                            ver_device.product = get_utils.get_lwrpquotes(hv, "PRODUCT")

                            ver_device.model = get_utils.get_lwrpquotes(hv, "MODEL")


                        End If

                        hv = str.ReadLine
                    Loop
                End Using
            End If

        Catch ex As Exception
            ' Reports any failure from document loading, command parsing or the template read; the
            ' device is returned as filled so far.
            MsgBox(ex.ToString)
        End Try

        ' Returns the same Device object that was passed in, also after a caught exception.
        Return ver_device
    End Function

#End Region

End Class
