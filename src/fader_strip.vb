''' <summary>
''' One console fader: its bus assigns (PGM 1-4, AUX A-D), preview, the ON toggle and an optional
''' backfeed on a Livewire channel. console_page creates the strips, names them Fader_stripN and
''' listens to the two events. Every saved control is a direct child with its own name, because
''' config.vb saves and restores the strip's children by name.
''' </summary>
Public Class fader_strip

    Public guid As String
    Public ip As String
    Public fader_num As Integer
    ''' <summary>
    ''' Stays False until console_page's timer sets it, 2 s after the page is built, so restoring a
    ''' strip raises no events.
    ''' </summary>
    Public delay_start As Boolean = False

    Public Event TBCheckedChanged(sender As Object, value As Boolean)
    Public Event PREVCheckedChanged(sender As Object, value As Boolean)

    ''' <summary>
    ''' True when the strip sends a "To Source" backfeed on livewirenum, as SRC fadernum + 200.
    ''' </summary>
    Public Property BackFeed As Boolean
        Get
            Return backfeed_on.Checked
        End Get
        Set(value As Boolean)
            backfeed_on.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' The fader's ON state, written to the file as button_state.
    ''' </summary>
    Public ReadOnly Property button_on_state As Boolean
        Get
            Return fader_on.Checked
        End Get
    End Property

    Public Sub set_on()
        fader_on.Checked = True
    End Sub

    Public Sub set_off()
        fader_on.Checked = False
    End Sub

    Private Sub fader_on_CheckedChanged(sender As Object, e As EventArgs) Handles fader_on.CheckedChanged
        fader_on.BackColor = If(fader_on.Checked, Color.Lime, SystemColors.Control)
        If delay_start Then
            RaiseEvent TBCheckedChanged(Me, fader_on.Checked)
        End If
    End Sub

    Private Sub prev_CheckedChanged(sender As Object, e As EventArgs) Handles prev.CheckedChanged
        If delay_start Then
            RaiseEvent PREVCheckedChanged(Me, prev.Checked)
        End If
    End Sub

End Class
