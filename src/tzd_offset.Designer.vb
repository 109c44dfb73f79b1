<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tzd_offset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(tzd_offset))
        Me.secs_add = New System.Windows.Forms.NumericUpDown()
        Me.mins_add = New System.Windows.Forms.NumericUpDown()
        Me.hours_add = New System.Windows.Forms.NumericUpDown()
        Me.msecs_add = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.secs_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mins_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hours_add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msecs_add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'secs_add
        '
        Me.secs_add.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.secs_add.Location = New System.Drawing.Point(149, 21)
        Me.secs_add.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.secs_add.Name = "secs_add"
        Me.secs_add.Size = New System.Drawing.Size(46, 25)
        Me.secs_add.TabIndex = 36
        '
        'mins_add
        '
        Me.mins_add.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mins_add.Location = New System.Drawing.Point(78, 21)
        Me.mins_add.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.mins_add.Name = "mins_add"
        Me.mins_add.Size = New System.Drawing.Size(46, 25)
        Me.mins_add.TabIndex = 35
        '
        'hours_add
        '
        Me.hours_add.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hours_add.Location = New System.Drawing.Point(13, 21)
        Me.hours_add.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.hours_add.Name = "hours_add"
        Me.hours_add.Size = New System.Drawing.Size(46, 25)
        Me.hours_add.TabIndex = 34
        '
        'msecs_add
        '
        Me.msecs_add.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msecs_add.Location = New System.Drawing.Point(220, 21)
        Me.msecs_add.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.msecs_add.Name = "msecs_add"
        Me.msecs_add.Size = New System.Drawing.Size(46, 25)
        Me.msecs_add.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(61, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 20)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = ":"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(130, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 20)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = ":"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(201, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 20)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "."
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(53, 51)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 36)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(138, 51)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 36)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tzd_offset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 99)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.msecs_add)
        Me.Controls.Add(Me.secs_add)
        Me.Controls.Add(Me.mins_add)
        Me.Controls.Add(Me.hours_add)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tzd_offset"
        Me.Text = "TZD Offset"
        CType(Me.secs_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mins_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hours_add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.msecs_add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents secs_add As System.Windows.Forms.NumericUpDown
    Friend WithEvents mins_add As System.Windows.Forms.NumericUpDown
    Friend WithEvents hours_add As System.Windows.Forms.NumericUpDown
    Friend WithEvents msecs_add As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
