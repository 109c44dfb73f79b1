Public Class TabForm

    ''' <summary>
    ''' Each item applies one value of one setting to all sources. The third argument is always 1,
    ''' and Me.Tag is passed on as is.
    ''' </summary>
    Private Sub AllEnabledToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllEnabledToolStripMenuItem.Click
        menu_sources.control_sources("enabled", "Enabled", 1, Me.Tag)
    End Sub

    Private Sub AllDisabledToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllDisabledToolStripMenuItem.Click
        menu_sources.control_sources("enabled", "Disabled", 1, Me.Tag)
    End Sub

    Private Sub AllStereoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllStereoToolStripMenuItem.Click
        menu_sources.control_sources("audiomode", "Stereo", 1, Me.Tag)
    End Sub

    Private Sub AllMonoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllMonoToolStripMenuItem.Click
        menu_sources.control_sources("audiomode", "Mono", 1, Me.Tag)
    End Sub

    Private Sub AllLiveStreamsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllLiveStreamsToolStripMenuItem.Click
        menu_sources.control_sources("stream", "Live", 1, Me.Tag)
    End Sub

    Private Sub AllStandardStreamsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllStandardStreamsToolStripMenuItem.Click
        menu_sources.control_sources("stream", "Standard", 1, Me.Tag)
    End Sub
End Class
