<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fader_strip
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
        Me.lbl_fadernum = New System.Windows.Forms.Label()
        Me.fadernum = New System.Windows.Forms.NumericUpDown()
        Me.pgm_1 = New System.Windows.Forms.CheckBox()
        Me.aux_a = New System.Windows.Forms.CheckBox()
        Me.pgm_2 = New System.Windows.Forms.CheckBox()
        Me.aux_b = New System.Windows.Forms.CheckBox()
        Me.pgm_3 = New System.Windows.Forms.CheckBox()
        Me.aux_c = New System.Windows.Forms.CheckBox()
        Me.pgm_4 = New System.Windows.Forms.CheckBox()
        Me.aux_d = New System.Windows.Forms.CheckBox()
        Me.prev = New System.Windows.Forms.CheckBox()
        Me.fader_on = New System.Windows.Forms.CheckBox()
        Me.backfeed_on = New System.Windows.Forms.CheckBox()
        Me.lbl_livewirenum = New System.Windows.Forms.Label()
        Me.livewirenum = New System.Windows.Forms.NumericUpDown()
        CType(Me.fadernum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.livewirenum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_fadernum
        '
        Me.lbl_fadernum.AutoSize = True
        Me.lbl_fadernum.Location = New System.Drawing.Point(6, 8)
        Me.lbl_fadernum.Name = "lbl_fadernum"
        Me.lbl_fadernum.TabIndex = 0
        Me.lbl_fadernum.Text = "Fader"
        '
        'fadernum
        '
        Me.fadernum.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.fadernum.Location = New System.Drawing.Point(85, 6)
        Me.fadernum.Name = "fadernum"
        Me.fadernum.Size = New System.Drawing.Size(70, 25)
        Me.fadernum.TabIndex = 1
        '
        'pgm_1
        '
        Me.pgm_1.AutoSize = True
        Me.pgm_1.Location = New System.Drawing.Point(6, 40)
        Me.pgm_1.Name = "pgm_1"
        Me.pgm_1.TabIndex = 2
        Me.pgm_1.Text = "PGM 1"
        Me.pgm_1.UseVisualStyleBackColor = True
        '
        'aux_a
        '
        Me.aux_a.AutoSize = True
        Me.aux_a.Location = New System.Drawing.Point(85, 40)
        Me.aux_a.Name = "aux_a"
        Me.aux_a.TabIndex = 3
        Me.aux_a.Text = "AUX A"
        Me.aux_a.UseVisualStyleBackColor = True
        '
        'pgm_2
        '
        Me.pgm_2.AutoSize = True
        Me.pgm_2.Location = New System.Drawing.Point(6, 66)
        Me.pgm_2.Name = "pgm_2"
        Me.pgm_2.TabIndex = 4
        Me.pgm_2.Text = "PGM 2"
        Me.pgm_2.UseVisualStyleBackColor = True
        '
        'aux_b
        '
        Me.aux_b.AutoSize = True
        Me.aux_b.Location = New System.Drawing.Point(85, 66)
        Me.aux_b.Name = "aux_b"
        Me.aux_b.TabIndex = 5
        Me.aux_b.Text = "AUX B"
        Me.aux_b.UseVisualStyleBackColor = True
        '
        'pgm_3
        '
        Me.pgm_3.AutoSize = True
        Me.pgm_3.Location = New System.Drawing.Point(6, 92)
        Me.pgm_3.Name = "pgm_3"
        Me.pgm_3.TabIndex = 6
        Me.pgm_3.Text = "PGM 3"
        Me.pgm_3.UseVisualStyleBackColor = True
        '
        'aux_c
        '
        Me.aux_c.AutoSize = True
        Me.aux_c.Location = New System.Drawing.Point(85, 92)
        Me.aux_c.Name = "aux_c"
        Me.aux_c.TabIndex = 7
        Me.aux_c.Text = "AUX C"
        Me.aux_c.UseVisualStyleBackColor = True
        '
        'pgm_4
        '
        Me.pgm_4.AutoSize = True
        Me.pgm_4.Location = New System.Drawing.Point(6, 118)
        Me.pgm_4.Name = "pgm_4"
        Me.pgm_4.TabIndex = 8
        Me.pgm_4.Text = "PGM 4"
        Me.pgm_4.UseVisualStyleBackColor = True
        '
        'aux_d
        '
        Me.aux_d.AutoSize = True
        Me.aux_d.Location = New System.Drawing.Point(85, 118)
        Me.aux_d.Name = "aux_d"
        Me.aux_d.TabIndex = 9
        Me.aux_d.Text = "AUX D"
        Me.aux_d.UseVisualStyleBackColor = True
        '
        'prev
        '
        Me.prev.AutoSize = True
        Me.prev.Location = New System.Drawing.Point(6, 144)
        Me.prev.Name = "prev"
        Me.prev.TabIndex = 10
        Me.prev.Text = "PREV"
        Me.prev.UseVisualStyleBackColor = True
        '
        'fader_on
        '
        Me.fader_on.Appearance = System.Windows.Forms.Appearance.Button
        Me.fader_on.Location = New System.Drawing.Point(6, 172)
        Me.fader_on.Name = "fader_on"
        Me.fader_on.Size = New System.Drawing.Size(150, 34)
        Me.fader_on.TabIndex = 11
        Me.fader_on.Text = "ON"
        Me.fader_on.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.fader_on.UseVisualStyleBackColor = True
        '
        'backfeed_on
        '
        Me.backfeed_on.AutoSize = True
        Me.backfeed_on.Location = New System.Drawing.Point(6, 216)
        Me.backfeed_on.Name = "backfeed_on"
        Me.backfeed_on.TabIndex = 12
        Me.backfeed_on.Text = "Backfeed"
        Me.backfeed_on.UseVisualStyleBackColor = True
        '
        'lbl_livewirenum
        '
        Me.lbl_livewirenum.AutoSize = True
        Me.lbl_livewirenum.Location = New System.Drawing.Point(6, 246)
        Me.lbl_livewirenum.Name = "lbl_livewirenum"
        Me.lbl_livewirenum.TabIndex = 13
        Me.lbl_livewirenum.Text = "Livewire #"
        '
        'livewirenum
        '
        Me.livewirenum.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.livewirenum.Location = New System.Drawing.Point(85, 244)
        Me.livewirenum.Name = "livewirenum"
        Me.livewirenum.Size = New System.Drawing.Size(70, 25)
        Me.livewirenum.TabIndex = 14
        '
        'fader_strip
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.livewirenum)
        Me.Controls.Add(Me.lbl_livewirenum)
        Me.Controls.Add(Me.backfeed_on)
        Me.Controls.Add(Me.fader_on)
        Me.Controls.Add(Me.prev)
        Me.Controls.Add(Me.aux_d)
        Me.Controls.Add(Me.pgm_4)
        Me.Controls.Add(Me.aux_c)
        Me.Controls.Add(Me.pgm_3)
        Me.Controls.Add(Me.aux_b)
        Me.Controls.Add(Me.pgm_2)
        Me.Controls.Add(Me.aux_a)
        Me.Controls.Add(Me.pgm_1)
        Me.Controls.Add(Me.fadernum)
        Me.Controls.Add(Me.lbl_fadernum)
        Me.Name = "fader_strip"
        Me.Size = New System.Drawing.Size(165, 276)
        CType(Me.fadernum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.livewirenum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_fadernum As Label
    Friend WithEvents fadernum As NumericUpDown
    Friend WithEvents pgm_1 As CheckBox
    Friend WithEvents aux_a As CheckBox
    Friend WithEvents pgm_2 As CheckBox
    Friend WithEvents aux_b As CheckBox
    Friend WithEvents pgm_3 As CheckBox
    Friend WithEvents aux_c As CheckBox
    Friend WithEvents pgm_4 As CheckBox
    Friend WithEvents aux_d As CheckBox
    Friend WithEvents prev As CheckBox
    Friend WithEvents fader_on As CheckBox
    Friend WithEvents backfeed_on As CheckBox
    Friend WithEvents lbl_livewirenum As Label
    Friend WithEvents livewirenum As NumericUpDown
End Class
