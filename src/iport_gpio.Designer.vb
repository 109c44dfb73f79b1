<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class iport_gpio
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.dec_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dec_name = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dec_num, Me.dec_name})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(504, 371)
        Me.DataGridView1.TabIndex = 1
        '
        'dec_num
        '
        Me.dec_num.HeaderText = "Num"
        Me.dec_num.Name = "dec_num"
        Me.dec_num.ReadOnly = True
        Me.dec_num.Width = 54
        '
        'dec_name
        '
        Me.dec_name.HeaderText = "Enabled"
        Me.dec_name.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.dec_name.Name = "dec_name"
        Me.dec_name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dec_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dec_name.Width = 71
        '
        'iport_gpio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "iport_gpio"
        Me.Size = New System.Drawing.Size(504, 371)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents dec_num As DataGridViewTextBoxColumn
    Friend WithEvents dec_name As DataGridViewComboBoxColumn
End Class
