' Runs a string-driven state machine, kept in the state field, that a 500 ms flash timer advances.
' Build counts a progress bar up to a configured limit and then enters "delayon", exit counts it
' back down to "delayoff", dump restarts the count, and bypass freezes everything. Button clicks
' go through setmode, and incoming pin commands go through process_gpo_message and gpo_control;
' both change the same state and the same colours. Lamp changes go through build_gpi_message,
' which uses per-pin combo boxes to map lamp names onto cells of the gpi grid. The affected grid
' rows are then broadcast with TCP_Client.SendGPICellBroadcast, but only for ports where
' check_gpi_port finds a set cell. Option Compare Text makes every string comparison here
' case-insensitive, including the Select Case on state and command and the "H"/"L" checks.
Option Compare Text
Public Class PDM
    Public delay_timer As New Timer
    ''' <summary>
    ''' Drives the whole state machine: each tick is one progress step and one flash phase for the
    ''' blinking buttons and lamps.
    ''' </summary>
    Public flash_button_timer As New Timer
    ''' <summary>
    ''' Target progress value counted in half-second ticks, so it is twice NumericUpDown1's value;
    ''' for example, 10 gives 20 ticks, which is 10 s. The constructor replaces the default of 10.
    ''' </summary>
    Public delay_time As Integer = 10
    Public ver_device As Device
    ''' <summary>
    ''' Rows are ports 0 to 3, and the odd cells 1, 3, 5, 7 and 9 hold the levels for pins 1 to 5.
    ''' </summary>
    Public gpi As DataGridView
    Public gpo As DataGridView
    Public ip As String
    ''' <summary>
    ''' Takes the values "delayoff", "building", "delayon", "exiting" and "bypass"; every test
    ''' against it ignores case.
    ''' </summary>
    Public state As String = "delayoff"
    ''' <summary>
    ''' These fields are declared without a type, so each is an Object holding a Color; the tick
    ''' compares the cough pair against BackColor to find the current flash phase.
    ''' </summary>
    Private dump_off_colour = System.Drawing.Color.FromArgb(192, 0, 0)
    Private dump_on_colour = System.Drawing.Color.FromArgb(255, 128, 128)
    Private cough_off_colour = System.Drawing.Color.FromArgb(128, 128, 255)
    Private cough_on_colour = System.Drawing.Color.FromArgb(192, 192, 255)
    Private exit_off_colour = System.Drawing.Color.FromArgb(192, 192, 0)
    Private exit_on_colour = System.Drawing.Color.FromArgb(255, 255, 128)
    Private build_off_colour = System.Drawing.Color.FromArgb(0, 192, 0)
    Private build_on_colour = System.Drawing.Color.FromArgb(128, 255, 128)
    ''' <summary>
    ''' Six slots per port, all filled with "h" by the constructor; build_gpi_message writes only
    ''' slots 1 to 5, by pin number, so slot 0 keeps its initial value.
    ''' </summary>
    Public port1(5) As String
    Public port2(5) As String
    Public port3(5) As String
    Public port4(5) As String

    Private bypass_off_colour = System.Drawing.Color.Gray
    Private bypass_on_colour = System.Drawing.Color.FromArgb(244, 244, 244)


    ''' <summary>
    ''' The tab receives Panel1, and the device supplies the gpi and gpo grids; InitializeComponent
    ''' must run before any designer control is touched.
    ''' </summary>
    Public Sub New(ByVal tab As TabPage, ByVal ip As String, ByVal ver_device As Device)
        Dim x As Integer

        Me.ip = ip
        Me.ver_device = ver_device

        ' Expects the device's tab control to hold tabs named "gpi" and "gpo", with the grid as
        ' the first child of each tab's first child.
        gpi = ver_device.tabcontrol.Controls("gpi").Controls(0).Controls(0)
        gpo = ver_device.tabcontrol.Controls("gpo").Controls(0).Controls(0)

        For x = 0 To 5
            Me.port1(x) = "h"
            Me.port2(x) = "h"
            Me.port3(x) = "h"
            Me.port4(x) = "h"
        Next

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler buildbutton.Click, AddressOf Button_Click
        AddHandler exitbutton.Click, AddressOf Button_Click
        AddHandler coughbutton.Click, AddressOf Button_Click
        AddHandler dumpbutton.Click, AddressOf Button_Click
        AddHandler bypassbutton.Click, AddressOf Button_Click

        ' The bypass button gets no MouseDown or MouseUp handlers, so it never carries a held flag
        ' in Tag.
        AddHandler buildbutton.MouseDown, AddressOf button_down
        AddHandler exitbutton.MouseDown, AddressOf button_down
        AddHandler coughbutton.MouseDown, AddressOf button_down
        AddHandler dumpbutton.MouseDown, AddressOf button_down

        AddHandler buildbutton.MouseUp, AddressOf button_up
        AddHandler exitbutton.MouseUp, AddressOf button_up
        AddHandler coughbutton.MouseUp, AddressOf button_up
        AddHandler dumpbutton.MouseUp, AddressOf button_up


        ' A 500 ms period is why delay values are doubled: two ticks make one second of the
        ' configured delay.
        flash_button_timer.Interval = 500
        flash_button_timer.Enabled = True
        AddHandler flash_button_timer.Tick, AddressOf button_flash_timer_Tick

        ' Read after InitializeComponent so the value set in the designer is used.
        delay_time = NumericUpDown1.Value * 2
        ProgressBar1.Maximum = NumericUpDown1.Value * 2
        tab.Controls.Add(Panel1)
        Panel1.Dock = DockStyle.Fill
        ' Selects the first item in all 40 mapping combos (4 ports by 5 pins, gpo and gpi); every
        ' combo must exist and hold at least one item, or the cast or the index fails.
        Dim p As Integer = 1
        While p <= 4
            Dim pin As Integer = 1
            While pin <= 5
                CType(Panel1.Controls("port" + p.ToString + "_gpo_pin" + pin.ToString), ComboBox).SelectedIndex = 0
                CType(Panel1.Controls("port" + p.ToString + "_gpi_pin" + pin.ToString), ComboBox).SelectedIndex = 0
                pin += 1
            End While
            p += 1
        End While
    End Sub

    ''' <summary>
    ''' Shared click handler for all five buttons; while in bypass, every click except the bypass
    ''' button's own is ignored.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As Button = CType(sender, Button)
        ' This parses as (state = "bypass") = False, that is, "not in bypass".
        If state = "bypass" = False Then
            setmode(button)
        Else
            If button.Name = "bypassbutton" = True Then
                setmode(button)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tag is used as a held flag stored as the string "True"; later it is compared with Boolean
    ''' True through late binding.
    ''' </summary>
    Private Sub button_down(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As Button = CType(sender, Button)
        button.Tag = "True"
        set_button_colour(button, True)
    End Sub

    ''' <summary>
    ''' Releasing a button clears the held flag and shows the off colour.
    ''' </summary>
    Private Sub button_up(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As Button = CType(sender, Button)
        button.Tag = "False"
        set_button_colour(button, False)
        ' The cough lamp flashes only while held, so releasing the button puts it out.
        If button Is coughbutton Then build_gpi_message("CoughLamp", "H", True)
    End Sub


    ''' <summary>
    ''' One step of the state machine; it runs every 500 ms for as long as the instance lives.
    ''' </summary>
    Private Sub button_flash_timer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' The timer is stopped while this tick works and restarted at the end, so the next tick
        ' starts at least 500 ms after this one finishes.
        flash_button_timer.Stop()
        Dim send = False
        Select Case state
            Case "building"
                topline.Text = "B U I L D I N G . . . "
                ' Here Tag is the flash phase: True gives the off colour and "H", False gives the
                ' on colour and "L". It flips every tick, so the lamp completes one cycle per
                ' second.
                If buildbutton.Tag = True Then
                    set_button_colour(buildbutton, False)
                    buildbutton.Tag = False
                    build_gpi_message("BuildLamp", "H")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "h")
                    send = True
                Else
                    set_button_colour(buildbutton, True)
                    buildbutton.Tag = True
                    build_gpi_message("BuildLamp", "L")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "h")
                    send = True
                End If
                ' Trace: a delay of 10 gives delay_time 20, and Value climbs by 1 per tick from
                ' its current value. The tick that finds 20 switches to delayon instead of
                ' incrementing. The inner state test always passes in this branch.
                If ProgressBar1.Value = delay_time Then
                    If state <> "delayon" Then
                        build_gpi_message("DumpLamp", "L")
                        build_gpi_message("DelaySafe", "L")
                        build_gpi_message("BuildLamp", "h")
                        build_gpi_message("ExitLamp", "h")

                        ' In delayon the tick falls into the empty case below, so the full bar and
                        ' lamps hold until exit, dump or bypass.
                        state = "delayon"
                        set_button_colour(dumpbutton, True)
                        topline.Text = "D E L A Y  O N"
                        set_button_colour(exitbutton, False)
                        set_button_colour(buildbutton, False)
                        dumpbutton.Tag = False
                        buildbutton.Tag = False
                    End If
                Else
                    ProgressBar1.Value = ProgressBar1.Value + 1
                End If
            Case "exiting"
                ' Same alternating pattern as building, applied to the exit button and ExitLamp.
                If exitbutton.Tag = True Then
                    set_button_colour(exitbutton, False)
                    exitbutton.Tag = False
                    build_gpi_message("BuildLamp", "h")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "H")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                Else
                    set_button_colour(exitbutton, True)
                    exitbutton.Tag = True
                    build_gpi_message("BuildLamp", "h")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "L")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                End If
                ' True only when Value is 0. Counting down one per tick, an exit from a full bar
                ' of 20 takes 20 ticks (10 s); an exit started partway counts down from the
                ' current value.
                If (ProgressBar1.Value * 2) = 0 Then
                    If state <> "delayoff" Then

                        build_gpi_message("BuildLamp", "h")
                        build_gpi_message("DumpLamp", "h")
                        build_gpi_message("ExitLamp", "H")
                        build_gpi_message("DelaySafe", "h")

                        state = "delayoff"
                        set_button_colour(dumpbutton, False)
                        topline.Text = "D E L A Y  O F F"
                        set_button_colour(exitbutton, False)
                        set_button_colour(buildbutton, False)
                        set_button_colour(exitbutton, False)
                        dumpbutton.Tag = False
                        buildbutton.Tag = False
                        exitbutton.Tag = False
                        send = True

                    End If
                Else
                    ProgressBar1.Value = ProgressBar1.Value - 1
                End If

            ' These states do no counting or flashing; the cough step below still runs.
            Case "coughbutton", "delayon", "delayoff", "bypass"
        End Select
        ' The cough button flashes only while held (Tag set by button_down) and not in bypass; the
        ' current BackColor decides which way it flips, and the lamp gets "L" while the colour is
        ' on.
        If (coughbutton.Tag = True) And state <> "bypass" Then
            If coughbutton.BackColor = cough_on_colour Then
                set_button_colour(coughbutton, False)
                send = True
                build_gpi_message("CoughLamp", "H")

            Else
                set_button_colour(coughbutton, True)
                send = True
                build_gpi_message("CoughLamp", "L")
            End If
        End If
        ' Broadcasting after every lamp update sends each port's row once with its final values;
        ' ports where check_gpi_port finds no set cell are skipped.
        If send Then
            If check_gpi_port(0) Then TCP_Client.SendGPICellBroadcast(0, ver_device)
            If check_gpi_port(1) Then TCP_Client.SendGPICellBroadcast(1, ver_device)
            If check_gpi_port(2) Then TCP_Client.SendGPICellBroadcast(2, ver_device)
            If check_gpi_port(3) Then TCP_Client.SendGPICellBroadcast(3, ver_device)
        End If

        flash_button_timer.Start()
    End Sub

    ''' <summary>
    ''' Maps a button name and an on/off flag to its colour pair. The bypass button always takes the
    ''' else branch, and so does any button while in bypass.
    ''' </summary>
    Private Sub set_button_colour(ByVal button As Button, ByVal mode As Boolean)


        ' While in bypass, requests for the four other buttons do nothing.
        If state <> "bypass" And button.Name <> "bypassbutton" Then
            Select Case button.Name
                Case "buildbutton"
                    If mode = True Then
                        button.BackColor = build_on_colour
                    Else
                        button.BackColor = build_off_colour
                    End If
                Case "exitbutton"
                    If mode = True Then
                        button.BackColor = exit_on_colour
                    Else
                        button.BackColor = exit_off_colour
                    End If
                Case "dumpbutton"
                    If mode = True Then
                        button.BackColor = dump_on_colour
                    Else
                        button.BackColor = dump_off_colour
                    End If
                Case "coughbutton"
                    If mode = True Then
                        button.BackColor = cough_on_colour
                    Else
                        button.BackColor = cough_off_colour
                    End If
            End Select
        Else
            Select Case button.Name
                Case "bypassbutton"
                    ' Bypass on forces the other three buttons to their off colours directly,
                    ' because set_button_colour ignores them once state is "bypass".
                    If mode = True Then
                        button.BackColor = bypass_on_colour
                        buildbutton.BackColor = build_off_colour
                        dumpbutton.BackColor = dump_off_colour
                        exitbutton.BackColor = exit_off_colour
                        dumpbutton.BackColor = dump_off_colour
                    Else
                        button.BackColor = bypass_off_colour
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies a click to the state, then broadcasts only if some lamp changed.
    ''' </summary>
    Private Sub setmode(ByVal button As Button)
        Dim send As Boolean = False
        Select Case button.Name
            ' The progress bar is not reset, so building after a partial exit resumes from the
            ' current value; for example, 8 of 20 needs 12 more ticks (6 s).
            Case "buildbutton"
                state = "building"
                topline.Text = "B U I L D I N G  . . ."
            Case "exitbutton"
                state = "exiting"
                topline.Text = "E X I T I N G . . ."
                set_button_colour(buildbutton, False)
                buildbutton.Tag = False
            ' Dump always empties the bar. From delayoff nothing else changes; from any other
            ' state the dump and safe lamps drop to "h" and building restarts from zero. The "D E
            ' L A Y  O F F" text lasts until the next tick rewrites it.
            Case "dumpbutton"
                set_button_colour(dumpbutton, False)
                set_button_colour(exitbutton, False)
                set_button_colour(buildbutton, False)
                dumpbutton.Tag = False
                buildbutton.Tag = False
                exitbutton.Tag = False
                ProgressBar1.Value = 0
                If state = "delayoff" Then
                    state = "delayoff"
                Else
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                    state = "building"
                End If

                topline.Text = "D E L A Y  O F F"
            Case "bypassbutton"
                ' Entering bypass sets state first so the colour calls take the bypass branch, and
                ' it empties the bar. Leaving bypass always lands in delayoff and sends no lamp
                ' messages.
                If state <> "bypass" Then
                    state = "bypass"
                    set_button_colour(button, True)
                    topline.Text = "B Y P A S S  O N"
                    ProgressBar1.Value = 0
                    build_gpi_message("BuildLamp", "h")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "h")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                    set_button_colour(buildbutton, False)
                    set_button_colour(dumpbutton, False)
                    set_button_colour(exitbutton, False)
                    set_button_colour(dumpbutton, False)
                    dumpbutton.Tag = False
                    dumpbutton.Tag = False
                    buildbutton.Tag = False
                    exitbutton.Tag = False
                Else
                    state = "delayoff"
                    set_button_colour(button, False)
                    topline.Text = "D E L A Y  O F F"
                End If
        End Select
        If send Then
            If check_gpi_port(0) Then TCP_Client.SendGPICellBroadcast(0, ver_device)
            If check_gpi_port(1) Then TCP_Client.SendGPICellBroadcast(1, ver_device)
            If check_gpi_port(2) Then TCP_Client.SendGPICellBroadcast(2, ver_device)
            If check_gpi_port(3) Then TCP_Client.SendGPICellBroadcast(3, ver_device)

        End If
    End Sub

    ''' <summary>
    ''' Scans all 20 gpo mapping combos. Each one whose selected item equals lamp (ignoring case)
    ''' gets level written to gpi row p-1 and to portN(pin). A lamp can drive several pins, or none
    ''' if no combo selects it.
    ''' </summary>
    Public Sub build_gpi_message(ByVal lamp As String, ByVal level As String, Optional ByVal sendupdate As Boolean = False)
        Dim p As Integer
        Dim pin As Integer
        Dim cell As Integer = 1
        ' Any exception ends the scan early and is swallowed, leaving the remaining pins
        ' unchanged; the optional broadcast below still runs.
        Try

            p = 1
            While p <= 4
                pin = 1
                While pin <= 5
                    Dim selected_item As Object = CType(Panel1.Controls("port" + p.ToString + "_gpo_pin" + pin.ToString), ComboBox).SelectedItem
                    If selected_item = lamp Then
                        InvokeDatagrid(gpi, p - 1, cell, level)
                        Select Case p - 1
                            Case 0
                                port1(pin) = level
                            Case 1
                                port2(pin) = level
                            Case 2
                                port3(pin) = level
                            Case 3
                                port4(pin) = level
                        End Select
                    End If
                    ' Pins map to odd cells: pin 1 goes to cell 1, pin 3 to cell 5 and pin 5 to
                    ' cell 9; the cell index restarts at 1 for each port.
                    cell += 2
                    pin += 1
                End While
                cell = 1
                p += 1
            End While


        Catch ex As Exception

        End Try
        ' In this file only button_up passes True; every other caller broadcasts itself after
        ' batching several lamp changes.
        If sendupdate Then
            If check_gpi_port(0) Then TCP_Client.SendGPICellBroadcast(0, ver_device)
            If check_gpi_port(1) Then TCP_Client.SendGPICellBroadcast(1, ver_device)
            If check_gpi_port(2) Then TCP_Client.SendGPICellBroadcast(2, ver_device)
            If check_gpi_port(3) Then TCP_Client.SendGPICellBroadcast(3, ver_device)
        End If

    End Sub

    ''' <summary>
    ''' Its signature matches InvokeDatagrid, so that method can re-invoke itself on the grid's
    ''' thread.
    ''' </summary>
    Private Delegate Sub UpdateDataGridDelegate(ByVal datagrid As DataGridView, ByVal row As Integer, ByVal cell As Integer, ByVal value As String)

    ''' <summary>
    ''' The port arrives as text; for example, port "2" and pin 3 read combo port2_gpi_pin3, and
    ''' that combo's selected item becomes the command. pinvalue is passed through for the flag
    ''' commands.
    ''' </summary>
    Public Sub process_gpo_message(ByVal pin As Integer, ByVal port As String, Optional ByVal pinvalue As String = "")
        gpo_control(CType(Panel1.Controls("port" + port + "_gpi_pin" + pin.ToString), ComboBox).SelectedItem, pinvalue)
    End Sub

    ''' <summary>
    ''' Keeps delay_time and the bar's Maximum equal, both in half-second ticks.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        delay_time = NumericUpDown1.Value * 2
        ProgressBar1.Maximum = NumericUpDown1.Value * 2
    End Sub

    ''' <summary>
    ''' Reports whether port row x holds any set pin cell; that decides whether the port is
    ''' broadcast.
    ''' </summary>
    Private Function check_gpi_port(ByVal x As Integer) As Boolean
        Try
            ' Because of Option Compare Text, lowercase "l" and "h" also match here.
            If gpi.Rows(x).Cells(1).Value = "L" Or gpi.Rows(x).Cells(1).Value = "H" Then
                Return True
            End If
            If gpi.Rows(x).Cells(3).Value = "L" Or gpi.Rows(x).Cells(3).Value = "H" Then
                Return True
            End If
            If gpi.Rows(x).Cells(5).Value = "L" Or gpi.Rows(x).Cells(5).Value = "H" Then
                Return True
            End If
            If gpi.Rows(x).Cells(7).Value = "L" Or gpi.Rows(x).Cells(7).Value = "H" Then
                Return True
            End If
            If gpi.Rows(x).Cells(9).Value = "L" Or gpi.Rows(x).Cells(9).Value = "H" Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ' A missing row or cell counts as no set pin, so that port is not broadcast.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Stops both timers before removing this instance from MainForm.f.pdms and disposing it, so no
    ''' tick runs against disposed controls.
    ''' </summary>
    Public Sub clear()
        flash_button_timer.Enabled = False
        delay_timer.Enabled = False
        MainForm.f.pdms.Remove(Me)
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Same transitions as setmode, driven by a command name instead of a button; no state is
    ''' filtered out, so commands act even in bypass.
    ''' </summary>
    Private Sub gpo_control(ByVal command As String, Optional ByVal pinvalue As String = "")
        Dim send As Boolean = False
        ' Matching ignores case because of Option Compare Text.
        Select Case command
            Case "Build"
                state = "building"
                topline.Text = "B U I L D I N G  . . ."
            Case "Exit"
                state = "exiting"
                topline.Text = "E X I T I N G . . ."
                set_button_colour(buildbutton, False)
                buildbutton.Tag = False
            ' Unlike the button version, a remote dump outside delayoff also sets BuildLamp and
            ' ExitLamp to "h".
            Case "Dump"
                set_button_colour(dumpbutton, False)
                set_button_colour(exitbutton, False)
                set_button_colour(buildbutton, False)
                dumpbutton.Tag = False
                buildbutton.Tag = False
                exitbutton.Tag = False
                ProgressBar1.Value = 0
                If state = "delayoff" Then
                    state = "delayoff"
                Else
                    build_gpi_message("BuildLamp", "h")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "h")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                    state = "building"
                End If
                topline.Text = "D E L A Y  O F F"
            Case "Bypass"
                If state <> "bypass" Then
                    state = "bypass"
                    set_button_colour(bypassbutton, True)
                    topline.Text = "B Y P A S S  O N"
                    ProgressBar1.Value = 0
                    build_gpi_message("BuildLamp", "h")
                    build_gpi_message("DumpLamp", "h")
                    build_gpi_message("ExitLamp", "h")
                    build_gpi_message("DelaySafe", "h")
                    send = True
                    set_button_colour(buildbutton, False)
                    set_button_colour(dumpbutton, False)
                    set_button_colour(exitbutton, False)
                    set_button_colour(dumpbutton, False)
                    dumpbutton.Tag = False
                    dumpbutton.Tag = False
                    buildbutton.Tag = False
                    exitbutton.Tag = False
                Else
                    state = "delayoff"
                    set_button_colour(bypassbutton, False)
                    topline.Text = "D E L A Y  O F F"
                End If
            ' These commands are accepted and have no effect.
            Case "Cough", "Pause"
            ' ProgressBar1.Value / 2 * 1000 turns half-second ticks into milliseconds; for
            ' example, Value 7 gives 3500. That value, the flag number, this instance and pinvalue
            ' go to a new pdm_flag_timer.
            Case "Flag 1"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(1, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 2"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(2, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 3"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(3, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 4"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(4, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 5"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(5, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 6"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(6, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 7"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(7, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
            Case "Flag 8"
                MainForm.f.pdmflag_list.Add(New pdm_flag_timer(8, Me, ProgressBar1.Value / 2 * 1000, pinvalue))
        End Select
        If send Then
            If check_gpi_port(0) Then TCP_Client.SendGPICellBroadcast(0, ver_device)
            If check_gpi_port(1) Then TCP_Client.SendGPICellBroadcast(1, ver_device)
            If check_gpi_port(2) Then TCP_Client.SendGPICellBroadcast(2, ver_device)
            If check_gpi_port(3) Then TCP_Client.SendGPICellBroadcast(3, ver_device)

        End If
    End Sub

    ''' <summary>
    ''' The row is the port index and the cell is the odd pin column from build_gpi_message.
    ''' </summary>
    Private Sub InvokeDatagrid(ByVal datagrid As DataGridView, ByVal row As Integer, ByVal cell As Integer, ByVal value As String)

        ' updates the datagrid by calling the delegate, ensuring if the parent control is accessed by another thread this event is raised on the parent thread
        If datagrid.InvokeRequired Then
            ' Invoke waits until the owning thread has run this same method, where InvokeRequired
            ' is False and the value is written directly.
            datagrid.Invoke(New UpdateDataGridDelegate(AddressOf InvokeDatagrid), New Object() {datagrid, row, cell, value})
        Else

            datagrid.Rows(row).Cells(cell).Value = value
        End If

    End Sub

End Class
