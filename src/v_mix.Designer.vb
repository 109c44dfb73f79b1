<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class v_mix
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
        Me.lbl_inname = New System.Windows.Forms.Label()
        Me.lbl_innum = New System.Windows.Forms.Label()
        Me.lbl_instream = New System.Windows.Forms.Label()
        Me.lbl_input = New System.Windows.Forms.Label()
        Me.lbl_gain = New System.Windows.Forms.Label()
        Me.lbl_fadeup = New System.Windows.Forms.Label()
        Me.lbl_fadedown = New System.Windows.Forms.Label()
        Me.lbl_state = New System.Windows.Forms.Label()
        Me.lbl_outname = New System.Windows.Forms.Label()
        Me.lbl_outnum = New System.Windows.Forms.Label()
        Me.lbl_outtype = New System.Windows.Forms.Label()
        Me.lbl_fader1 = New System.Windows.Forms.Label()
        Me.vmix1_srcname = New System.Windows.Forms.TextBox()
        Me.vmix1_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix1_instream = New System.Windows.Forms.ComboBox()
        Me.vmix1_ip = New System.Windows.Forms.ComboBox()
        Me.vmix1_gain = New System.Windows.Forms.TextBox()
        Me.vmix1_fadeup = New System.Windows.Forms.TextBox()
        Me.vmix1_fadedown = New System.Windows.Forms.TextBox()
        Me.vmix1_panel = New System.Windows.Forms.Panel()
        Me.vmix1_on = New System.Windows.Forms.RadioButton()
        Me.vmix1_off = New System.Windows.Forms.RadioButton()
        Me.vmix1_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmix1_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmix1_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_fader2 = New System.Windows.Forms.Label()
        Me.vmix2_srcname = New System.Windows.Forms.TextBox()
        Me.vmix2_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix2_instream = New System.Windows.Forms.ComboBox()
        Me.vmix2_ip = New System.Windows.Forms.ComboBox()
        Me.vmix2_gain = New System.Windows.Forms.TextBox()
        Me.vmix2_fadeup = New System.Windows.Forms.TextBox()
        Me.vmix2_fadedown = New System.Windows.Forms.TextBox()
        Me.vmix2_panel = New System.Windows.Forms.Panel()
        Me.vmix2_on = New System.Windows.Forms.RadioButton()
        Me.vmix2_off = New System.Windows.Forms.RadioButton()
        Me.vmix2_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmix2_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmix2_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_fader3 = New System.Windows.Forms.Label()
        Me.vmix3_srcname = New System.Windows.Forms.TextBox()
        Me.vmix3_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix3_instream = New System.Windows.Forms.ComboBox()
        Me.vmix3_ip = New System.Windows.Forms.ComboBox()
        Me.vmix3_gain = New System.Windows.Forms.TextBox()
        Me.vmix3_fadeup = New System.Windows.Forms.TextBox()
        Me.vmix3_fadedown = New System.Windows.Forms.TextBox()
        Me.vmix3_panel = New System.Windows.Forms.Panel()
        Me.vmix3_on = New System.Windows.Forms.RadioButton()
        Me.vmix3_off = New System.Windows.Forms.RadioButton()
        Me.vmix3_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmix3_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmix3_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_fader4 = New System.Windows.Forms.Label()
        Me.vmix4_srcname = New System.Windows.Forms.TextBox()
        Me.vmix4_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix4_instream = New System.Windows.Forms.ComboBox()
        Me.vmix4_ip = New System.Windows.Forms.ComboBox()
        Me.vmix4_gain = New System.Windows.Forms.TextBox()
        Me.vmix4_fadeup = New System.Windows.Forms.TextBox()
        Me.vmix4_fadedown = New System.Windows.Forms.TextBox()
        Me.vmix4_panel = New System.Windows.Forms.Panel()
        Me.vmix4_on = New System.Windows.Forms.RadioButton()
        Me.vmix4_off = New System.Windows.Forms.RadioButton()
        Me.vmix4_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmix4_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmix4_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_fader5 = New System.Windows.Forms.Label()
        Me.vmix5_srcname = New System.Windows.Forms.TextBox()
        Me.vmix5_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix5_instream = New System.Windows.Forms.ComboBox()
        Me.vmix5_ip = New System.Windows.Forms.ComboBox()
        Me.vmix5_gain = New System.Windows.Forms.TextBox()
        Me.vmix5_fadeup = New System.Windows.Forms.TextBox()
        Me.vmix5_fadedown = New System.Windows.Forms.TextBox()
        Me.vmix5_panel = New System.Windows.Forms.Panel()
        Me.vmix5_on = New System.Windows.Forms.RadioButton()
        Me.vmix5_off = New System.Windows.Forms.RadioButton()
        Me.vmix5_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmix5_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmix5_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_sub = New System.Windows.Forms.Label()
        Me.vmix_sub_name = New System.Windows.Forms.TextBox()
        Me.vmix_sub_srcnum = New System.Windows.Forms.TextBox()
        Me.vmix_sub_outsrctype = New System.Windows.Forms.ComboBox()
        Me.lbl_main = New System.Windows.Forms.Label()
        Me.vmixmain_outsrcnam = New System.Windows.Forms.TextBox()
        Me.vmixmain_outsrcnum = New System.Windows.Forms.TextBox()
        Me.vmixmain_outsrctype = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.vmix1_panel.SuspendLayout()
        Me.vmix2_panel.SuspendLayout()
        Me.vmix3_panel.SuspendLayout()
        Me.vmix4_panel.SuspendLayout()
        Me.vmix5_panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_inname
        '
        Me.lbl_inname.AutoSize = True
        Me.lbl_inname.Location = New System.Drawing.Point(52, 8)
        Me.lbl_inname.Name = "lbl_inname"
        Me.lbl_inname.TabIndex = 0
        Me.lbl_inname.Text = "Input Name"
        '
        'lbl_innum
        '
        Me.lbl_innum.AutoSize = True
        Me.lbl_innum.Location = New System.Drawing.Point(157, 8)
        Me.lbl_innum.Name = "lbl_innum"
        Me.lbl_innum.TabIndex = 1
        Me.lbl_innum.Text = "Livewire #"
        '
        'lbl_instream
        '
        Me.lbl_instream.AutoSize = True
        Me.lbl_instream.Location = New System.Drawing.Point(207, 8)
        Me.lbl_instream.Name = "lbl_instream"
        Me.lbl_instream.TabIndex = 2
        Me.lbl_instream.Text = "Stream"
        '
        'lbl_input
        '
        Me.lbl_input.AutoSize = True
        Me.lbl_input.Location = New System.Drawing.Point(297, 8)
        Me.lbl_input.Name = "lbl_input"
        Me.lbl_input.TabIndex = 3
        Me.lbl_input.Text = "Input"
        '
        'lbl_gain
        '
        Me.lbl_gain.AutoSize = True
        Me.lbl_gain.Location = New System.Drawing.Point(412, 8)
        Me.lbl_gain.Name = "lbl_gain"
        Me.lbl_gain.TabIndex = 4
        Me.lbl_gain.Text = "Gain"
        '
        'lbl_fadeup
        '
        Me.lbl_fadeup.AutoSize = True
        Me.lbl_fadeup.Location = New System.Drawing.Point(452, 8)
        Me.lbl_fadeup.Name = "lbl_fadeup"
        Me.lbl_fadeup.TabIndex = 5
        Me.lbl_fadeup.Text = "Up"
        '
        'lbl_fadedown
        '
        Me.lbl_fadedown.AutoSize = True
        Me.lbl_fadedown.Location = New System.Drawing.Point(492, 8)
        Me.lbl_fadedown.Name = "lbl_fadedown"
        Me.lbl_fadedown.TabIndex = 6
        Me.lbl_fadedown.Text = "Down"
        '
        'lbl_state
        '
        Me.lbl_state.AutoSize = True
        Me.lbl_state.Location = New System.Drawing.Point(532, 8)
        Me.lbl_state.Name = "lbl_state"
        Me.lbl_state.TabIndex = 7
        Me.lbl_state.Text = "State"
        '
        'lbl_outname
        '
        Me.lbl_outname.AutoSize = True
        Me.lbl_outname.Location = New System.Drawing.Point(625, 8)
        Me.lbl_outname.Name = "lbl_outname"
        Me.lbl_outname.TabIndex = 8
        Me.lbl_outname.Text = "Output Name"
        '
        'lbl_outnum
        '
        Me.lbl_outnum.AutoSize = True
        Me.lbl_outnum.Location = New System.Drawing.Point(730, 8)
        Me.lbl_outnum.Name = "lbl_outnum"
        Me.lbl_outnum.TabIndex = 9
        Me.lbl_outnum.Text = "Livewire #"
        '
        'lbl_outtype
        '
        Me.lbl_outtype.AutoSize = True
        Me.lbl_outtype.Location = New System.Drawing.Point(780, 8)
        Me.lbl_outtype.Name = "lbl_outtype"
        Me.lbl_outtype.TabIndex = 10
        Me.lbl_outtype.Text = "Stream Type"
        '
        'lbl_fader1
        '
        Me.lbl_fader1.AutoSize = True
        Me.lbl_fader1.Location = New System.Drawing.Point(3, 33)
        Me.lbl_fader1.Name = "lbl_fader1"
        Me.lbl_fader1.TabIndex = 11
        Me.lbl_fader1.Text = "Fader 1"
        '
        'vmix1_srcname
        '
        Me.vmix1_srcname.Location = New System.Drawing.Point(52, 30)
        Me.vmix1_srcname.Name = "vmix1_srcname"
        Me.vmix1_srcname.Size = New System.Drawing.Size(100, 20)
        Me.vmix1_srcname.TabIndex = 12
        '
        'vmix1_srcnum
        '
        Me.vmix1_srcnum.Location = New System.Drawing.Point(157, 30)
        Me.vmix1_srcnum.Name = "vmix1_srcnum"
        Me.vmix1_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix1_srcnum.TabIndex = 13
        '
        'vmix1_instream
        '
        Me.vmix1_instream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix1_instream.FormattingEnabled = True
        Me.vmix1_instream.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.vmix1_instream.Location = New System.Drawing.Point(207, 30)
        Me.vmix1_instream.Name = "vmix1_instream"
        Me.vmix1_instream.Size = New System.Drawing.Size(85, 21)
        Me.vmix1_instream.TabIndex = 14
        '
        'vmix1_ip
        '
        Me.vmix1_ip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix1_ip.FormattingEnabled = True
        Me.vmix1_ip.Location = New System.Drawing.Point(297, 30)
        Me.vmix1_ip.Name = "vmix1_ip"
        Me.vmix1_ip.Size = New System.Drawing.Size(110, 21)
        Me.vmix1_ip.TabIndex = 15
        '
        'vmix1_gain
        '
        Me.vmix1_gain.Location = New System.Drawing.Point(412, 30)
        Me.vmix1_gain.Name = "vmix1_gain"
        Me.vmix1_gain.Size = New System.Drawing.Size(35, 20)
        Me.vmix1_gain.TabIndex = 16
        Me.vmix1_gain.Text = "0"
        '
        'vmix1_fadeup
        '
        Me.vmix1_fadeup.Location = New System.Drawing.Point(452, 30)
        Me.vmix1_fadeup.Name = "vmix1_fadeup"
        Me.vmix1_fadeup.Size = New System.Drawing.Size(35, 20)
        Me.vmix1_fadeup.TabIndex = 17
        Me.vmix1_fadeup.Text = "0"
        '
        'vmix1_fadedown
        '
        Me.vmix1_fadedown.Location = New System.Drawing.Point(492, 30)
        Me.vmix1_fadedown.Name = "vmix1_fadedown"
        Me.vmix1_fadedown.Size = New System.Drawing.Size(35, 20)
        Me.vmix1_fadedown.TabIndex = 18
        Me.vmix1_fadedown.Text = "0"
        '
        'vmix1_panel
        '
        Me.vmix1_panel.Controls.Add(Me.vmix1_on)
        Me.vmix1_panel.Controls.Add(Me.vmix1_off)
        Me.vmix1_panel.Location = New System.Drawing.Point(532, 28)
        Me.vmix1_panel.Name = "vmix1_panel"
        Me.vmix1_panel.Size = New System.Drawing.Size(88, 24)
        Me.vmix1_panel.TabIndex = 19
        '
        'vmix1_on
        '
        Me.vmix1_on.AutoSize = True
        Me.vmix1_on.Location = New System.Drawing.Point(3, 3)
        Me.vmix1_on.Name = "vmix1_on"
        Me.vmix1_on.Size = New System.Drawing.Size(41, 17)
        Me.vmix1_on.TabIndex = 0
        Me.vmix1_on.Text = "On"
        Me.vmix1_on.UseVisualStyleBackColor = True
        '
        'vmix1_off
        '
        Me.vmix1_off.AutoSize = True
        Me.vmix1_off.Checked = True
        Me.vmix1_off.Location = New System.Drawing.Point(44, 3)
        Me.vmix1_off.Name = "vmix1_off"
        Me.vmix1_off.Size = New System.Drawing.Size(41, 17)
        Me.vmix1_off.TabIndex = 1
        Me.vmix1_off.TabStop = True
        Me.vmix1_off.Text = "Off"
        Me.vmix1_off.UseVisualStyleBackColor = True
        '
        'vmix1_outsrcnam
        '
        Me.vmix1_outsrcnam.Location = New System.Drawing.Point(625, 30)
        Me.vmix1_outsrcnam.Name = "vmix1_outsrcnam"
        Me.vmix1_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmix1_outsrcnam.TabIndex = 20
        '
        'vmix1_outsrcnum
        '
        Me.vmix1_outsrcnum.Location = New System.Drawing.Point(730, 30)
        Me.vmix1_outsrcnum.Name = "vmix1_outsrcnum"
        Me.vmix1_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix1_outsrcnum.TabIndex = 21
        '
        'vmix1_outsrctype
        '
        Me.vmix1_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix1_outsrctype.FormattingEnabled = True
        Me.vmix1_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix1_outsrctype.Location = New System.Drawing.Point(780, 30)
        Me.vmix1_outsrctype.Name = "vmix1_outsrctype"
        Me.vmix1_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix1_outsrctype.TabIndex = 22
        '
        'lbl_fader2
        '
        Me.lbl_fader2.AutoSize = True
        Me.lbl_fader2.Location = New System.Drawing.Point(3, 63)
        Me.lbl_fader2.Name = "lbl_fader2"
        Me.lbl_fader2.TabIndex = 23
        Me.lbl_fader2.Text = "Fader 2"
        '
        'vmix2_srcname
        '
        Me.vmix2_srcname.Location = New System.Drawing.Point(52, 60)
        Me.vmix2_srcname.Name = "vmix2_srcname"
        Me.vmix2_srcname.Size = New System.Drawing.Size(100, 20)
        Me.vmix2_srcname.TabIndex = 24
        '
        'vmix2_srcnum
        '
        Me.vmix2_srcnum.Location = New System.Drawing.Point(157, 60)
        Me.vmix2_srcnum.Name = "vmix2_srcnum"
        Me.vmix2_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix2_srcnum.TabIndex = 25
        '
        'vmix2_instream
        '
        Me.vmix2_instream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix2_instream.FormattingEnabled = True
        Me.vmix2_instream.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.vmix2_instream.Location = New System.Drawing.Point(207, 60)
        Me.vmix2_instream.Name = "vmix2_instream"
        Me.vmix2_instream.Size = New System.Drawing.Size(85, 21)
        Me.vmix2_instream.TabIndex = 26
        '
        'vmix2_ip
        '
        Me.vmix2_ip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix2_ip.FormattingEnabled = True
        Me.vmix2_ip.Location = New System.Drawing.Point(297, 60)
        Me.vmix2_ip.Name = "vmix2_ip"
        Me.vmix2_ip.Size = New System.Drawing.Size(110, 21)
        Me.vmix2_ip.TabIndex = 27
        '
        'vmix2_gain
        '
        Me.vmix2_gain.Location = New System.Drawing.Point(412, 60)
        Me.vmix2_gain.Name = "vmix2_gain"
        Me.vmix2_gain.Size = New System.Drawing.Size(35, 20)
        Me.vmix2_gain.TabIndex = 28
        Me.vmix2_gain.Text = "0"
        '
        'vmix2_fadeup
        '
        Me.vmix2_fadeup.Location = New System.Drawing.Point(452, 60)
        Me.vmix2_fadeup.Name = "vmix2_fadeup"
        Me.vmix2_fadeup.Size = New System.Drawing.Size(35, 20)
        Me.vmix2_fadeup.TabIndex = 29
        Me.vmix2_fadeup.Text = "0"
        '
        'vmix2_fadedown
        '
        Me.vmix2_fadedown.Location = New System.Drawing.Point(492, 60)
        Me.vmix2_fadedown.Name = "vmix2_fadedown"
        Me.vmix2_fadedown.Size = New System.Drawing.Size(35, 20)
        Me.vmix2_fadedown.TabIndex = 30
        Me.vmix2_fadedown.Text = "0"
        '
        'vmix2_panel
        '
        Me.vmix2_panel.Controls.Add(Me.vmix2_on)
        Me.vmix2_panel.Controls.Add(Me.vmix2_off)
        Me.vmix2_panel.Location = New System.Drawing.Point(532, 58)
        Me.vmix2_panel.Name = "vmix2_panel"
        Me.vmix2_panel.Size = New System.Drawing.Size(88, 24)
        Me.vmix2_panel.TabIndex = 31
        '
        'vmix2_on
        '
        Me.vmix2_on.AutoSize = True
        Me.vmix2_on.Location = New System.Drawing.Point(3, 3)
        Me.vmix2_on.Name = "vmix2_on"
        Me.vmix2_on.Size = New System.Drawing.Size(41, 17)
        Me.vmix2_on.TabIndex = 0
        Me.vmix2_on.Text = "On"
        Me.vmix2_on.UseVisualStyleBackColor = True
        '
        'vmix2_off
        '
        Me.vmix2_off.AutoSize = True
        Me.vmix2_off.Checked = True
        Me.vmix2_off.Location = New System.Drawing.Point(44, 3)
        Me.vmix2_off.Name = "vmix2_off"
        Me.vmix2_off.Size = New System.Drawing.Size(41, 17)
        Me.vmix2_off.TabIndex = 1
        Me.vmix2_off.TabStop = True
        Me.vmix2_off.Text = "Off"
        Me.vmix2_off.UseVisualStyleBackColor = True
        '
        'vmix2_outsrcnam
        '
        Me.vmix2_outsrcnam.Location = New System.Drawing.Point(625, 60)
        Me.vmix2_outsrcnam.Name = "vmix2_outsrcnam"
        Me.vmix2_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmix2_outsrcnam.TabIndex = 32
        '
        'vmix2_outsrcnum
        '
        Me.vmix2_outsrcnum.Location = New System.Drawing.Point(730, 60)
        Me.vmix2_outsrcnum.Name = "vmix2_outsrcnum"
        Me.vmix2_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix2_outsrcnum.TabIndex = 33
        '
        'vmix2_outsrctype
        '
        Me.vmix2_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix2_outsrctype.FormattingEnabled = True
        Me.vmix2_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix2_outsrctype.Location = New System.Drawing.Point(780, 60)
        Me.vmix2_outsrctype.Name = "vmix2_outsrctype"
        Me.vmix2_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix2_outsrctype.TabIndex = 34
        '
        'lbl_fader3
        '
        Me.lbl_fader3.AutoSize = True
        Me.lbl_fader3.Location = New System.Drawing.Point(3, 93)
        Me.lbl_fader3.Name = "lbl_fader3"
        Me.lbl_fader3.TabIndex = 35
        Me.lbl_fader3.Text = "Fader 3"
        '
        'vmix3_srcname
        '
        Me.vmix3_srcname.Location = New System.Drawing.Point(52, 90)
        Me.vmix3_srcname.Name = "vmix3_srcname"
        Me.vmix3_srcname.Size = New System.Drawing.Size(100, 20)
        Me.vmix3_srcname.TabIndex = 36
        '
        'vmix3_srcnum
        '
        Me.vmix3_srcnum.Location = New System.Drawing.Point(157, 90)
        Me.vmix3_srcnum.Name = "vmix3_srcnum"
        Me.vmix3_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix3_srcnum.TabIndex = 37
        '
        'vmix3_instream
        '
        Me.vmix3_instream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix3_instream.FormattingEnabled = True
        Me.vmix3_instream.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.vmix3_instream.Location = New System.Drawing.Point(207, 90)
        Me.vmix3_instream.Name = "vmix3_instream"
        Me.vmix3_instream.Size = New System.Drawing.Size(85, 21)
        Me.vmix3_instream.TabIndex = 38
        '
        'vmix3_ip
        '
        Me.vmix3_ip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix3_ip.FormattingEnabled = True
        Me.vmix3_ip.Location = New System.Drawing.Point(297, 90)
        Me.vmix3_ip.Name = "vmix3_ip"
        Me.vmix3_ip.Size = New System.Drawing.Size(110, 21)
        Me.vmix3_ip.TabIndex = 39
        '
        'vmix3_gain
        '
        Me.vmix3_gain.Location = New System.Drawing.Point(412, 90)
        Me.vmix3_gain.Name = "vmix3_gain"
        Me.vmix3_gain.Size = New System.Drawing.Size(35, 20)
        Me.vmix3_gain.TabIndex = 40
        Me.vmix3_gain.Text = "0"
        '
        'vmix3_fadeup
        '
        Me.vmix3_fadeup.Location = New System.Drawing.Point(452, 90)
        Me.vmix3_fadeup.Name = "vmix3_fadeup"
        Me.vmix3_fadeup.Size = New System.Drawing.Size(35, 20)
        Me.vmix3_fadeup.TabIndex = 41
        Me.vmix3_fadeup.Text = "0"
        '
        'vmix3_fadedown
        '
        Me.vmix3_fadedown.Location = New System.Drawing.Point(492, 90)
        Me.vmix3_fadedown.Name = "vmix3_fadedown"
        Me.vmix3_fadedown.Size = New System.Drawing.Size(35, 20)
        Me.vmix3_fadedown.TabIndex = 42
        Me.vmix3_fadedown.Text = "0"
        '
        'vmix3_panel
        '
        Me.vmix3_panel.Controls.Add(Me.vmix3_on)
        Me.vmix3_panel.Controls.Add(Me.vmix3_off)
        Me.vmix3_panel.Location = New System.Drawing.Point(532, 88)
        Me.vmix3_panel.Name = "vmix3_panel"
        Me.vmix3_panel.Size = New System.Drawing.Size(88, 24)
        Me.vmix3_panel.TabIndex = 43
        '
        'vmix3_on
        '
        Me.vmix3_on.AutoSize = True
        Me.vmix3_on.Location = New System.Drawing.Point(3, 3)
        Me.vmix3_on.Name = "vmix3_on"
        Me.vmix3_on.Size = New System.Drawing.Size(41, 17)
        Me.vmix3_on.TabIndex = 0
        Me.vmix3_on.Text = "On"
        Me.vmix3_on.UseVisualStyleBackColor = True
        '
        'vmix3_off
        '
        Me.vmix3_off.AutoSize = True
        Me.vmix3_off.Checked = True
        Me.vmix3_off.Location = New System.Drawing.Point(44, 3)
        Me.vmix3_off.Name = "vmix3_off"
        Me.vmix3_off.Size = New System.Drawing.Size(41, 17)
        Me.vmix3_off.TabIndex = 1
        Me.vmix3_off.TabStop = True
        Me.vmix3_off.Text = "Off"
        Me.vmix3_off.UseVisualStyleBackColor = True
        '
        'vmix3_outsrcnam
        '
        Me.vmix3_outsrcnam.Location = New System.Drawing.Point(625, 90)
        Me.vmix3_outsrcnam.Name = "vmix3_outsrcnam"
        Me.vmix3_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmix3_outsrcnam.TabIndex = 44
        '
        'vmix3_outsrcnum
        '
        Me.vmix3_outsrcnum.Location = New System.Drawing.Point(730, 90)
        Me.vmix3_outsrcnum.Name = "vmix3_outsrcnum"
        Me.vmix3_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix3_outsrcnum.TabIndex = 45
        '
        'vmix3_outsrctype
        '
        Me.vmix3_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix3_outsrctype.FormattingEnabled = True
        Me.vmix3_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix3_outsrctype.Location = New System.Drawing.Point(780, 90)
        Me.vmix3_outsrctype.Name = "vmix3_outsrctype"
        Me.vmix3_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix3_outsrctype.TabIndex = 46
        '
        'lbl_fader4
        '
        Me.lbl_fader4.AutoSize = True
        Me.lbl_fader4.Location = New System.Drawing.Point(3, 123)
        Me.lbl_fader4.Name = "lbl_fader4"
        Me.lbl_fader4.TabIndex = 47
        Me.lbl_fader4.Text = "Fader 4"
        '
        'vmix4_srcname
        '
        Me.vmix4_srcname.Location = New System.Drawing.Point(52, 120)
        Me.vmix4_srcname.Name = "vmix4_srcname"
        Me.vmix4_srcname.Size = New System.Drawing.Size(100, 20)
        Me.vmix4_srcname.TabIndex = 48
        '
        'vmix4_srcnum
        '
        Me.vmix4_srcnum.Location = New System.Drawing.Point(157, 120)
        Me.vmix4_srcnum.Name = "vmix4_srcnum"
        Me.vmix4_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix4_srcnum.TabIndex = 49
        '
        'vmix4_instream
        '
        Me.vmix4_instream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix4_instream.FormattingEnabled = True
        Me.vmix4_instream.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.vmix4_instream.Location = New System.Drawing.Point(207, 120)
        Me.vmix4_instream.Name = "vmix4_instream"
        Me.vmix4_instream.Size = New System.Drawing.Size(85, 21)
        Me.vmix4_instream.TabIndex = 50
        '
        'vmix4_ip
        '
        Me.vmix4_ip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix4_ip.FormattingEnabled = True
        Me.vmix4_ip.Location = New System.Drawing.Point(297, 120)
        Me.vmix4_ip.Name = "vmix4_ip"
        Me.vmix4_ip.Size = New System.Drawing.Size(110, 21)
        Me.vmix4_ip.TabIndex = 51
        '
        'vmix4_gain
        '
        Me.vmix4_gain.Location = New System.Drawing.Point(412, 120)
        Me.vmix4_gain.Name = "vmix4_gain"
        Me.vmix4_gain.Size = New System.Drawing.Size(35, 20)
        Me.vmix4_gain.TabIndex = 52
        Me.vmix4_gain.Text = "0"
        '
        'vmix4_fadeup
        '
        Me.vmix4_fadeup.Location = New System.Drawing.Point(452, 120)
        Me.vmix4_fadeup.Name = "vmix4_fadeup"
        Me.vmix4_fadeup.Size = New System.Drawing.Size(35, 20)
        Me.vmix4_fadeup.TabIndex = 53
        Me.vmix4_fadeup.Text = "0"
        '
        'vmix4_fadedown
        '
        Me.vmix4_fadedown.Location = New System.Drawing.Point(492, 120)
        Me.vmix4_fadedown.Name = "vmix4_fadedown"
        Me.vmix4_fadedown.Size = New System.Drawing.Size(35, 20)
        Me.vmix4_fadedown.TabIndex = 54
        Me.vmix4_fadedown.Text = "0"
        '
        'vmix4_panel
        '
        Me.vmix4_panel.Controls.Add(Me.vmix4_on)
        Me.vmix4_panel.Controls.Add(Me.vmix4_off)
        Me.vmix4_panel.Location = New System.Drawing.Point(532, 118)
        Me.vmix4_panel.Name = "vmix4_panel"
        Me.vmix4_panel.Size = New System.Drawing.Size(88, 24)
        Me.vmix4_panel.TabIndex = 55
        '
        'vmix4_on
        '
        Me.vmix4_on.AutoSize = True
        Me.vmix4_on.Location = New System.Drawing.Point(3, 3)
        Me.vmix4_on.Name = "vmix4_on"
        Me.vmix4_on.Size = New System.Drawing.Size(41, 17)
        Me.vmix4_on.TabIndex = 0
        Me.vmix4_on.Text = "On"
        Me.vmix4_on.UseVisualStyleBackColor = True
        '
        'vmix4_off
        '
        Me.vmix4_off.AutoSize = True
        Me.vmix4_off.Checked = True
        Me.vmix4_off.Location = New System.Drawing.Point(44, 3)
        Me.vmix4_off.Name = "vmix4_off"
        Me.vmix4_off.Size = New System.Drawing.Size(41, 17)
        Me.vmix4_off.TabIndex = 1
        Me.vmix4_off.TabStop = True
        Me.vmix4_off.Text = "Off"
        Me.vmix4_off.UseVisualStyleBackColor = True
        '
        'vmix4_outsrcnam
        '
        Me.vmix4_outsrcnam.Location = New System.Drawing.Point(625, 120)
        Me.vmix4_outsrcnam.Name = "vmix4_outsrcnam"
        Me.vmix4_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmix4_outsrcnam.TabIndex = 56
        '
        'vmix4_outsrcnum
        '
        Me.vmix4_outsrcnum.Location = New System.Drawing.Point(730, 120)
        Me.vmix4_outsrcnum.Name = "vmix4_outsrcnum"
        Me.vmix4_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix4_outsrcnum.TabIndex = 57
        '
        'vmix4_outsrctype
        '
        Me.vmix4_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix4_outsrctype.FormattingEnabled = True
        Me.vmix4_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix4_outsrctype.Location = New System.Drawing.Point(780, 120)
        Me.vmix4_outsrctype.Name = "vmix4_outsrctype"
        Me.vmix4_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix4_outsrctype.TabIndex = 58
        '
        'lbl_fader5
        '
        Me.lbl_fader5.AutoSize = True
        Me.lbl_fader5.Location = New System.Drawing.Point(3, 153)
        Me.lbl_fader5.Name = "lbl_fader5"
        Me.lbl_fader5.TabIndex = 59
        Me.lbl_fader5.Text = "Fader 5"
        '
        'vmix5_srcname
        '
        Me.vmix5_srcname.Location = New System.Drawing.Point(52, 150)
        Me.vmix5_srcname.Name = "vmix5_srcname"
        Me.vmix5_srcname.Size = New System.Drawing.Size(100, 20)
        Me.vmix5_srcname.TabIndex = 60
        '
        'vmix5_srcnum
        '
        Me.vmix5_srcnum.Location = New System.Drawing.Point(157, 150)
        Me.vmix5_srcnum.Name = "vmix5_srcnum"
        Me.vmix5_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix5_srcnum.TabIndex = 61
        '
        'vmix5_instream
        '
        Me.vmix5_instream.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix5_instream.FormattingEnabled = True
        Me.vmix5_instream.Items.AddRange(New Object() {"From Source", "To Source"})
        Me.vmix5_instream.Location = New System.Drawing.Point(207, 150)
        Me.vmix5_instream.Name = "vmix5_instream"
        Me.vmix5_instream.Size = New System.Drawing.Size(85, 21)
        Me.vmix5_instream.TabIndex = 62
        '
        'vmix5_ip
        '
        Me.vmix5_ip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix5_ip.FormattingEnabled = True
        Me.vmix5_ip.Location = New System.Drawing.Point(297, 150)
        Me.vmix5_ip.Name = "vmix5_ip"
        Me.vmix5_ip.Size = New System.Drawing.Size(110, 21)
        Me.vmix5_ip.TabIndex = 63
        '
        'vmix5_gain
        '
        Me.vmix5_gain.Location = New System.Drawing.Point(412, 150)
        Me.vmix5_gain.Name = "vmix5_gain"
        Me.vmix5_gain.Size = New System.Drawing.Size(35, 20)
        Me.vmix5_gain.TabIndex = 64
        Me.vmix5_gain.Text = "0"
        '
        'vmix5_fadeup
        '
        Me.vmix5_fadeup.Location = New System.Drawing.Point(452, 150)
        Me.vmix5_fadeup.Name = "vmix5_fadeup"
        Me.vmix5_fadeup.Size = New System.Drawing.Size(35, 20)
        Me.vmix5_fadeup.TabIndex = 65
        Me.vmix5_fadeup.Text = "0"
        '
        'vmix5_fadedown
        '
        Me.vmix5_fadedown.Location = New System.Drawing.Point(492, 150)
        Me.vmix5_fadedown.Name = "vmix5_fadedown"
        Me.vmix5_fadedown.Size = New System.Drawing.Size(35, 20)
        Me.vmix5_fadedown.TabIndex = 66
        Me.vmix5_fadedown.Text = "0"
        '
        'vmix5_panel
        '
        Me.vmix5_panel.Controls.Add(Me.vmix5_on)
        Me.vmix5_panel.Controls.Add(Me.vmix5_off)
        Me.vmix5_panel.Location = New System.Drawing.Point(532, 148)
        Me.vmix5_panel.Name = "vmix5_panel"
        Me.vmix5_panel.Size = New System.Drawing.Size(88, 24)
        Me.vmix5_panel.TabIndex = 67
        '
        'vmix5_on
        '
        Me.vmix5_on.AutoSize = True
        Me.vmix5_on.Location = New System.Drawing.Point(3, 3)
        Me.vmix5_on.Name = "vmix5_on"
        Me.vmix5_on.Size = New System.Drawing.Size(41, 17)
        Me.vmix5_on.TabIndex = 0
        Me.vmix5_on.Text = "On"
        Me.vmix5_on.UseVisualStyleBackColor = True
        '
        'vmix5_off
        '
        Me.vmix5_off.AutoSize = True
        Me.vmix5_off.Checked = True
        Me.vmix5_off.Location = New System.Drawing.Point(44, 3)
        Me.vmix5_off.Name = "vmix5_off"
        Me.vmix5_off.Size = New System.Drawing.Size(41, 17)
        Me.vmix5_off.TabIndex = 1
        Me.vmix5_off.TabStop = True
        Me.vmix5_off.Text = "Off"
        Me.vmix5_off.UseVisualStyleBackColor = True
        '
        'vmix5_outsrcnam
        '
        Me.vmix5_outsrcnam.Location = New System.Drawing.Point(625, 150)
        Me.vmix5_outsrcnam.Name = "vmix5_outsrcnam"
        Me.vmix5_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmix5_outsrcnam.TabIndex = 68
        '
        'vmix5_outsrcnum
        '
        Me.vmix5_outsrcnum.Location = New System.Drawing.Point(730, 150)
        Me.vmix5_outsrcnum.Name = "vmix5_outsrcnum"
        Me.vmix5_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix5_outsrcnum.TabIndex = 69
        '
        'vmix5_outsrctype
        '
        Me.vmix5_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix5_outsrctype.FormattingEnabled = True
        Me.vmix5_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix5_outsrctype.Location = New System.Drawing.Point(780, 150)
        Me.vmix5_outsrctype.Name = "vmix5_outsrctype"
        Me.vmix5_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix5_outsrctype.TabIndex = 70
        '
        'lbl_sub
        '
        Me.lbl_sub.AutoSize = True
        Me.lbl_sub.Location = New System.Drawing.Point(532, 193)
        Me.lbl_sub.Name = "lbl_sub"
        Me.lbl_sub.TabIndex = 71
        Me.lbl_sub.Text = "Sub Output"
        '
        'vmix_sub_name
        '
        Me.vmix_sub_name.Location = New System.Drawing.Point(625, 190)
        Me.vmix_sub_name.Name = "vmix_sub_name"
        Me.vmix_sub_name.Size = New System.Drawing.Size(100, 20)
        Me.vmix_sub_name.TabIndex = 72
        '
        'vmix_sub_srcnum
        '
        Me.vmix_sub_srcnum.Location = New System.Drawing.Point(730, 190)
        Me.vmix_sub_srcnum.Name = "vmix_sub_srcnum"
        Me.vmix_sub_srcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmix_sub_srcnum.TabIndex = 73
        '
        'vmix_sub_outsrctype
        '
        Me.vmix_sub_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmix_sub_outsrctype.FormattingEnabled = True
        Me.vmix_sub_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmix_sub_outsrctype.Location = New System.Drawing.Point(780, 190)
        Me.vmix_sub_outsrctype.Name = "vmix_sub_outsrctype"
        Me.vmix_sub_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmix_sub_outsrctype.TabIndex = 74
        '
        'lbl_main
        '
        Me.lbl_main.AutoSize = True
        Me.lbl_main.Location = New System.Drawing.Point(532, 223)
        Me.lbl_main.Name = "lbl_main"
        Me.lbl_main.TabIndex = 75
        Me.lbl_main.Text = "Main Output"
        '
        'vmixmain_outsrcnam
        '
        Me.vmixmain_outsrcnam.Location = New System.Drawing.Point(625, 220)
        Me.vmixmain_outsrcnam.Name = "vmixmain_outsrcnam"
        Me.vmixmain_outsrcnam.Size = New System.Drawing.Size(100, 20)
        Me.vmixmain_outsrcnam.TabIndex = 76
        '
        'vmixmain_outsrcnum
        '
        Me.vmixmain_outsrcnum.Location = New System.Drawing.Point(730, 220)
        Me.vmixmain_outsrcnum.Name = "vmixmain_outsrcnum"
        Me.vmixmain_outsrcnum.Size = New System.Drawing.Size(45, 20)
        Me.vmixmain_outsrcnum.TabIndex = 77
        '
        'vmixmain_outsrctype
        '
        Me.vmixmain_outsrctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vmixmain_outsrctype.FormattingEnabled = True
        Me.vmixmain_outsrctype.Items.AddRange(New Object() {"Standard", "Live", "AES67", "Disabled", "Medium"})
        Me.vmixmain_outsrctype.Location = New System.Drawing.Point(780, 220)
        Me.vmixmain_outsrctype.Name = "vmixmain_outsrctype"
        Me.vmixmain_outsrctype.Size = New System.Drawing.Size(80, 21)
        Me.vmixmain_outsrctype.TabIndex = 78
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'v_mix
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Controls.Add(Me.vmixmain_outsrctype)
        Me.Controls.Add(Me.vmixmain_outsrcnum)
        Me.Controls.Add(Me.vmixmain_outsrcnam)
        Me.Controls.Add(Me.lbl_main)
        Me.Controls.Add(Me.vmix_sub_outsrctype)
        Me.Controls.Add(Me.vmix_sub_srcnum)
        Me.Controls.Add(Me.vmix_sub_name)
        Me.Controls.Add(Me.lbl_sub)
        Me.Controls.Add(Me.vmix5_outsrctype)
        Me.Controls.Add(Me.vmix5_outsrcnum)
        Me.Controls.Add(Me.vmix5_outsrcnam)
        Me.Controls.Add(Me.vmix5_panel)
        Me.Controls.Add(Me.vmix5_fadedown)
        Me.Controls.Add(Me.vmix5_fadeup)
        Me.Controls.Add(Me.vmix5_gain)
        Me.Controls.Add(Me.vmix5_ip)
        Me.Controls.Add(Me.vmix5_instream)
        Me.Controls.Add(Me.vmix5_srcnum)
        Me.Controls.Add(Me.vmix5_srcname)
        Me.Controls.Add(Me.lbl_fader5)
        Me.Controls.Add(Me.vmix4_outsrctype)
        Me.Controls.Add(Me.vmix4_outsrcnum)
        Me.Controls.Add(Me.vmix4_outsrcnam)
        Me.Controls.Add(Me.vmix4_panel)
        Me.Controls.Add(Me.vmix4_fadedown)
        Me.Controls.Add(Me.vmix4_fadeup)
        Me.Controls.Add(Me.vmix4_gain)
        Me.Controls.Add(Me.vmix4_ip)
        Me.Controls.Add(Me.vmix4_instream)
        Me.Controls.Add(Me.vmix4_srcnum)
        Me.Controls.Add(Me.vmix4_srcname)
        Me.Controls.Add(Me.lbl_fader4)
        Me.Controls.Add(Me.vmix3_outsrctype)
        Me.Controls.Add(Me.vmix3_outsrcnum)
        Me.Controls.Add(Me.vmix3_outsrcnam)
        Me.Controls.Add(Me.vmix3_panel)
        Me.Controls.Add(Me.vmix3_fadedown)
        Me.Controls.Add(Me.vmix3_fadeup)
        Me.Controls.Add(Me.vmix3_gain)
        Me.Controls.Add(Me.vmix3_ip)
        Me.Controls.Add(Me.vmix3_instream)
        Me.Controls.Add(Me.vmix3_srcnum)
        Me.Controls.Add(Me.vmix3_srcname)
        Me.Controls.Add(Me.lbl_fader3)
        Me.Controls.Add(Me.vmix2_outsrctype)
        Me.Controls.Add(Me.vmix2_outsrcnum)
        Me.Controls.Add(Me.vmix2_outsrcnam)
        Me.Controls.Add(Me.vmix2_panel)
        Me.Controls.Add(Me.vmix2_fadedown)
        Me.Controls.Add(Me.vmix2_fadeup)
        Me.Controls.Add(Me.vmix2_gain)
        Me.Controls.Add(Me.vmix2_ip)
        Me.Controls.Add(Me.vmix2_instream)
        Me.Controls.Add(Me.vmix2_srcnum)
        Me.Controls.Add(Me.vmix2_srcname)
        Me.Controls.Add(Me.lbl_fader2)
        Me.Controls.Add(Me.vmix1_outsrctype)
        Me.Controls.Add(Me.vmix1_outsrcnum)
        Me.Controls.Add(Me.vmix1_outsrcnam)
        Me.Controls.Add(Me.vmix1_panel)
        Me.Controls.Add(Me.vmix1_fadedown)
        Me.Controls.Add(Me.vmix1_fadeup)
        Me.Controls.Add(Me.vmix1_gain)
        Me.Controls.Add(Me.vmix1_ip)
        Me.Controls.Add(Me.vmix1_instream)
        Me.Controls.Add(Me.vmix1_srcnum)
        Me.Controls.Add(Me.vmix1_srcname)
        Me.Controls.Add(Me.lbl_fader1)
        Me.Controls.Add(Me.lbl_outtype)
        Me.Controls.Add(Me.lbl_outnum)
        Me.Controls.Add(Me.lbl_outname)
        Me.Controls.Add(Me.lbl_state)
        Me.Controls.Add(Me.lbl_fadedown)
        Me.Controls.Add(Me.lbl_fadeup)
        Me.Controls.Add(Me.lbl_gain)
        Me.Controls.Add(Me.lbl_input)
        Me.Controls.Add(Me.lbl_instream)
        Me.Controls.Add(Me.lbl_innum)
        Me.Controls.Add(Me.lbl_inname)
        Me.Name = "v_mix"
        Me.Size = New System.Drawing.Size(865, 250)
        Me.vmix1_panel.ResumeLayout(False)
        Me.vmix1_panel.PerformLayout()
        Me.vmix2_panel.ResumeLayout(False)
        Me.vmix2_panel.PerformLayout()
        Me.vmix3_panel.ResumeLayout(False)
        Me.vmix3_panel.PerformLayout()
        Me.vmix4_panel.ResumeLayout(False)
        Me.vmix4_panel.PerformLayout()
        Me.vmix5_panel.ResumeLayout(False)
        Me.vmix5_panel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_inname As Label
    Friend WithEvents lbl_innum As Label
    Friend WithEvents lbl_instream As Label
    Friend WithEvents lbl_input As Label
    Friend WithEvents lbl_gain As Label
    Friend WithEvents lbl_fadeup As Label
    Friend WithEvents lbl_fadedown As Label
    Friend WithEvents lbl_state As Label
    Friend WithEvents lbl_outname As Label
    Friend WithEvents lbl_outnum As Label
    Friend WithEvents lbl_outtype As Label
    Friend WithEvents lbl_fader1 As Label
    Friend WithEvents vmix1_srcname As TextBox
    Friend WithEvents vmix1_srcnum As TextBox
    Friend WithEvents vmix1_instream As ComboBox
    Friend WithEvents vmix1_ip As ComboBox
    Friend WithEvents vmix1_gain As TextBox
    Friend WithEvents vmix1_fadeup As TextBox
    Friend WithEvents vmix1_fadedown As TextBox
    Friend WithEvents vmix1_panel As Panel
    Friend WithEvents vmix1_on As RadioButton
    Friend WithEvents vmix1_off As RadioButton
    Friend WithEvents vmix1_outsrcnam As TextBox
    Friend WithEvents vmix1_outsrcnum As TextBox
    Friend WithEvents vmix1_outsrctype As ComboBox
    Friend WithEvents lbl_fader2 As Label
    Friend WithEvents vmix2_srcname As TextBox
    Friend WithEvents vmix2_srcnum As TextBox
    Friend WithEvents vmix2_instream As ComboBox
    Friend WithEvents vmix2_ip As ComboBox
    Friend WithEvents vmix2_gain As TextBox
    Friend WithEvents vmix2_fadeup As TextBox
    Friend WithEvents vmix2_fadedown As TextBox
    Friend WithEvents vmix2_panel As Panel
    Friend WithEvents vmix2_on As RadioButton
    Friend WithEvents vmix2_off As RadioButton
    Friend WithEvents vmix2_outsrcnam As TextBox
    Friend WithEvents vmix2_outsrcnum As TextBox
    Friend WithEvents vmix2_outsrctype As ComboBox
    Friend WithEvents lbl_fader3 As Label
    Friend WithEvents vmix3_srcname As TextBox
    Friend WithEvents vmix3_srcnum As TextBox
    Friend WithEvents vmix3_instream As ComboBox
    Friend WithEvents vmix3_ip As ComboBox
    Friend WithEvents vmix3_gain As TextBox
    Friend WithEvents vmix3_fadeup As TextBox
    Friend WithEvents vmix3_fadedown As TextBox
    Friend WithEvents vmix3_panel As Panel
    Friend WithEvents vmix3_on As RadioButton
    Friend WithEvents vmix3_off As RadioButton
    Friend WithEvents vmix3_outsrcnam As TextBox
    Friend WithEvents vmix3_outsrcnum As TextBox
    Friend WithEvents vmix3_outsrctype As ComboBox
    Friend WithEvents lbl_fader4 As Label
    Friend WithEvents vmix4_srcname As TextBox
    Friend WithEvents vmix4_srcnum As TextBox
    Friend WithEvents vmix4_instream As ComboBox
    Friend WithEvents vmix4_ip As ComboBox
    Friend WithEvents vmix4_gain As TextBox
    Friend WithEvents vmix4_fadeup As TextBox
    Friend WithEvents vmix4_fadedown As TextBox
    Friend WithEvents vmix4_panel As Panel
    Friend WithEvents vmix4_on As RadioButton
    Friend WithEvents vmix4_off As RadioButton
    Friend WithEvents vmix4_outsrcnam As TextBox
    Friend WithEvents vmix4_outsrcnum As TextBox
    Friend WithEvents vmix4_outsrctype As ComboBox
    Friend WithEvents lbl_fader5 As Label
    Friend WithEvents vmix5_srcname As TextBox
    Friend WithEvents vmix5_srcnum As TextBox
    Friend WithEvents vmix5_instream As ComboBox
    Friend WithEvents vmix5_ip As ComboBox
    Friend WithEvents vmix5_gain As TextBox
    Friend WithEvents vmix5_fadeup As TextBox
    Friend WithEvents vmix5_fadedown As TextBox
    Friend WithEvents vmix5_panel As Panel
    Friend WithEvents vmix5_on As RadioButton
    Friend WithEvents vmix5_off As RadioButton
    Friend WithEvents vmix5_outsrcnam As TextBox
    Friend WithEvents vmix5_outsrcnum As TextBox
    Friend WithEvents vmix5_outsrctype As ComboBox
    Friend WithEvents lbl_sub As Label
    Friend WithEvents vmix_sub_name As TextBox
    Friend WithEvents vmix_sub_srcnum As TextBox
    Friend WithEvents vmix_sub_outsrctype As ComboBox
    Friend WithEvents lbl_main As Label
    Friend WithEvents vmixmain_outsrcnam As TextBox
    Friend WithEvents vmixmain_outsrcnum As TextBox
    Friend WithEvents vmixmain_outsrctype As ComboBox
    Friend WithEvents Timer1 As Timer
End Class
