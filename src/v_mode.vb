' Provides a grid editor for one device's VMode rows and turns each edit into text commands
' broadcast for that device. The constructor fills two combo columns with pairs of a display name
' and a command name: column 3 holds the audio input and column 7 the audio mode. It then docks
' the control into the given tab. An edit to either combo column sends an EVENT line through
' TCP_Client4010. An edit to any other column rebuilds a DST line and a SRC line from the whole
' row, sends them through TCP_Client, and refreshes the matching multicast advertisers. Nothing is
' sent until Timer1 ticks and sets delay_start. Option Compare Text makes the = string comparisons
' here case-insensitive, such as the "To Source" test and the guiname lookups.
Option Compare Text

''' <summary>
''' Each grid row is one VMode: column 0 is its source number, 1 its destination number and 2 its
''' VMode number. Columns 5 and 6 are the input channel and its direction, 8 to 10 the output name,
''' channel and stream type, and 3 and 7 the two combo settings.
''' </summary>
Public Class v_mode


    ''' <summary>
    ''' The device this control edits; its guid, config.vmix and dns are read here, and row
    ''' additions and removals are reported to it.
    ''' </summary>
    Public ver_device As Device
    ''' <summary>
    ''' Receives the constructor's num argument; nothing in this class reads it again.
    ''' </summary>
    Public v_mix_num As Integer

    ''' <summary>
    ''' Gate for DataGridView1_CellValueChanged: while False, every cell change, including those
    ''' made through SendDST, is ignored. Timer1_Tick is the only place here that sets it to True.
    ''' </summary>
    Public delay_start As Boolean = False
    Public ip As String
    ''' <summary>
    ''' Copied from ver_device at construction and passed with every broadcast, so all messages from
    ''' this control are tagged with the device's guid.
    ''' </summary>
    Public guid As String
    ''' <summary>
    ''' When True, only the DST/SRC broadcasts for non-combo columns are skipped. The combo EVENT
    ''' messages and the advertiser refresh still run.
    ''' </summary>
    Public disableHandles As Boolean = False

    ''' <summary>
    ''' The order matters. ver_device must be assigned before buildVmodeAudioInputs reads its
    ''' config. Both build methods must run after InitializeComponent, because DataGridView1 and its
    ''' columns only exist after that call.
    ''' </summary>
    Sub New(tab As TabPage, ip As String, ver_device As Device, num As Integer)
        Me.ip = ip
        Me.ver_device = ver_device
        v_mix_num = num
        guid = ver_device.guid


        InitializeComponent()

        ' Binds column 3 to the audio-input list; the list's length depends on
        ' ver_device.config.vmix, checked once here.
        buildVmodeAudioInputs()
        buildVmodeAudioMode()
        ' Add any initialization after the InitializeComponent() call.

        tab.Controls.Add(Me)

        ' The grid carries the device IP in its Tag, so code holding only the grid can find which
        ' device it belongs to.
        DataGridView1.Tag = ip
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Suppresses the grid's exception dialog only when the context equals exactly the combined
    ''' Formatting-and-PreferredSize flags. Any other context, such as a commit or a parse error,
    ''' keeps the default behaviour.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        If (e.Context = (DataGridViewDataErrorContexts.Formatting Or DataGridViewDataErrorContexts.PreferredSize)) Then
            e.ThrowException = False
        End If
    End Sub


    ''' <summary>
    ''' Binds combo column 7 to a fixed list of audio modes. Each entry pairs the name shown in the
    ''' grid (guiname) with the command name (lwcpname) that DataGridView1_CellValueChanged sends as
    ''' AUDIO_MODE.
    ''' </summary>
    Sub buildVmodeAudioMode()

        Dim audiolist As New BindingSource()
        ' The list is filled in code with New entries, so adding is allowed on the binding source.
        audiolist.AllowNew = True

        audiolist.Add(New VmodeAudioMode("Pass_stereo", "PASS_LR"))
        audiolist.Add(New VmodeAudioMode("Upmix_from_L", "UPMIX_L"))
        audiolist.Add(New VmodeAudioMode("Upmix_from_R", "UPMIX_R"))
        audiolist.Add(New VmodeAudioMode("Upmix_from_L+R", "UPMIX_SUMLR3"))
        audiolist.Add(New VmodeAudioMode("Upmix_from_stereo", "UPMIX_LRTO51"))
        audiolist.Add(New VmodeAudioMode("Downmix_from_5.1", "DOWNMIX_51TOLR"))
        audiolist.Add(New VmodeAudioMode("PASS_ALL", "PASS_8CH"))
        audiolist.Add(New VmodeAudioMode("Split_L_-6", "SPLIT_SUMLR6TOL"))
        audiolist.Add(New VmodeAudioMode("Split_R_-6", "SPLIT_SUMLR6TOR"))
        audiolist.Add(New VmodeAudioMode("Split_L_-3", "SPLIT_SUMLR3TOL"))
        audiolist.Add(New VmodeAudioMode("Split_R_-3", "SPLIT_SUMLR3TOR"))
        audiolist.Add(New VmodeAudioMode("Combine_L-L", "COMB_LL"))
        audiolist.Add(New VmodeAudioMode("Combine_L-R", "COMB_LR"))
        audiolist.Add(New VmodeAudioMode("Combine_R-L", "COMB_RL"))
        audiolist.Add(New VmodeAudioMode("Combine_R-R", "COMB_RR"))
        audiolist.Add(New VmodeAudioMode("Combine_LR-5.1", "COMB_LR51"))
        audiolist.Add(New VmodeAudioMode("Combine_5_1-LR", "COMB_51LR"))

        ' The implicit cast requires column 7 to be a DataGridViewComboBoxColumn; any other column
        ' type raises an InvalidCastException here.
        Dim cb As DataGridViewComboBoxColumn = DataGridView1.Columns(7)


        ' Both ValueMember and DisplayMember are guiname, so the cell stores the display name. The
        ' command name is looked up again by matching guiname each time the value changes.
        cb.DataPropertyName = "VmodeAudioMode"
        cb.DataSource = audiolist
        cb.ValueMember = "guiname"
        cb.DisplayMember = "guiname"


    End Sub

    ''' <summary>
    ''' Binds combo column 3 to the audio-input sources. Each entry pairs a display name with the
    ''' command name sent as IN_SELECT. The base list always appears; a second block is appended
    ''' only for the engine configuration.
    ''' </summary>
    Sub buildVmodeAudioInputs()

        Dim audiolist As New BindingSource()
        audiolist.AllowNew = True

        ' The first entry is the "None" choice, sent as NONE.
        audiolist.Add(New VmodeAudioInput("None", "NONE"))
        audiolist.Add(New VmodeAudioInput("EXTERNAL", "EXTERNAL"))
        audiolist.Add(New VmodeAudioInput("PREVIEW", "PREVIEW"))
        audiolist.Add(New VmodeAudioInput("CR_MONITOR_DIREC", "CR_MONITOR_DIREC"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_1", "VMIX_SUB01"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_2", "VMIX_SUB02"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_3", "VMIX_SUB03"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_4", "VMIX_SUB04"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_5", "VMIX_SUB05"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_6", "VMIX_SUB06"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_7", "VMIX_SUB07"))
        audiolist.Add(New VmodeAudioInput("VMIX_SUB_8", "VMIX_SUB08"))
        audiolist.Add(New VmodeAudioInput("VMIX_1_FADER_1", "VMIX.SUB#1.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_1_FADER_2", "VMIX.SUB#1.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_1_FADER_3", "VMIX.SUB#1.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_1_FADER_4", "VMIX.SUB#1.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_1_FADER_5", "VMIX.SUB#1.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_2_FADER_1", "VMIX.SUB#2.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_2_FADER_2", "VMIX.SUB#2.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_2_FADER_3", "VMIX.SUB#2.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_2_FADER_4", "VMIX.SUB#2.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_2_FADER_5", "VMIX.SUB#2.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_3_FADER_1", "VMIX.SUB#3.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_3_FADER_2", "VMIX.SUB#3.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_3_FADER_3", "VMIX.SUB#3.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_3_FADER_4", "VMIX.SUB#3.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_3_FADER_5", "VMIX.SUB#3.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_4_FADER_1", "VMIX.SUB#4.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_4_FADER_2", "VMIX.SUB#4.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_4_FADER_3", "VMIX.SUB#4.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_4_FADER_4", "VMIX.SUB#4.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_4_FADER_5", "VMIX.SUB#4.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_5_FADER_1", "VMIX.SUB#5.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_5_FADER_2", "VMIX.SUB#5.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_5_FADER_3", "VMIX.SUB#5.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_5_FADER_4", "VMIX.SUB#5.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_5_FADER_5", "VMIX.SUB#5.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_6_FADER_1", "VMIX.SUB#6.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_6_FADER_2", "VMIX.SUB#6.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_6_FADER_3", "VMIX.SUB#6.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_6_FADER_4", "VMIX.SUB#6.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_6_FADER_5", "VMIX.SUB#6.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_7_FADER_1", "VMIX.SUB#7.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_7_FADER_2", "VMIX.SUB#7.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_7_FADER_3", "VMIX.SUB#7.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_7_FADER_4", "VMIX.SUB#7.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_7_FADER_5", "VMIX.SUB#7.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_8_FADER_1", "VMIX.SUB#8.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMIX_8_FADER_2", "VMIX.SUB#8.FADER_OUT#2"))
        audiolist.Add(New VmodeAudioInput("VMIX_8_FADER_3", "VMIX.SUB#8.FADER_OUT#3"))
        audiolist.Add(New VmodeAudioInput("VMIX_8_FADER_4", "VMIX.SUB#8.FADER_OUT#4"))
        audiolist.Add(New VmodeAudioInput("VMIX_8_FADER_5", "VMIX.SUB#8.FADER_OUT#5"))
        audiolist.Add(New VmodeAudioInput("VMIX_9_FADER_1", "VMIX.SUB#9.FADER_OUT#1"))
        audiolist.Add(New VmodeAudioInput("VMODE_1", "VMODE#1"))
        audiolist.Add(New VmodeAudioInput("VMODE_2", "VMODE#2"))
        audiolist.Add(New VmodeAudioInput("VMODE_3", "VMODE#3"))
        audiolist.Add(New VmodeAudioInput("VMODE_4", "VMODE#4"))
        audiolist.Add(New VmodeAudioInput("VMODE_5", "VMODE#5"))
        audiolist.Add(New VmodeAudioInput("VMODE_6", "VMODE#6"))
        audiolist.Add(New VmodeAudioInput("VMODE_7", "VMODE#7"))
        audiolist.Add(New VmodeAudioInput("VMODE_8", "VMODE#8"))
        ' Only when the device's config.vmix equals Device.vmix_type.engine do the extra program,
        ' record, phone and aux entries appear. The same goes for subs 9 to 16, faders 2 to 5 of
        ' sub 9, faders for subs 10 to 16, and VModes 9 to 16. On other configurations a row
        ' holding one of these names fails the lookup in DataGridView1_CellValueChanged.
        If Device.vmix_type.engine = ver_device.config.vmix Then
            audiolist.Add(New VmodeAudioInput("PGM1", "PGM1"))
            audiolist.Add(New VmodeAudioInput("PGM1_PROC", "PGM1PROC"))
            audiolist.Add(New VmodeAudioInput("PGM2", "PGM2"))
            audiolist.Add(New VmodeAudioInput("PGM3", "PGM3"))
            audiolist.Add(New VmodeAudioInput("PGM4", "PGM4"))
            audiolist.Add(New VmodeAudioInput("RECORD", "RECORD"))
            audiolist.Add(New VmodeAudioInput("PHONE", "PHONE"))
            audiolist.Add(New VmodeAudioInput("AUX_SEND_A", "AUXA"))
            audiolist.Add(New VmodeAudioInput("AUX_SEND_B", "AUXB"))
            audiolist.Add(New VmodeAudioInput("AUX_SEND_C", "AUXC"))
            audiolist.Add(New VmodeAudioInput("AUX_SEND_D", "AUXD"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_9", "VMIX_SUB09"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_10", "VMIX_SUB10"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_11", "VMIX_SUB11"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_12", "VMIX_SUB12"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_13", "VMIX_SUB13"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_14", "VMIX_SUB14"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_15", "VMIX_SUB15"))
            audiolist.Add(New VmodeAudioInput("VMIX_SUB_16", "VMIX_SUB16"))
            audiolist.Add(New VmodeAudioInput("VMIX_9_FADER_2", "VMIX.SUB#9.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_9_FADER_3", "VMIX.SUB#9.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_9_FADER_4", "VMIX.SUB#9.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_9_FADER_5", "VMIX.SUB#9.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_10_FADER_1", "VMIX.SUB#10.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_10_FADER_2", "VMIX.SUB#10.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_10_FADER_3", "VMIX.SUB#10.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_10_FADER_4", "VMIX.SUB#10.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_10_FADER_5", "VMIX.SUB#10.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_11_FADER_1", "VMIX.SUB#11.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_11_FADER_2", "VMIX.SUB#11.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_11_FADER_3", "VMIX.SUB#11.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_11_FADER_4", "VMIX.SUB#11.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_11_FADER_5", "VMIX.SUB#11.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_12_FADER_1", "VMIX.SUB#12.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_12_FADER_2", "VMIX.SUB#12.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_12_FADER_3", "VMIX.SUB#12.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_12_FADER_4", "VMIX.SUB#12.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_12_FADER_5", "VMIX.SUB#12.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_13_FADER_1", "VMIX.SUB#13.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_13_FADER_2", "VMIX.SUB#13.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_13_FADER_3", "VMIX.SUB#13.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_13_FADER_4", "VMIX.SUB#13.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_13_FADER_5", "VMIX.SUB#13.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_14_FADER_1", "VMIX.SUB#14.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_14_FADER_2", "VMIX.SUB#14.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_14_FADER_3", "VMIX.SUB#14.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_14_FADER_4", "VMIX.SUB#14.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_14_FADER_5", "VMIX.SUB#14.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_15_FADER_1", "VMIX.SUB#15.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_15_FADER_2", "VMIX.SUB#15.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_15_FADER_3", "VMIX.SUB#15.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_15_FADER_4", "VMIX.SUB#15.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_15_FADER_5", "VMIX.SUB#15.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMIX_16_FADER_1", "VMIX.SUB#16.FADER_OUT#1"))
            audiolist.Add(New VmodeAudioInput("VMIX_16_FADER_2", "VMIX.SUB#16.FADER_OUT#2"))
            audiolist.Add(New VmodeAudioInput("VMIX_16_FADER_3", "VMIX.SUB#16.FADER_OUT#3"))
            audiolist.Add(New VmodeAudioInput("VMIX_16_FADER_4", "VMIX.SUB#16.FADER_OUT#4"))
            audiolist.Add(New VmodeAudioInput("VMIX_16_FADER_5", "VMIX.SUB#16.FADER_OUT#5"))
            audiolist.Add(New VmodeAudioInput("VMODE_9", "VMODE#9"))
            audiolist.Add(New VmodeAudioInput("VMODE_10", "VMODE#10"))
            audiolist.Add(New VmodeAudioInput("VMODE_11", "VMODE#11"))
            audiolist.Add(New VmodeAudioInput("VMODE_12", "VMODE#12"))
            audiolist.Add(New VmodeAudioInput("VMODE_13", "VMODE#13"))
            audiolist.Add(New VmodeAudioInput("VMODE_14", "VMODE#14"))
            audiolist.Add(New VmodeAudioInput("VMODE_15", "VMODE#15"))
            audiolist.Add(New VmodeAudioInput("VMODE_16", "VMODE#16"))
        End If
        ' Same cast rule as the audio-mode column: column 3 must be a combo column.
        Dim cb As DataGridViewComboBoxColumn = DataGridView1.Columns(3)


        cb.DataPropertyName = "VmodeAudioInput"
        cb.DataSource = audiolist
        cb.ValueMember = "guiname"
        cb.DisplayMember = "guiname"


    End Sub

    ''' <summary>
    ''' Shows the channel's multicast address as a tooltip instead of changing the displayed text.
    ''' For column 5 the direction comes from column 6 of the same row; for column 9 it is always
    ''' "From Source".
    ''' </summary>
    Sub dataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        If e.ColumnIndex = 5 AndAlso e.Value IsNot Nothing Then
            Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' A direct comparison with "To Source", case-insensitive under Option Compare Text.
            ' Any other value, including an empty column 6, falls to the "From Source" branch.
            If DataGridView1.Rows(e.RowIndex).Cells(6).Value = "To Source" Then

                cell.ToolTipText = "TO SRC: " & livewire_to_multicast(cell.Value, "To Source")

            Else
                cell.ToolTipText = "SRC: " & livewire_to_multicast(cell.Value, "From Source")
            End If
        ElseIf e.ColumnIndex = 9 AndAlso e.Value IsNot Nothing Then
            Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            cell.ToolTipText = "SRC: " & livewire_to_multicast(cell.Value, "From Source")
        End If
    End Sub

    ''' <summary>
    ''' Lets other code replay a cell change as if the user had edited it. A dummy sender is used
    ''' because the handler only reads e. The call still does nothing while delay_start is False or
    ''' row is -1.
    ''' </summary>
    Sub SendDST(col As Integer, row As Integer)
        DataGridView1_CellValueChanged(New Object, New DataGridViewCellEventArgs(col, row))
    End Sub

    ''' <summary>
    ''' Routes a cell change by column. Column 3 sends IN_SELECT and column 7 sends AUDIO_MODE for
    ''' the row's VMode number. Every other column resends the whole row as a DST and a SRC
    ''' definition.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Not delay_start Then Exit Sub
        ' RowIndex -1 is the header row, which holds no VMode data.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = 3 Then
                Dim cell As DataGridViewComboBoxCell = DataGridView1.Rows(e.RowIndex).Cells(3)


                ' Finds the list entry whose guiname equals the cell's text and sends its lwcpname
                ' in quotes. For example, a row with VMode 3 and "VMIX_1_FADER_2" sends EVENT
                ' VMODE#3 IN_SELECT="VMIX.SUB#1.FADER_OUT#2". First throws if no entry matches,
                ' for example on an empty cell.
                TCP_Client4010.broadcastmessage("EVENT VMODE#" & DataGridView1.Rows(e.RowIndex).Cells(2).Value & " IN_SELECT=" & Chr(34) & (From x As VmodeAudioInput In CType(cell.DataSource, BindingSource).List Where x.guiname = DataGridView1.Rows(e.RowIndex).Cells(3).Value).First.lwcpname & Chr(34) & vbCrLf, guid)
            ElseIf e.ColumnIndex = 7 Then
                Dim cell As DataGridViewComboBoxCell = DataGridView1.Rows(e.RowIndex).Cells(7)
                ' Same lookup for the audio mode, but the value is sent without quotes. For
                ' example, "Upmix_from_L" on VMode 2 sends EVENT VMODE#2 AUDIO_MODE=UPMIX_L.
                TCP_Client4010.broadcastmessage("EVENT VMODE#" & DataGridView1.Rows(e.RowIndex).Cells(2).Value & " AUDIO_MODE=" & (From x As VmodeAudioMode In CType(cell.DataSource, BindingSource).List Where x.guiname = DataGridView1.Rows(e.RowIndex).Cells(7).Value).First.lwcpname & vbCrLf, guid)
            Else

                ' Every column's value is read on each change, so one edit always resends the full
                ' DST and SRC definitions built from the current row.
                Dim srcnum As String = DataGridView1.Rows(e.RowIndex).Cells(0).Value
                Dim dstnum As String = DataGridView1.Rows(e.RowIndex).Cells(1).Value
                Dim name As String = DataGridView1.Rows(e.RowIndex).Cells(4).Value
                Dim mcast As String = DataGridView1.Rows(e.RowIndex).Cells(5).Value
                Dim vmode_num As String = DataGridView1.Rows(e.RowIndex).Cells(2).Value
                Dim outputname As String = DataGridView1.Rows(e.RowIndex).Cells(8).Value
                Dim streamtype As String = DataGridView1.Rows(e.RowIndex).Cells(6).Value
                Dim outmcast As String = DataGridView1.Rows(e.RowIndex).Cells(9).Value
                Dim outstreamtype As String = DataGridView1.Rows(e.RowIndex).Cells(10).Value

                ' Keeps only the digits of the channel text, e.g. "Ch 4005" becomes "4005". A cell
                ' left as Nothing is treated as an empty channel.
                mcast = System.Text.RegularExpressions.Regex.Replace(If(mcast, ""), "[^\d]", "")
                ' Same digit extraction for the output channel in column 9.
                outmcast = System.Text.RegularExpressions.Regex.Replace(If(outmcast, ""), "[^\d]", "")
                ' Removes double quotes, CR and LF from the output name. The name is wrapped in
                ' quotes as PSNM, and the message ends with CRLF.
                outputname = Replace(Replace(Replace(outputname, Chr(34), ""), vbCr, ""), vbLf, "")

                If Not disableHandles Then
                    TCP_Client.broadcastmessage("DST " & dstnum & " NAME:" & Chr(34) & "VMode " & vmode_num & Chr(34) & " INGN:" & 0 & " ADDR:" & Chr(34) & livewire_to_multicast(mcast, streamtype) & Chr(34) & " NCHN:" & "2" & " IO:" & Chr(34) & "lwcp://VMODE#" & vmode_num & ".IN" & Chr(34) & vbCrLf, guid, subscriptiontype.dst)
                    TCP_Client.broadcastmessage("SRC " & srcnum & " PSNM:" & Chr(34) & outputname & Chr(34) & " RTPE:" & "1" & " RTPA:" & Chr(34) & livewire_to_multicast(outmcast, "From Source") & Chr(34) & " SHAB:" & 0 & " NCHN:" & "2" & " RTPP:" & get_streamtype_value(outstreamtype) & " INGN:" & 0 & " FASM:" & "1" & " RTPB:" & 0 & " IO:" & Chr(34) & "lwcp://VMODE#" & vmode_num & ".OUT" & Chr(34) & vbCrLf, guid, subscriptiontype.src)
                End If

                ' Each advertiser entry for this device gets raisefullad, even when disableHandles
                ' skipped the broadcasts above.
                For Each item In MainForm.f.mcast_advd_list
                    If item.ver_device.guid = ver_device.guid Then
                        item.raisefullad(item)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' On a right click, when the first selected cell is in channel column 5 or 9, opens
    ''' cell_increment seeded with that cell's value. Only SelectedCells(0) is tested, not the rest
    ''' of the selection.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(sender As DataGridView, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = MouseButtons.Right Then
            If sender.SelectedCells.Count > 0 Then
                If sender.SelectedCells(0).ColumnIndex = 5 Or sender.SelectedCells(0).ColumnIndex = 9 Then
                    Dim dialog As New cell_increment(sender.SelectedCells(0).Value)
                    If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        Dim val As Integer = dialog.value
                        Select Case dialog.mode
                            Case "Increment Selection"
                                If sender.SelectedCells.Count > 0 Then
                                    Dim c As Integer
                                    ' Walks the selection from its last index down to 0, giving
                                    ' each cell the next number. For example, with three cells and
                                    ' a start of 4005, SelectedCells(2) gets 4005, (1) gets 4006
                                    ' and (0) gets 4007. Each assignment raises CellValueChanged,
                                    ' so each changed row is resent.
                                    For c = sender.SelectedCells.Count - 1 To 0 Step -1
                                        sender.SelectedCells(c).Value = val
                                        val = val + 1
                                    Next

                                End If
                            Case "Increment Below This Cell"
                            Case "Increment Above This Cell"

                        End Select
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking the input channel column opens a source picker and writes the chosen source
    ''' number into column 5. That write goes through DataGridView1_CellValueChanged.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex = 5 Then
            ' In virtual-source mode the dialog gets no source list or device. Only column 5 is
            ' set; the direction in column 6 is left unchanged.
            If MainForm.f.usevirtualsources Then
                Dim dialog As New source_dialog(Nothing, "", Nothing, Nothing)
                If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    sender.Rows(e.RowIndex).Cells(5).Value = dialog.source_num
                End If
            Else
                ' Otherwise the dialog lists the Sources of the first advertiser entry for this
                ' device. Exit For stops after that entry. If no entry matches, nothing opens.
                For Each item In MainForm.f.mcast_advd_list
                    If item.ver_device.guid = ver_device.guid Then

                        Dim dialog As New source_dialog(item.Sources, "Sources Found By " & ver_device.dns, ver_device, Nothing)
                        If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                            sender.Rows(e.RowIndex).Cells(5).Value = dialog.source_num
                            ' backfeed picks the direction text that CellFormatting and the DST
                            ' address use. Setting column 6 raises a second change, so the row is
                            ' sent again with the new direction.
                            If dialog.backfeed Then
                                sender.Rows(e.RowIndex).Cells(6).Value = "To Source"
                            Else
                                sender.Rows(e.RowIndex).Cells(6).Value = "From Source"
                            End If

                        End If
                        Exit For
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts once: the timer disables itself before opening the delay_start gate, so any values
    ''' placed in the grid before the first tick are never broadcast.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        delay_start = True

    End Sub

    ''' <summary>
    ''' Each row holds both a source number and a destination number, so the count of added rows is
    ''' passed to both the device's source and destination sides.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ver_device.addSrc(e.RowCount)
        ver_device.addDst(e.RowCount)
    End Sub

    ''' <summary>
    ''' Mirrors DataGridView1_RowsAdded: the count of removed rows is passed to both removal calls
    ''' on the device.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ver_device.RemoveSrc(e.RowCount)
        ver_device.RemoveDst(e.RowCount)
    End Sub

End Class
