<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class addsource
    Inherits add_form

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.num = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.name_box = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.enabled_box = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.livewire_num = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.stmo_box = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.stream_box = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gain_box = New System.Windows.Forms.TextBox()
        Me.backfeed_box = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.num, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.livewire_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SRC"
        '
        'num
        '
        Me.num.Location = New System.Drawing.Point(110, 12)
        Me.num.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.num.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num.Name = "num"
        Me.num.Size = New System.Drawing.Size(170, 20)
        Me.num.TabIndex = 1
        Me.num.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'name_box
        '
        Me.name_box.Location = New System.Drawing.Point(110, 38)
        Me.name_box.Name = "name_box"
        Me.name_box.Size = New System.Drawing.Size(170, 20)
        Me.name_box.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Enabled"
        '
        'enabled_box
        '
        Me.enabled_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.enabled_box.FormattingEnabled = True
        Me.enabled_box.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.enabled_box.Location = New System.Drawing.Point(110, 64)
        Me.enabled_box.Name = "enabled_box"
        Me.enabled_box.Size = New System.Drawing.Size(170, 21)
        Me.enabled_box.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Livewire #"
        '
        'livewire_num
        '
        Me.livewire_num.Location = New System.Drawing.Point(110, 90)
        Me.livewire_num.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.livewire_num.Name = "livewire_num"
        Me.livewire_num.Size = New System.Drawing.Size(170, 20)
        Me.livewire_num.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ST/MON"
        '
        'stmo_box
        '
        Me.stmo_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.stmo_box.FormattingEnabled = True
        Me.stmo_box.Items.AddRange(New Object() {"Stereo", "Mono"})
        Me.stmo_box.Location = New System.Drawing.Point(110, 116)
        Me.stmo_box.Name = "stmo_box"
        Me.stmo_box.Size = New System.Drawing.Size(170, 21)
        Me.stmo_box.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Stream"
        '
        'stream_box
        '
        Me.stream_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.stream_box.FormattingEnabled = True
        Me.stream_box.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Unknown"})
        Me.stream_box.Location = New System.Drawing.Point(110, 142)
        Me.stream_box.Name = "stream_box"
        Me.stream_box.Size = New System.Drawing.Size(170, 21)
        Me.stream_box.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Input Gain"
        '
        'gain_box
        '
        Me.gain_box.Location = New System.Drawing.Point(110, 168)
        Me.gain_box.Name = "gain_box"
        Me.gain_box.Size = New System.Drawing.Size(170, 20)
        Me.gain_box.TabIndex = 13
        Me.gain_box.Text = "0"
        '
        'backfeed_box
        '
        Me.backfeed_box.AutoSize = True
        Me.backfeed_box.Location = New System.Drawing.Point(110, 194)
        Me.backfeed_box.Name = "backfeed_box"
        Me.backfeed_box.Size = New System.Drawing.Size(170, 17)
        Me.backfeed_box.TabIndex = 14
        Me.backfeed_box.Text = "Backfeed"
        Me.backfeed_box.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(124, 226)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(205, 226)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 28)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'addsource
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.backfeed_box)
        Me.Controls.Add(Me.gain_box)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.stream_box)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.stmo_box)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.livewire_num)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.enabled_box)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.name_box)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.num)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "addsource"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Source"
        CType(Me.num, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.livewire_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents name_box As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents enabled_box As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents livewire_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents stmo_box As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents stream_box As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gain_box As System.Windows.Forms.TextBox
    Friend WithEvents backfeed_box As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
