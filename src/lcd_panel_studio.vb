' Emulates a panel of twelve buttons. Pressing or releasing one broadcasts an EVENT line through
' TCP_Client4010, tagged with guid. Three parallel arrays hold per-button on colour, off colour
' and state, indexed by button number. A timer blinks the buttons whose state is FLASH, and the
' Clear menu resets the arrays and blanks the controls. Option Compare Text makes string "="
' case-insensitive, so a state of "flash" also matches "FLASH".
Option Compare Text
Public Class lcd_panel_studio
    ''' <summary>
    ''' Declared with upper bound 12, so each array has indexes 0 to 12; every loop here covers that
    ''' full range.
    ''' </summary>
    Public but_on_color(12) As Color
    Public but_off_color(12) As Color
    Public but_state(12) As String
    Public disp_on_color As Color = Color.White
    Public disp_off_color As Color = Color.White
    Public disp_text As String = ""
    Public disp_state As Boolean = False
    Public guid As String
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler BUT1.MouseDown, AddressOf mouse_down_event
        AddHandler BUT2.MouseDown, AddressOf mouse_down_event
        AddHandler BUT3.MouseDown, AddressOf mouse_down_event
        AddHandler BUT4.MouseDown, AddressOf mouse_down_event
        AddHandler BUT5.MouseDown, AddressOf mouse_down_event
        AddHandler BUT6.MouseDown, AddressOf mouse_down_event
        AddHandler BUT7.MouseDown, AddressOf mouse_down_event
        AddHandler BUT8.MouseDown, AddressOf mouse_down_event
        AddHandler BUT9.MouseDown, AddressOf mouse_down_event
        AddHandler BUT10.MouseDown, AddressOf mouse_down_event
        AddHandler BUT11.MouseDown, AddressOf mouse_down_event
        AddHandler BUT12.MouseDown, AddressOf mouse_down_event
        AddHandler BUT1.MouseUp, AddressOf mouse_up_event
        AddHandler BUT2.MouseUp, AddressOf mouse_up_event
        AddHandler BUT3.MouseUp, AddressOf mouse_up_event
        AddHandler BUT4.MouseUp, AddressOf mouse_up_event
        AddHandler BUT5.MouseUp, AddressOf mouse_up_event
        AddHandler BUT6.MouseUp, AddressOf mouse_up_event
        AddHandler BUT7.MouseUp, AddressOf mouse_up_event
        AddHandler BUT8.MouseUp, AddressOf mouse_up_event
        AddHandler BUT9.MouseUp, AddressOf mouse_up_event
        AddHandler BUT10.MouseUp, AddressOf mouse_up_event
        AddHandler BUT11.MouseUp, AddressOf mouse_up_event
        AddHandler BUT12.MouseUp, AddressOf mouse_up_event
        For i = 0 To 12
            but_on_color(i) = Color.White
            but_off_color(i) = Color.White
            but_state(i) = "OFF"
        Next

    End Sub
    ''' <summary>
    ''' Builds the message prefix: "mon" in monitor mode, otherwise for example "MOD_USER#3" when
    ''' the selector shows 3.
    ''' </summary>
    Public Function GetButtonText()
        If monitor.Checked = True Then Return "mon"
        Return "MOD_USER#" & NumericUpDown1.Value.ToString
    End Function
    ''' <summary>
    ''' Removes "BUT" from the control name, lets VB convert the rest to Integer, then shifts by the
    ''' start index; for example, BUT4 with a start index of 10 gives 4 + 10 - 1 = 13.
    ''' </summary>
    Public Function GetButtonNumber(sender As Button)
        Dim key As Integer = sender.Name.Replace("BUT", "")
        key = key + buttonstartindex.Value - 1
        Return key.ToString
    End Function
    Private Sub mouse_up_event(sender As Button, e As MouseEventArgs)
        TryCast(sender, PanelButton).KeyState = False
        ' Sends a line such as "EVENT mon.BUT#13 KEY=UP" followed by CRLF.
        TCP_Client4010.broadcastmessage("EVENT " & GetButtonText() & ".BUT#" & GetButtonNumber(sender) & " KEY=UP" & vbCrLf, guid)

    End Sub
    Private Sub mouse_down_event(sender As Button, e As MouseEventArgs)
        ' Sets KeyState before broadcasting; the mirrored up handler clears it.
        TryCast(sender, PanelButton).KeyState = True
        TCP_Client4010.broadcastmessage("EVENT " & GetButtonText() & ".BUT#" & GetButtonNumber(sender) & " KEY=DOWN" & vbCrLf, guid)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For i = 0 To 12
            If but_state(i) = "FLASH" Then
                ' Reverses the numbering used by GetButtonNumber: index 13 with a start index of
                ' 10 names BUT4. Indexes that map outside BUT1 to BUT12 find no control and are
                ' skipped.
                Dim but As Button = Me.Controls.Item("BUT" & Convert.ToDouble(i - buttonstartindex.Value + 1).ToString())
                If but Is Nothing Then Continue For
                ' Each tick swaps between the two colours; if a button's on and off colours are
                ' equal, it shows no visible blink.
                If but.BackColor = but_on_color(i) Then
                    but.BackColor = but_off_color(i)
                Else
                    but.BackColor = but_on_color(i)
                End If
            End If
        Next
    End Sub
    Private Sub ClearPanelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearPanelToolStripMenuItem.Click
        For i = 0 To 12
            but_on_color(i) = Color.White
            but_off_color(i) = Color.White
            but_state(i) = "OFF"
        Next
        ' Blanks every Button and TextBox directly on the form, not only the twelve panel buttons.
        For Each ctl As Control In Me.Controls
            Dim bt As Button = TryCast(ctl, Button)
            If bt IsNot Nothing Then
                bt.Text = ""
                bt.BackColor = Color.White
            End If
            Dim dp As TextBox = TryCast(ctl, TextBox)
            If dp IsNot Nothing Then
                dp.Text = ""
            End If


        Next

    End Sub
    ''' <summary>
    ''' The ID selector is hidden in monitor mode because GetButtonText ignores its value there.
    ''' </summary>
    Private Sub monitor_CheckedChanged(sender As Object, e As EventArgs) Handles monitor.CheckedChanged
        If monitor.Checked = True Then
            NumericUpDown1.Visible = False
            id_label.Visible = False
        Else
            NumericUpDown1.Visible = True
            id_label.Visible = True
        End If
    End Sub

End Class
