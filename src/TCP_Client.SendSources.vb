' Builds the device's full list of source definitions and sends it over the client's connection as
' text lines framed by BEGIN and END. SendSources reads the device's tab pages for plain sources,
' encoder streams, virtual mixer outputs, virtual mode outputs and console back-feeds. It turns
' each row or control group into one SRC line of space-separated KEY:value fields. Each section
' sits in its own Try block that discards errors, so a failing section ends early but later
' sections and the closing END are still sent. Option Compare Text makes the string comparisons
' below case-insensitive.
Option Compare Text

Imports System.Xml.Serialization
Imports System.Net

Imports System.ServiceProcess
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Text

Partial Public Class TCP_Client

    ''' <summary>
    ''' Sends one SRC line per configured source in a fixed section order: plain sources first, then
    ''' encoders when the device is an encoder, then mixer, mode and console sources when the device
    ''' has a virtual mixer.
    ''' </summary>
    Sub SendSources()
        Dim tabControl As TabControl = ver_device.tabcontrol
        Dim dg As DataGridView = Nothing

        ' Without the tab control nothing is sent at all, not even BEGIN, so this path never
        ' leaves the receiver with an unterminated block.
        If tabControl Is Nothing Then Exit Sub

        SendMessage("BEGIN" & vbCrLf)

        Try
            ' The grid is the first child of the first child of the tab page named "sources"; a
            ' missing page throws and skips this whole section.
            dg = tabControl.Controls("sources").Controls(0).Controls(0)
            For Each row As DataGridViewRow In dg.Rows
                If ver_device.config.encoder Then
                    ' Columns are read by position: 0 source number, 1 name, 2 enabled state, 3
                    ' Livewire channel converted to a multicast address, 4 channel count, 5 stream
                    ' type, 6 input gain.
                    SendMessage("SRC " & row.Cells(0).Value & " PSNM:" & Chr(34) & row.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(2).Value) &
                                                                                            " RTPA:" & Chr(34) & livewire_to_multicast(row.Cells(3).Value, "From Source") & Chr(34) &
                                                                                            " SHAB:0" &
                                                                                            " NCHN:" & get_channelcount_value(row.Cells(4).Value) &
                                                                                            " RTPP:" & get_streamtype_value(row.Cells(5).Value) &
                                                                                            " INGN:" & row.Cells(6).Value & " FASM:1" & " RTPB:0" &
                                                                                            " IO:" & Chr(34) & "lwcp://DEC#" & row.Cells(0).Value & ".LW_OUT" & Chr(34) & vbCrLf)
                Else
                    ' This shorter form omits SHAB, FASM, RTPB and IO, leaving the receiver's
                    ' defaults for those fields.
                    SendMessage("SRC " & row.Cells(0).Value & " PSNM:" & Chr(34) & row.Cells(1).Value & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(2).Value) &
                                                                                            " RTPA:" & Chr(34) & livewire_to_multicast(row.Cells(3).Value, "From Source") & Chr(34) &
                                                                                            " NCHN:" & get_channelcount_value(row.Cells(4).Value) &
                                                                                            " RTPP:" & get_streamtype_value(row.Cells(5).Value) &
                                                                                            " INGN:" & row.Cells(6).Value &
                                                                                            vbCrLf)
                End If
            Next
        Catch ex As Exception

        End Try


        If ver_device.config.encoder Then
            Dim ipaddress As String
            Try
                ' Each encoder row holds its number in column 0, its state in column 1 and up to
                ' eight stream addresses in columns 2 through 9.
                dg = tabControl.Controls("encoder").Controls(0).Controls(0)
                ipaddress = ""

                For Each row As DataGridViewRow In dg.Rows
                    ' Because of Option Compare Text, "enabled" or "ENABLED" also match; any other
                    ' state skips the whole row.
                    If row.Cells(1).Value = "Enabled" Then
                        ' Empty cells produce no line, and so do cells holding Nothing, which VB
                        ' compares as equal to an empty string.
                        If row.Cells(2).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(2).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            ' Column 2 is the first stream and is sent with the bare id ENC#n and
                            ' the name "Encoder" plus n. Columns 3 to 9 append the slot suffixes
                            ' B0, A1, B1, A2, B2, A3 and B3 to both the id and the IO path.
                            SendMessage("SRC ENC#" & row.Cells(0).Value & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".A0" & Chr(34) & vbCrLf)
                        End If
                        If row.Cells(3).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(3).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".B0" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "B0" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".B0" & Chr(34) & vbCrLf)
                        End If

                        If row.Cells(4).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(4).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".A1" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "A1" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".A1" & Chr(34) & vbCrLf)
                        End If
                        If row.Cells(5).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(5).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".B1" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "B1" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".B1" & Chr(34) & vbCrLf)
                        End If

                        If row.Cells(6).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(6).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".A2" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "A2" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".A2" & Chr(34) & vbCrLf)
                        End If
                        If row.Cells(7).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(7).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".B2" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "B2" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".B2" & Chr(34) & vbCrLf)
                        End If

                        If row.Cells(8).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(8).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".A3" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "A3" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".A3" & Chr(34) & vbCrLf)
                        End If
                        If row.Cells(9).Value <> "" And row.Cells(1).Value = "Enabled" Then
                            ipaddress = row.Cells(9).Value
                            ipaddress = ipaddress.Replace("udp://", "").Replace("mcast://", "").Replace("tcp://", "")
                            SendMessage("SRC ENC#" & row.Cells(0).Value & ".B3" & " PSNM:" & Chr(34) & "Encoder" & row.Cells(0).Value & "B3" & Chr(34) & " RTPE:" & get_enabled_value(row.Cells(1).Value) & " RTPA:" & Chr(34) & ipaddress & Chr(34) & " IO:" & Chr(34) & "lwcp://ENC#" & row.Cells(0).Value & ".B3" & Chr(34) & vbCrLf)
                        End If

                    End If

                Next
            Catch ex As Exception

            End Try

        End If

        If ver_device.config._hasVmix Then

            Try
                Dim vmixnum As Integer
                Dim vmix As List(Of v_mix)
                ' Each returned mixer control is named "vmix" followed by its number; removing
                ' "vmix" gives the number used both for the source base and in the IO path.
                vmix = get_utils.get_vmixers(tabControl)
                For Each vmixer In vmix
                    For vc = 1 To 5
                        ' With Option Strict off, adding the string (vc - 1) to the integer base
                        ' converts it back to a number, so a base of 500 gives sources 500 to 504
                        ' for the five faders.
                        vmixnum = get_utils.get_src_from_vmix(vmixer.Name.Replace("vmix", "")) + (vc - 1).ToString
                        ' Per-fader controls are found by name, such as "vmix3_outsrcnam" for
                        ' fader 3; a missing control makes the cast fail and ends the whole mixer
                        ' section.
                        Dim channelname As String = CType((vmixer.Controls("vmix" & vc.ToString & "_outsrcnam")), TextBox).Text
                        Dim channelstream As String = CType((vmixer.Controls("vmix" & vc.ToString & "_outsrcnum")), TextBox).Text
                        Dim streamtype As String = getSelectedComboItem(CType(vmixer.Controls("vmix" & vc.ToString & "_outsrctype"), ComboBox))
                        Dim vmixgain As String = CType((vmixer.Controls("vmix" & vc.ToString & "_gain")), TextBox).Text
                        ' Faders whose stream type is "disabled" send nothing; every other fader
                        ' is sent enabled, stereo, with its own gain, and its IO path names the
                        ' mixer and the fader number.
                        If streamtype.ToLower <> "disabled" Then SendMessage("SRC " & vmixnum & " PSNM:" & Chr(34) & channelname & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & livewire_to_multicast(channelstream, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & get_utils.get_streamtype_value(streamtype) & " INGN:" & vmixgain & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMIX.SUB#" & vmixer.Name.Replace("vmix", "") & ".FADER_OUT#" & vc.ToString & Chr(34) & vbCrLf)
                        vmixnum = vmixnum + 1

                    Next
                    ' The mixer's sub output gets its own source number from get_src_from_vmixsub
                    ' and is sent without a disabled check, with gain fixed at 0.
                    vmixnum = get_src_from_vmixsub(vmixer.Name.Replace("vmix", "")).ToString
                    Dim channelname1 As String = CType((vmixer.Controls("vmix_sub_name")), TextBox).Text
                    Dim channelstream1 As String = CType((vmixer.Controls("vmix_sub_srcnum")), TextBox).Text
                    Dim streamtype1 As String = getSelectedComboItem(CType(vmixer.Controls("vmix_sub_outsrctype"), ComboBox))
                    SendMessage("SRC " & vmixnum & " PSNM:" & Chr(34) & channelname1 & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & livewire_to_multicast(channelstream1, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & get_utils.get_streamtype_value(streamtype1) & " INGN:0" & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMIX.SUB#" & vmixer.Name.Replace("vmix", "") & ".SUB_OUT" & Chr(34) & vbCrLf)
                Next

            Catch ex As Exception

            End Try

            Try
                ' Mode grid columns are read by position: 0 source number, 2 mode number for the
                ' IO path, 8 name, 9 Livewire channel, 10 stream type. Every row is sent enabled
                ' and stereo.
                dg = tabControl.Controls("vmode").Controls(0).Controls(0)

                For Each row As DataGridViewRow In dg.Rows
                    SendMessage("SRC " & dg.Rows(row.Index).Cells(0).Value & " PSNM:" & Chr(34) & dg.Rows(row.Index).Cells(8).Value & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & livewire_to_multicast(dg.Rows(row.Index).Cells(9).Value, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & get_streamtype_value(dg.Rows(row.Index).Cells(10).Value) & " INGN:0" & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMODE#" & dg.Rows(row.Index).Cells(2).Value & ".OUT" & Chr(34) & vbCrLf)
                Next
            Catch ex As Exception

            End Try


            Try
                ' Console back-feeds are reached only when the device also has a virtual mixer,
                ' because this block sits inside the _hasVmix check.
                If ver_device.config.console Then
                    Dim console As console_page
                    console = tabControl.Controls("console").Controls(0)
                    Dim _sources As List(Of LivewireAdvertismentClient.Source) = get_utils.load_virtualdevicesources
                    For Each _strip As Control In console.Controls
                        ' Only fader_strip controls with BackFeed set produce a line; other
                        ' controls on the console page are passed over.
                        If TypeOf _strip Is fader_strip Then
                            With CType(_strip, fader_strip)
                                If .BackFeed Then
                                    ' The name comes from the virtual device source whose
                                    ' primarySourceId equals the fader number. If none matches,
                                    ' Find returns Nothing, reading sourceName throws, and the
                                    ' remaining strips are skipped.
                                    Dim _name As String = _sources.Find(Function(y) y.primarySourceId = .fadernum.Value).sourceName
                                    ' Back-feed sources are numbered 200 above the fader, so fader
                                    ' 3 becomes source 203. They use the "To Source" direction for
                                    ' the multicast address and a fixed stream type from "12", and
                                    ' carry no IO binding.
                                    SendMessage("SRC " & (.fadernum.Value + 200).ToString & " PSNM:" & Chr(34) & "To Source: " & _name & Chr(34) &
                                    " RTPE:1" &
                                    " RTPA:" & Chr(34) & get_utils.livewire_to_multicast(.livewirenum.Value.ToString, "To Source") & Chr(34) &
                                    " SHAB:0" &
                                    " NCHN:2" &
                                    " RTPP:" & get_utils.get_streamtype_value("12") &
                                    " INGN:0" &
                                    " FASM:1" &
                                    " RTPB:0" & vbCrLf)
                                End If
                            End With
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

        End If

        ' END is sent after every section has either run or failed, closing the block opened by
        ' BEGIN.
        SendMessage("END" & vbCrLf)


    End Sub


End Class
