Public Class TabForm

    ''' <summary>
    ''' Opens a device's main page in its own window: the page leaves the main tab control (it stays
    ''' in tabpage_list) and its device TabControl becomes this form's Controls(0).
    ''' </summary>
    Public Sub New(page As TabPage)
        InitializeComponent()
        Dim tc As TabControl = page.Controls(0)
        MainForm.f.parent_tabcontrol.TabPages.Remove(page)
        Me.Controls.Add(tc)
        Me.Controls.SetChildIndex(tc, 0)
        Me.Tag = page.Tag
        Me.Text = page.Text
        Me.Show()
    End Sub

    ''' <summary>
    ''' Docks the TabControl back into the device's page and that page back into the main window. A
    ''' device cleared meanwhile has no page left in tabpage_list and is not brought back.
    ''' </summary>
    Private Sub TabForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        For Each page As TabPage In MainForm.f.tabpage_list
            If page.Tag = Me.Tag Then
                page.Controls.Add(Me.Controls(0))
                MainForm.f.parent_tabcontrol.TabPages.Add(page)
                MainForm.f.sort_TreeView()
                Exit For
            End If
        Next
    End Sub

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
