Option Compare Text

Imports System.Text.RegularExpressions

''' <summary>
''' One virtual mixer ("Vmix n" page). Each of the five faders k has an input, sent as a DST
''' (vmixk_srcname, _srcnum, _instream), its settings (input selector _ip, _gain, _fadeup,
''' _fadedown, the _on/_off radios in _panel) and an output, sent as a SRC (_outsrcnam,
''' _outsrcnum, _outsrctype). Below them are the mixer's sub output and the device's main output,
''' which only mixer 1 shows. Controls are found by name from outside and saved by type, so every
''' name is unique and every type plain.
''' </summary>
Public Class v_mix

    Public ver_device As Device
    Public guid As String
    Public v_mix_num As Integer
    ''' <summary>
    ''' Stays False until the first Timer1 tick (2000 ms, enabled in the designer), so the page can
    ''' be filled without sending anything to the device's clients.
    ''' </summary>
    Public delay_start As Boolean = False

    Sub New(tab As TabPage, ip As String, ver_device As Device, num As Integer)
        Me.ver_device = ver_device
        v_mix_num = num
        guid = ver_device.guid

        InitializeComponent()

        ' A fader takes its Livewire input (EXTERNAL, the default of the device backups) or the
        ' sub output or Vmode output of one of the device's mixers.
        Dim mixers As Integer = If(ver_device.config.vmix = Device.vmix_type.engine, 16, 8)
        For k = 1 To 5
            Dim input As ComboBox = Controls("vmix" & k & "_ip")
            input.Items.Add(New VmixInput("EXTERNAL", "EXTERNAL"))
            For i = 1 To mixers
                input.Items.Add(New VmixInput("VMIX_SUB_" & i, "VMIX_SUB" & i.ToString("00")))
            Next
            For i = 1 To mixers
                input.Items.Add(New VmixInput("VMODE_" & i, "VMODE#" & i))
            Next
            input.SelectedIndex = 0
            CType(Controls("vmix" & k & "_instream"), ComboBox).SelectedItem = "From Source"
            CType(Controls("vmix" & k & "_outsrctype"), ComboBox).SelectedItem = "Disabled"
        Next
        vmix_sub_outsrctype.SelectedItem = "Disabled"
        vmixmain_outsrctype.SelectedItem = "Disabled"

        ' The main output (SRC 68) is only read from mixer 1.
        lbl_main.Visible = (num = 1)
        vmixmain_outsrcnam.Visible = (num = 1)
        vmixmain_outsrcnum.Visible = (num = 1)
        vmixmain_outsrctype.Visible = (num = 1)

        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' An edited fader output (name, number, stream type or gain) or sub output is sent to the
    ''' device's port-93 clients as its line in the SRC listing (TCP_Client.SendSources), which
    ''' leaves out disabled fader outputs.
    ''' </summary>
    Private Sub output_changed(sender As Object, e As EventArgs) Handles vmix1_outsrcnam.TextChanged, vmix1_outsrcnum.TextChanged, vmix1_outsrctype.SelectedIndexChanged, vmix1_gain.TextChanged,
            vmix2_outsrcnam.TextChanged, vmix2_outsrcnum.TextChanged, vmix2_outsrctype.SelectedIndexChanged, vmix2_gain.TextChanged,
            vmix3_outsrcnam.TextChanged, vmix3_outsrcnum.TextChanged, vmix3_outsrctype.SelectedIndexChanged, vmix3_gain.TextChanged,
            vmix4_outsrcnam.TextChanged, vmix4_outsrcnum.TextChanged, vmix4_outsrctype.SelectedIndexChanged, vmix4_gain.TextChanged,
            vmix5_outsrcnam.TextChanged, vmix5_outsrcnum.TextChanged, vmix5_outsrctype.SelectedIndexChanged, vmix5_gain.TextChanged,
            vmix_sub_name.TextChanged, vmix_sub_srcnum.TextChanged, vmix_sub_outsrctype.SelectedIndexChanged
        If Not delay_start OrElse strip_number(sender) Then Exit Sub
        Dim mix As String = v_mix_num.ToString
        ' "vmix3_gain" gives fader 3, the sub output's controls give "".
        Dim fader As String = sender.Name.Split("_")(0).Replace("vmix", "")
        Dim num, name, lw, streamtype, gain, io As String
        If fader = "" Then
            num = get_src_from_vmixsub(mix)
            name = vmix_sub_name.Text
            lw = vmix_sub_srcnum.Text
            streamtype = getSelectedComboItem(vmix_sub_outsrctype)
            gain = "0"
            io = ".SUB_OUT"
        Else
            num = get_src_from_vmix(mix) + CInt(fader) - 1
            name = Controls("vmix" & fader & "_outsrcnam").Text
            lw = Controls("vmix" & fader & "_outsrcnum").Text
            streamtype = getSelectedComboItem(Controls("vmix" & fader & "_outsrctype"))
            gain = Controls("vmix" & fader & "_gain").Text
            io = ".FADER_OUT#" & fader
            If streamtype = "disabled" Then Exit Sub
        End If
        TCP_Client.broadcastmessage("SRC " & num & " PSNM:" & Chr(34) & name & Chr(34) & " RTPE:1" & " RTPA:" & Chr(34) & livewire_to_multicast(lw, "From Source") & Chr(34) & " SHAB:0" & " NCHN:2" & " RTPP:" & get_streamtype_value(streamtype) & " INGN:" & gain & " FASM:1 RTPB:0" & " IO:" & Chr(34) & "lwcp://VMIX.SUB#" & mix & io & Chr(34) & vbCrLf, guid, subscriptiontype.src)
        advertise()
    End Sub

    ''' <summary>
    ''' An edited fader input is sent to the device's port-93 clients as its line in the DST
    ''' listing (TCP_Client.SendDestinations).
    ''' </summary>
    Private Sub input_changed(sender As Object, e As EventArgs) Handles vmix1_srcname.TextChanged, vmix1_srcnum.TextChanged, vmix1_instream.SelectedIndexChanged,
            vmix2_srcname.TextChanged, vmix2_srcnum.TextChanged, vmix2_instream.SelectedIndexChanged,
            vmix3_srcname.TextChanged, vmix3_srcnum.TextChanged, vmix3_instream.SelectedIndexChanged,
            vmix4_srcname.TextChanged, vmix4_srcnum.TextChanged, vmix4_instream.SelectedIndexChanged,
            vmix5_srcname.TextChanged, vmix5_srcnum.TextChanged, vmix5_instream.SelectedIndexChanged
        If Not delay_start OrElse strip_number(sender) Then Exit Sub
        Dim mix As String = v_mix_num.ToString
        Dim fader As String = sender.Name.Split("_")(0).Replace("vmix", "")
        Dim dst As Integer
        If ver_device.config.vmix = Device.vmix_type.engine Then
            dst = get_dst_from_vmix(mix) + CInt(fader) - 1
        Else
            dst = get_dst_from_vmixiport(mix) + CInt(fader) - 1
        End If
        Dim details As String = Controls("vmix" & fader & "_srcname").Text
        If details <> "" Then details = " <" & details & ">"
        TCP_Client.broadcastmessage("DST " & dst & " NAME:" & """VMIX " & mix & " in " & fader & """" & " INGN:0 ADDR:" & """" & livewire_to_multicast(Controls("vmix" & fader & "_srcnum").Text, getSelectedComboItem(Controls("vmix" & fader & "_instream"))) & details & """" & " NCHN:2 IO:" & """" & "lwcp://VMIX.SUB#" & mix & ".FADER_IN#" & fader & """" & vbNewLine, guid, subscriptiontype.dst)
        advertise()
    End Sub

    ''' <summary>
    ''' Keeps only the digits of a Livewire number box. Returns True when it changed the text, as
    ''' that raises the box's event again with the clean number.
    ''' </summary>
    Private Function strip_number(box As Control) As Boolean
        If Not box.Name.EndsWith("num") Then Return False
        Dim digits As String = Regex.Replace(box.Text, "[^\d]", "")
        If digits = box.Text Then Return False
        box.Text = digits
        Return True
    End Function

    ''' <summary>
    ''' Every advertiser of this device re-advertises in full, as after a grid edit.
    ''' </summary>
    Private Sub advertise()
        For Each item In MainForm.f.mcast_advd_list
            If item.ver_device.guid = ver_device.guid Then
                item.raisefullad(item)
            End If
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' One-shot: after the first tick, every later edit is sent.
        Timer1.Enabled = False
        delay_start = True
    End Sub

End Class
