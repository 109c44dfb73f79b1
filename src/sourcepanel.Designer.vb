<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sourcepanel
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.src = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sourcename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enabledstream = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.livewirenum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stereomono = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.stream = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.inputgain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Backfeed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.src, Me.sourcename, Me.enabledstream, Me.livewirenum, Me.stereomono, Me.stream, Me.inputgain, Me.Backfeed})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(974, 552)
        Me.DataGridView1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSourceToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(147, 26)
        '
        'DeleteSourceToolStripMenuItem
        '
        Me.DeleteSourceToolStripMenuItem.Name = "DeleteSourceToolStripMenuItem"
        Me.DeleteSourceToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.DeleteSourceToolStripMenuItem.Text = "Delete Source"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'src
        '
        Me.src.HeaderText = "SRC"
        Me.src.Name = "src"
        Me.src.ReadOnly = True
        Me.src.Width = 64
        '
        'sourcename
        '
        Me.sourcename.HeaderText = "Name"
        Me.sourcename.Name = "sourcename"
        Me.sourcename.Width = 77
        '
        'enabledstream
        '
        Me.enabledstream.HeaderText = "Enabled"
        Me.enabledstream.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.enabledstream.Name = "enabledstream"
        Me.enabledstream.Width = 71
        '
        'livewirenum
        '
        Me.livewirenum.HeaderText = "Livewire #"
        Me.livewirenum.Name = "livewirenum"
        Me.livewirenum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.livewirenum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.livewirenum.Width = 87
        '
        'stereomono
        '
        Me.stereomono.HeaderText = "ST/MON"
        Me.stereomono.Items.AddRange(New Object() {"Stereo", "Mono"})
        Me.stereomono.Name = "stereomono"
        Me.stereomono.Width = 77
        '
        'stream
        '
        Me.stream.HeaderText = "Stream"
        Me.stream.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Unknown"})
        Me.stream.Name = "stream"
        Me.stream.Width = 65
        '
        'inputgain
        '
        Me.inputgain.HeaderText = "Input Gain"
        Me.inputgain.Name = "inputgain"
        Me.inputgain.Width = 107
        '
        'Backfeed
        '
        Me.Backfeed.HeaderText = "Backfeed"
        Me.Backfeed.Name = "Backfeed"
        Me.Backfeed.Width = 78
        '
        'sourcepanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "sourcepanel"
        Me.Size = New System.Drawing.Size(974, 552)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents enabledsrc As DataGridViewComboBoxColumn
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteSourceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents src As DataGridViewTextBoxColumn
    Friend WithEvents sourcename As DataGridViewTextBoxColumn
    Friend WithEvents enabledstream As DataGridViewComboBoxColumn
    Friend WithEvents livewirenum As DataGridViewTextBoxColumn
    Friend WithEvents stereomono As DataGridViewComboBoxColumn
    Friend WithEvents stream As DataGridViewComboBoxColumn
    Friend WithEvents inputgain As DataGridViewTextBoxColumn
    Friend WithEvents Backfeed As DataGridViewCheckBoxColumn
End Class
