<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TabForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllEnabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllDisabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllStereoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllMonoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllLiveStreamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllStandardStreamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestinationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.DestinationsToolStripMenuItem, Me.ConsoleToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(658, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllEnabledToolStripMenuItem, Me.AllDisabledToolStripMenuItem, Me.AllStereoToolStripMenuItem, Me.AllMonoToolStripMenuItem, Me.AllLiveStreamsToolStripMenuItem, Me.AllStandardStreamsToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "Sources"
        Me.ToolStripMenuItem1.Visible = False
        '
        'AllEnabledToolStripMenuItem
        '
        Me.AllEnabledToolStripMenuItem.Name = "AllEnabledToolStripMenuItem"
        Me.AllEnabledToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllEnabledToolStripMenuItem.Text = "All Enabled"
        '
        'AllDisabledToolStripMenuItem
        '
        Me.AllDisabledToolStripMenuItem.Name = "AllDisabledToolStripMenuItem"
        Me.AllDisabledToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllDisabledToolStripMenuItem.Text = "All Disabled"
        '
        'AllStereoToolStripMenuItem
        '
        Me.AllStereoToolStripMenuItem.Name = "AllStereoToolStripMenuItem"
        Me.AllStereoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllStereoToolStripMenuItem.Text = "All Stereo"
        '
        'AllMonoToolStripMenuItem
        '
        Me.AllMonoToolStripMenuItem.Name = "AllMonoToolStripMenuItem"
        Me.AllMonoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllMonoToolStripMenuItem.Text = "All Mono"
        '
        'AllLiveStreamsToolStripMenuItem
        '
        Me.AllLiveStreamsToolStripMenuItem.Name = "AllLiveStreamsToolStripMenuItem"
        Me.AllLiveStreamsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllLiveStreamsToolStripMenuItem.Text = "All Live Streams"
        '
        'AllStandardStreamsToolStripMenuItem
        '
        Me.AllStandardStreamsToolStripMenuItem.Name = "AllStandardStreamsToolStripMenuItem"
        Me.AllStandardStreamsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AllStandardStreamsToolStripMenuItem.Text = "All Standard Streams"
        '
        'DestinationsToolStripMenuItem
        '
        Me.DestinationsToolStripMenuItem.Name = "DestinationsToolStripMenuItem"
        Me.DestinationsToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.DestinationsToolStripMenuItem.Text = "Destinations"
        '
        'ConsoleToolStripMenuItem
        '
        Me.ConsoleToolStripMenuItem.Name = "ConsoleToolStripMenuItem"
        Me.ConsoleToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ConsoleToolStripMenuItem.Text = "Console"
        '
        'TabForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 265)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TabForm"
        Me.Text = "TabForm"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DestinationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsoleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AllEnabledToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllDisabledToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllStereoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllMonoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllLiveStreamsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllStandardStreamsToolStripMenuItem As ToolStripMenuItem
End Class
