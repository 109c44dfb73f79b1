Partial Public Class MainForm

#Region "Add and dock menu items"
    ' Each Add item sits in the menu of its page, shown while that page of a docked device is
    ' selected, and opens the add form for the selected device.
    Private Sub AddSourceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSourceToolStripMenuItem.Click
        menu_sources.addsource()
    End Sub

    Private Sub AddStreamToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddStreamToolStripMenuItem.Click
        menu_stream.addstream()
    End Sub

    Private Sub AddMeterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMeterToolStripMenuItem.Click
        menu_meter.addmeter()
    End Sub

    Private Sub AddDestinationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddDestinationToolStripMenuItem.Click, AddDestinationsToolStripMenuItem.Click
        menu_destintations.adddestination()
    End Sub

    Private Sub ADDGPIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ADDGPIToolStripMenuItem.Click
        menu_gpi.addgpi()
    End Sub

    Private Sub AddGPOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddGPOToolStripMenuItem.Click
        menu_gpo.addgpo()
    End Sub

    ''' <summary>
    ''' Opens every docked device in its own window, as dragging its tab out does.
    ''' </summary>
    Private Sub UndockAllTabsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndockAllTabsToolStripMenuItem.Click
        For Each page As TabPage In parent_tabcontrol.TabPages.Cast(Of TabPage).ToList
            Dim frm As New TabForm(page)
        Next
        sort_TreeView()
    End Sub

    ''' <summary>
    ''' Closes every device window; each one docks its device back as it closes.
    ''' </summary>
    Private Sub DockAllTabsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DockAllTabsToolStripMenuItem.Click
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.Name = "TabForm" Then frm.Close()
        Next
    End Sub
#End Region

End Class
