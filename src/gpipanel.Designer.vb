<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class gpipanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pin1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pin2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.name2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pin3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.name3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pin4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.name4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pin5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.name5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteGPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.port, Me.pin1, Me.name1, Me.pin2, Me.name2, Me.pin3, Me.name3, Me.pin4, Me.name4, Me.pin5, Me.name5})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1063, 613)
        Me.DataGridView1.TabIndex = 0
        '
        'port
        '
        Me.port.HeaderText = "PORT"
        Me.port.Name = "port"
        Me.port.ReadOnly = True
        Me.port.Width = 73
        '
        'pin1
        '
        Me.pin1.HeaderText = "Pin 1"
        Me.pin1.Items.AddRange(New Object() {"l", "h", "L", "H"})
        Me.pin1.Name = "pin1"
        Me.pin1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pin1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pin1.Width = 70
        '
        'name1
        '
        Me.name1.HeaderText = "Name"
        Me.name1.Name = "name1"
        Me.name1.Width = 77
        '
        'pin2
        '
        Me.pin2.HeaderText = "Pin 2"
        Me.pin2.Items.AddRange(New Object() {"l", "h", "L", "H"})
        Me.pin2.Name = "pin2"
        Me.pin2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pin2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pin2.Width = 70
        '
        'name2
        '
        Me.name2.HeaderText = "Name"
        Me.name2.Name = "name2"
        Me.name2.Width = 77
        '
        'pin3
        '
        Me.pin3.HeaderText = "Pin 3"
        Me.pin3.Items.AddRange(New Object() {"l", "h", "L", "H"})
        Me.pin3.Name = "pin3"
        Me.pin3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pin3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pin3.Width = 70
        '
        'name3
        '
        Me.name3.HeaderText = "Name"
        Me.name3.Name = "name3"
        Me.name3.Width = 77
        '
        'pin4
        '
        Me.pin4.HeaderText = "Pin 4"
        Me.pin4.Items.AddRange(New Object() {"l", "h", "L", "H"})
        Me.pin4.Name = "pin4"
        Me.pin4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pin4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pin4.Width = 70
        '
        'name4
        '
        Me.name4.HeaderText = "Name"
        Me.name4.Name = "name4"
        Me.name4.Width = 77
        '
        'pin5
        '
        Me.pin5.HeaderText = "Pin 5"
        Me.pin5.Items.AddRange(New Object() {"l", "h", "L", "H"})
        Me.pin5.Name = "pin5"
        Me.pin5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pin5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.pin5.Width = 70
        '
        'name5
        '
        Me.name5.HeaderText = "Name"
        Me.name5.Name = "name5"
        Me.name5.Width = 77
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteGPIToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(129, 26)
        '
        'DeleteGPIToolStripMenuItem
        '
        Me.DeleteGPIToolStripMenuItem.Name = "DeleteGPIToolStripMenuItem"
        Me.DeleteGPIToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.DeleteGPIToolStripMenuItem.Text = "Delete GPI"
        '
        'gpipanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "gpipanel"
        Me.Size = New System.Drawing.Size(1063, 613)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents port As DataGridViewTextBoxColumn
    Friend WithEvents pin1 As DataGridViewComboBoxColumn
    Friend WithEvents name1 As DataGridViewTextBoxColumn
    Friend WithEvents pin2 As DataGridViewComboBoxColumn
    Friend WithEvents name2 As DataGridViewTextBoxColumn
    Friend WithEvents pin3 As DataGridViewComboBoxColumn
    Friend WithEvents name3 As DataGridViewTextBoxColumn
    Friend WithEvents pin4 As DataGridViewComboBoxColumn
    Friend WithEvents name4 As DataGridViewTextBoxColumn
    Friend WithEvents pin5 As DataGridViewComboBoxColumn
    Friend WithEvents name5 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeleteGPIToolStripMenuItem As ToolStripMenuItem
End Class
