<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class meters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.left_audio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.right_audio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.audio_type = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clip_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clip_time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.silence_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.silence_time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.send_clip = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.send_low = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.meters_timer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.channel, Me.left_audio, Me.right_audio, Me.audio_type, Me.clip_level, Me.clip_time, Me.silence_level, Me.silence_time, Me.send_clip, Me.send_low})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(2492, 1231)
        Me.DataGridView1.TabIndex = 0
        '
        'channel
        '
        Me.channel.HeaderText = "Channel"
        Me.channel.Name = "channel"
        Me.channel.ReadOnly = True
        Me.channel.Width = 127
        '
        'left_audio
        '
        Me.left_audio.HeaderText = "Left"
        Me.left_audio.Name = "left_audio"
        Me.left_audio.Width = 77
        '
        'right_audio
        '
        Me.right_audio.HeaderText = "Right"
        Me.right_audio.Name = "right_audio"
        Me.right_audio.Width = 94
        '
        'audio_type
        '
        Me.audio_type.HeaderText = "Audio"
        Me.audio_type.Items.AddRange(New Object() {"Manual", "Random Stereo", "Random Left", "Random Right", "Sweep Stereo", "Sweep Left", "Sweep Right"})
        Me.audio_type.Name = "audio_type"
        Me.audio_type.Width = 81
        '
        'clip_level
        '
        Me.clip_level.HeaderText = "Clip Level"
        Me.clip_level.Name = "clip_level"
        Me.clip_level.Width = 145
        '
        'clip_time
        '
        Me.clip_time.HeaderText = "Clip Time"
        Me.clip_time.Name = "clip_time"
        Me.clip_time.Width = 143
        '
        'silence_level
        '
        Me.silence_level.HeaderText = "Silence Level"
        Me.silence_level.Name = "silence_level"
        Me.silence_level.Width = 183
        '
        'silence_time
        '
        Me.silence_time.HeaderText = "Silence Time"
        Me.silence_time.Name = "silence_time"
        Me.silence_time.Width = 181
        '
        'send_clip
        '
        Me.send_clip.HeaderText = "Send Clip"
        Me.send_clip.Name = "send_clip"
        Me.send_clip.Width = 125
        '
        'send_low
        '
        Me.send_low.HeaderText = "Send Low"
        Me.send_low.Name = "send_low"
        Me.send_low.Width = 127
        '
        'meters_timer
        '
        Me.meters_timer.Interval = 300
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMeterToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(142, 26)
        '
        'DeleteMeterToolStripMenuItem
        '
        Me.DeleteMeterToolStripMenuItem.Name = "DeleteMeterToolStripMenuItem"
        Me.DeleteMeterToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.DeleteMeterToolStripMenuItem.Text = "Delete Meter"
        '
        'meters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Margin = New System.Windows.Forms.Padding(7, 7, 7, 7)
        Me.Name = "meters"
        Me.Size = New System.Drawing.Size(2492, 1231)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents meters_timer As Timer
    Friend WithEvents channel As DataGridViewTextBoxColumn
    Friend WithEvents left_audio As DataGridViewTextBoxColumn
    Friend WithEvents right_audio As DataGridViewTextBoxColumn
    Friend WithEvents audio_type As DataGridViewComboBoxColumn
    Friend WithEvents clip_level As DataGridViewTextBoxColumn
    Friend WithEvents clip_time As DataGridViewTextBoxColumn
    Friend WithEvents silence_level As DataGridViewTextBoxColumn
    Friend WithEvents silence_time As DataGridViewTextBoxColumn
    Friend WithEvents send_clip As DataGridViewCheckBoxColumn
    Friend WithEvents send_low As DataGridViewCheckBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteMeterToolStripMenuItem As ToolStripMenuItem
End Class
