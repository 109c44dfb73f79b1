<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PDM
    Inherits System.Windows.Forms.UserControl

    'PDM overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.port4_gpi_pin5 = New System.Windows.Forms.ComboBox()
        Me.port4_gpi_pin4 = New System.Windows.Forms.ComboBox()
        Me.port4_gpi_pin3 = New System.Windows.Forms.ComboBox()
        Me.port4_gpi_pin2 = New System.Windows.Forms.ComboBox()
        Me.port4_gpo_pin5 = New System.Windows.Forms.ComboBox()
        Me.port4_gpo_pin4 = New System.Windows.Forms.ComboBox()
        Me.port4_gpo_pin3 = New System.Windows.Forms.ComboBox()
        Me.port4_gpo_pin2 = New System.Windows.Forms.ComboBox()
        Me.port4_gpo_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.port4_gpi_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.port3_gpi_pin5 = New System.Windows.Forms.ComboBox()
        Me.port3_gpi_pin4 = New System.Windows.Forms.ComboBox()
        Me.port3_gpi_pin3 = New System.Windows.Forms.ComboBox()
        Me.port3_gpi_pin2 = New System.Windows.Forms.ComboBox()
        Me.port3_gpo_pin5 = New System.Windows.Forms.ComboBox()
        Me.port3_gpo_pin4 = New System.Windows.Forms.ComboBox()
        Me.port3_gpo_pin3 = New System.Windows.Forms.ComboBox()
        Me.port3_gpo_pin2 = New System.Windows.Forms.ComboBox()
        Me.port3_gpo_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.port3_gpi_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.port2_gpi_pin5 = New System.Windows.Forms.ComboBox()
        Me.port2_gpi_pin4 = New System.Windows.Forms.ComboBox()
        Me.port2_gpi_pin3 = New System.Windows.Forms.ComboBox()
        Me.port2_gpi_pin2 = New System.Windows.Forms.ComboBox()
        Me.port2_gpo_pin5 = New System.Windows.Forms.ComboBox()
        Me.port2_gpo_pin4 = New System.Windows.Forms.ComboBox()
        Me.port2_gpo_pin3 = New System.Windows.Forms.ComboBox()
        Me.port2_gpo_pin2 = New System.Windows.Forms.ComboBox()
        Me.port2_gpo_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.port2_gpi_pin1 = New System.Windows.Forms.ComboBox()
        Me.port1_gpi_pin5 = New System.Windows.Forms.ComboBox()
        Me.port1_gpi_pin4 = New System.Windows.Forms.ComboBox()
        Me.port1_gpi_pin3 = New System.Windows.Forms.ComboBox()
        Me.port1_gpi_pin2 = New System.Windows.Forms.ComboBox()
        Me.port1_gpo_pin5 = New System.Windows.Forms.ComboBox()
        Me.port1_gpo_pin4 = New System.Windows.Forms.ComboBox()
        Me.port1_gpo_pin3 = New System.Windows.Forms.ComboBox()
        Me.port1_gpo_pin2 = New System.Windows.Forms.ComboBox()
        Me.port1_gpo_pin1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.port1_gpi_pin1 = New System.Windows.Forms.ComboBox()
        Me.bottomline = New System.Windows.Forms.TextBox()
        Me.middleline = New System.Windows.Forms.TextBox()
        Me.topline = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.dumpbutton = New System.Windows.Forms.Button()
        Me.bypassbutton = New System.Windows.Forms.Button()
        Me.coughbutton = New System.Windows.Forms.Button()
        Me.buildbutton = New System.Windows.Forms.Button()
        Me.exitbutton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.port4_gpi_pin5)
        Me.Panel1.Controls.Add(Me.port4_gpi_pin4)
        Me.Panel1.Controls.Add(Me.port4_gpi_pin3)
        Me.Panel1.Controls.Add(Me.port4_gpi_pin2)
        Me.Panel1.Controls.Add(Me.port4_gpo_pin5)
        Me.Panel1.Controls.Add(Me.port4_gpo_pin4)
        Me.Panel1.Controls.Add(Me.port4_gpo_pin3)
        Me.Panel1.Controls.Add(Me.port4_gpo_pin2)
        Me.Panel1.Controls.Add(Me.port4_gpo_pin1)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.port4_gpi_pin1)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.port3_gpi_pin5)
        Me.Panel1.Controls.Add(Me.port3_gpi_pin4)
        Me.Panel1.Controls.Add(Me.port3_gpi_pin3)
        Me.Panel1.Controls.Add(Me.port3_gpi_pin2)
        Me.Panel1.Controls.Add(Me.port3_gpo_pin5)
        Me.Panel1.Controls.Add(Me.port3_gpo_pin4)
        Me.Panel1.Controls.Add(Me.port3_gpo_pin3)
        Me.Panel1.Controls.Add(Me.port3_gpo_pin2)
        Me.Panel1.Controls.Add(Me.port3_gpo_pin1)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.port3_gpi_pin1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.port2_gpi_pin5)
        Me.Panel1.Controls.Add(Me.port2_gpi_pin4)
        Me.Panel1.Controls.Add(Me.port2_gpi_pin3)
        Me.Panel1.Controls.Add(Me.port2_gpi_pin2)
        Me.Panel1.Controls.Add(Me.port2_gpo_pin5)
        Me.Panel1.Controls.Add(Me.port2_gpo_pin4)
        Me.Panel1.Controls.Add(Me.port2_gpo_pin3)
        Me.Panel1.Controls.Add(Me.port2_gpo_pin2)
        Me.Panel1.Controls.Add(Me.port2_gpo_pin1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.port2_gpi_pin1)
        Me.Panel1.Controls.Add(Me.port1_gpi_pin5)
        Me.Panel1.Controls.Add(Me.port1_gpi_pin4)
        Me.Panel1.Controls.Add(Me.port1_gpi_pin3)
        Me.Panel1.Controls.Add(Me.port1_gpi_pin2)
        Me.Panel1.Controls.Add(Me.port1_gpo_pin5)
        Me.Panel1.Controls.Add(Me.port1_gpo_pin4)
        Me.Panel1.Controls.Add(Me.port1_gpo_pin3)
        Me.Panel1.Controls.Add(Me.port1_gpo_pin2)
        Me.Panel1.Controls.Add(Me.port1_gpo_pin1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.port1_gpi_pin1)
        Me.Panel1.Controls.Add(Me.bottomline)
        Me.Panel1.Controls.Add(Me.middleline)
        Me.Panel1.Controls.Add(Me.topline)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumericUpDown1)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.dumpbutton)
        Me.Panel1.Controls.Add(Me.bypassbutton)
        Me.Panel1.Controls.Add(Me.coughbutton)
        Me.Panel1.Controls.Add(Me.buildbutton)
        Me.Panel1.Controls.Add(Me.exitbutton)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(971, 413)
        Me.Panel1.TabIndex = 12
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(570, 302)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "GPO"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(574, 277)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(25, 13)
        Me.Label28.TabIndex = 91
        Me.Label28.Text = "GPI"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(563, 256)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 90
        Me.Label29.Text = "Port 4"
        '
        'port4_gpi_pin5
        '
        Me.port4_gpi_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpi_pin5.FormattingEnabled = True
        Me.port4_gpi_pin5.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpi_pin5.Location = New System.Drawing.Point(897, 272)
        Me.port4_gpi_pin5.Name = "port4_gpi_pin5"
        Me.port4_gpi_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpi_pin5.TabIndex = 89
        '
        'port4_gpi_pin4
        '
        Me.port4_gpi_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpi_pin4.FormattingEnabled = True
        Me.port4_gpi_pin4.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpi_pin4.Location = New System.Drawing.Point(824, 272)
        Me.port4_gpi_pin4.Name = "port4_gpi_pin4"
        Me.port4_gpi_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpi_pin4.TabIndex = 88
        '
        'port4_gpi_pin3
        '
        Me.port4_gpi_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpi_pin3.FormattingEnabled = True
        Me.port4_gpi_pin3.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpi_pin3.Location = New System.Drawing.Point(751, 272)
        Me.port4_gpi_pin3.Name = "port4_gpi_pin3"
        Me.port4_gpi_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpi_pin3.TabIndex = 87
        '
        'port4_gpi_pin2
        '
        Me.port4_gpi_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpi_pin2.FormattingEnabled = True
        Me.port4_gpi_pin2.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpi_pin2.Location = New System.Drawing.Point(678, 272)
        Me.port4_gpi_pin2.Name = "port4_gpi_pin2"
        Me.port4_gpi_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpi_pin2.TabIndex = 86
        '
        'port4_gpo_pin5
        '
        Me.port4_gpo_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpo_pin5.FormattingEnabled = True
        Me.port4_gpo_pin5.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpo_pin5.Location = New System.Drawing.Point(897, 299)
        Me.port4_gpo_pin5.Name = "port4_gpo_pin5"
        Me.port4_gpo_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpo_pin5.TabIndex = 85
        '
        'port4_gpo_pin4
        '
        Me.port4_gpo_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpo_pin4.FormattingEnabled = True
        Me.port4_gpo_pin4.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpo_pin4.Location = New System.Drawing.Point(824, 299)
        Me.port4_gpo_pin4.Name = "port4_gpo_pin4"
        Me.port4_gpo_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpo_pin4.TabIndex = 84
        '
        'port4_gpo_pin3
        '
        Me.port4_gpo_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpo_pin3.FormattingEnabled = True
        Me.port4_gpo_pin3.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpo_pin3.Location = New System.Drawing.Point(751, 299)
        Me.port4_gpo_pin3.Name = "port4_gpo_pin3"
        Me.port4_gpo_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpo_pin3.TabIndex = 83
        '
        'port4_gpo_pin2
        '
        Me.port4_gpo_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpo_pin2.FormattingEnabled = True
        Me.port4_gpo_pin2.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpo_pin2.Location = New System.Drawing.Point(678, 299)
        Me.port4_gpo_pin2.Name = "port4_gpo_pin2"
        Me.port4_gpo_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpo_pin2.TabIndex = 82
        '
        'port4_gpo_pin1
        '
        Me.port4_gpo_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpo_pin1.FormattingEnabled = True
        Me.port4_gpo_pin1.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpo_pin1.Location = New System.Drawing.Point(604, 299)
        Me.port4_gpo_pin1.Name = "port4_gpo_pin1"
        Me.port4_gpo_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpo_pin1.TabIndex = 81
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(916, 256)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 80
        Me.Label30.Text = "Pin 5"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(843, 256)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 79
        Me.Label31.Text = "Pin 4"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(770, 256)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 78
        Me.Label32.Text = "Pin 3"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(697, 256)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 77
        Me.Label33.Text = "Pin 2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(623, 256)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "Pin 1"
        '
        'port4_gpi_pin1
        '
        Me.port4_gpi_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port4_gpi_pin1.FormattingEnabled = True
        Me.port4_gpi_pin1.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port4_gpi_pin1.Location = New System.Drawing.Point(604, 272)
        Me.port4_gpi_pin1.Name = "port4_gpi_pin1"
        Me.port4_gpi_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port4_gpi_pin1.TabIndex = 75
        Me.port4_gpi_pin1.Tag = "1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(570, 217)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "GPO"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(574, 192)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 73
        Me.Label20.Text = "GPI"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(563, 171)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "Port 3"
        '
        'port3_gpi_pin5
        '
        Me.port3_gpi_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpi_pin5.FormattingEnabled = True
        Me.port3_gpi_pin5.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpi_pin5.Location = New System.Drawing.Point(897, 187)
        Me.port3_gpi_pin5.Name = "port3_gpi_pin5"
        Me.port3_gpi_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpi_pin5.TabIndex = 71
        '
        'port3_gpi_pin4
        '
        Me.port3_gpi_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpi_pin4.FormattingEnabled = True
        Me.port3_gpi_pin4.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpi_pin4.Location = New System.Drawing.Point(824, 187)
        Me.port3_gpi_pin4.Name = "port3_gpi_pin4"
        Me.port3_gpi_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpi_pin4.TabIndex = 70
        '
        'port3_gpi_pin3
        '
        Me.port3_gpi_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpi_pin3.FormattingEnabled = True
        Me.port3_gpi_pin3.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpi_pin3.Location = New System.Drawing.Point(751, 187)
        Me.port3_gpi_pin3.Name = "port3_gpi_pin3"
        Me.port3_gpi_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpi_pin3.TabIndex = 69
        '
        'port3_gpi_pin2
        '
        Me.port3_gpi_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpi_pin2.FormattingEnabled = True
        Me.port3_gpi_pin2.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpi_pin2.Location = New System.Drawing.Point(678, 187)
        Me.port3_gpi_pin2.Name = "port3_gpi_pin2"
        Me.port3_gpi_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpi_pin2.TabIndex = 68
        '
        'port3_gpo_pin5
        '
        Me.port3_gpo_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpo_pin5.FormattingEnabled = True
        Me.port3_gpo_pin5.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpo_pin5.Location = New System.Drawing.Point(897, 214)
        Me.port3_gpo_pin5.Name = "port3_gpo_pin5"
        Me.port3_gpo_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpo_pin5.TabIndex = 67
        '
        'port3_gpo_pin4
        '
        Me.port3_gpo_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpo_pin4.FormattingEnabled = True
        Me.port3_gpo_pin4.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpo_pin4.Location = New System.Drawing.Point(824, 214)
        Me.port3_gpo_pin4.Name = "port3_gpo_pin4"
        Me.port3_gpo_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpo_pin4.TabIndex = 66
        '
        'port3_gpo_pin3
        '
        Me.port3_gpo_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpo_pin3.FormattingEnabled = True
        Me.port3_gpo_pin3.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpo_pin3.Location = New System.Drawing.Point(751, 214)
        Me.port3_gpo_pin3.Name = "port3_gpo_pin3"
        Me.port3_gpo_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpo_pin3.TabIndex = 65
        '
        'port3_gpo_pin2
        '
        Me.port3_gpo_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpo_pin2.FormattingEnabled = True
        Me.port3_gpo_pin2.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpo_pin2.Location = New System.Drawing.Point(678, 214)
        Me.port3_gpo_pin2.Name = "port3_gpo_pin2"
        Me.port3_gpo_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpo_pin2.TabIndex = 64
        '
        'port3_gpo_pin1
        '
        Me.port3_gpo_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpo_pin1.FormattingEnabled = True
        Me.port3_gpo_pin1.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpo_pin1.Location = New System.Drawing.Point(604, 214)
        Me.port3_gpo_pin1.Name = "port3_gpo_pin1"
        Me.port3_gpo_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpo_pin1.TabIndex = 63
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(916, 171)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 13)
        Me.Label22.TabIndex = 62
        Me.Label22.Text = "Pin 5"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(843, 171)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 13)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Pin 4"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(770, 171)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 60
        Me.Label24.Text = "Pin 3"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(697, 171)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 59
        Me.Label25.Text = "Pin 2"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(623, 171)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Pin 1"
        '
        'port3_gpi_pin1
        '
        Me.port3_gpi_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port3_gpi_pin1.FormattingEnabled = True
        Me.port3_gpi_pin1.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port3_gpi_pin1.Location = New System.Drawing.Point(604, 187)
        Me.port3_gpi_pin1.Name = "port3_gpi_pin1"
        Me.port3_gpi_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port3_gpi_pin1.TabIndex = 57
        Me.port3_gpi_pin1.Tag = "1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(567, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "GPO"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(570, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "GPI"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(570, 137)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "GPO"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(570, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "GPI"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(563, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Port 2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(563, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 13)
        Me.Label13.TabIndex = 51
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(563, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Port 1"
        '
        'port2_gpi_pin5
        '
        Me.port2_gpi_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpi_pin5.FormattingEnabled = True
        Me.port2_gpi_pin5.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpi_pin5.Location = New System.Drawing.Point(897, 107)
        Me.port2_gpi_pin5.Name = "port2_gpi_pin5"
        Me.port2_gpi_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpi_pin5.TabIndex = 49
        '
        'port2_gpi_pin4
        '
        Me.port2_gpi_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpi_pin4.FormattingEnabled = True
        Me.port2_gpi_pin4.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpi_pin4.Location = New System.Drawing.Point(824, 107)
        Me.port2_gpi_pin4.Name = "port2_gpi_pin4"
        Me.port2_gpi_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpi_pin4.TabIndex = 48
        '
        'port2_gpi_pin3
        '
        Me.port2_gpi_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpi_pin3.FormattingEnabled = True
        Me.port2_gpi_pin3.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpi_pin3.Location = New System.Drawing.Point(751, 107)
        Me.port2_gpi_pin3.Name = "port2_gpi_pin3"
        Me.port2_gpi_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpi_pin3.TabIndex = 47
        '
        'port2_gpi_pin2
        '
        Me.port2_gpi_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpi_pin2.FormattingEnabled = True
        Me.port2_gpi_pin2.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpi_pin2.Location = New System.Drawing.Point(678, 107)
        Me.port2_gpi_pin2.Name = "port2_gpi_pin2"
        Me.port2_gpi_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpi_pin2.TabIndex = 46
        '
        'port2_gpo_pin5
        '
        Me.port2_gpo_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpo_pin5.FormattingEnabled = True
        Me.port2_gpo_pin5.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpo_pin5.Location = New System.Drawing.Point(897, 134)
        Me.port2_gpo_pin5.Name = "port2_gpo_pin5"
        Me.port2_gpo_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpo_pin5.TabIndex = 45
        '
        'port2_gpo_pin4
        '
        Me.port2_gpo_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpo_pin4.FormattingEnabled = True
        Me.port2_gpo_pin4.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpo_pin4.Location = New System.Drawing.Point(824, 134)
        Me.port2_gpo_pin4.Name = "port2_gpo_pin4"
        Me.port2_gpo_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpo_pin4.TabIndex = 44
        '
        'port2_gpo_pin3
        '
        Me.port2_gpo_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpo_pin3.FormattingEnabled = True
        Me.port2_gpo_pin3.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpo_pin3.Location = New System.Drawing.Point(751, 134)
        Me.port2_gpo_pin3.Name = "port2_gpo_pin3"
        Me.port2_gpo_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpo_pin3.TabIndex = 43
        '
        'port2_gpo_pin2
        '
        Me.port2_gpo_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpo_pin2.FormattingEnabled = True
        Me.port2_gpo_pin2.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpo_pin2.Location = New System.Drawing.Point(678, 134)
        Me.port2_gpo_pin2.Name = "port2_gpo_pin2"
        Me.port2_gpo_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpo_pin2.TabIndex = 42
        '
        'port2_gpo_pin1
        '
        Me.port2_gpo_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpo_pin1.FormattingEnabled = True
        Me.port2_gpo_pin1.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpo_pin1.Location = New System.Drawing.Point(604, 134)
        Me.port2_gpo_pin1.Name = "port2_gpo_pin1"
        Me.port2_gpo_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpo_pin1.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(916, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Pin 5"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(843, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Pin 4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(770, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Pin 3"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(697, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Pin 2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(623, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Pin 1"
        '
        'port2_gpi_pin1
        '
        Me.port2_gpi_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port2_gpi_pin1.FormattingEnabled = True
        Me.port2_gpi_pin1.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port2_gpi_pin1.Location = New System.Drawing.Point(604, 107)
        Me.port2_gpi_pin1.Name = "port2_gpi_pin1"
        Me.port2_gpi_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port2_gpi_pin1.TabIndex = 35
        '
        'port1_gpi_pin5
        '
        Me.port1_gpi_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpi_pin5.FormattingEnabled = True
        Me.port1_gpi_pin5.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpi_pin5.Location = New System.Drawing.Point(897, 32)
        Me.port1_gpi_pin5.Name = "port1_gpi_pin5"
        Me.port1_gpi_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpi_pin5.TabIndex = 34
        '
        'port1_gpi_pin4
        '
        Me.port1_gpi_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpi_pin4.FormattingEnabled = True
        Me.port1_gpi_pin4.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpi_pin4.Location = New System.Drawing.Point(824, 32)
        Me.port1_gpi_pin4.Name = "port1_gpi_pin4"
        Me.port1_gpi_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpi_pin4.TabIndex = 33
        '
        'port1_gpi_pin3
        '
        Me.port1_gpi_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpi_pin3.FormattingEnabled = True
        Me.port1_gpi_pin3.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpi_pin3.Location = New System.Drawing.Point(751, 32)
        Me.port1_gpi_pin3.Name = "port1_gpi_pin3"
        Me.port1_gpi_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpi_pin3.TabIndex = 32
        '
        'port1_gpi_pin2
        '
        Me.port1_gpi_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpi_pin2.FormattingEnabled = True
        Me.port1_gpi_pin2.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpi_pin2.Location = New System.Drawing.Point(678, 32)
        Me.port1_gpi_pin2.Name = "port1_gpi_pin2"
        Me.port1_gpi_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpi_pin2.TabIndex = 31
        '
        'port1_gpo_pin5
        '
        Me.port1_gpo_pin5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpo_pin5.FormattingEnabled = True
        Me.port1_gpo_pin5.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpo_pin5.Location = New System.Drawing.Point(897, 59)
        Me.port1_gpo_pin5.Name = "port1_gpo_pin5"
        Me.port1_gpo_pin5.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpo_pin5.TabIndex = 30
        '
        'port1_gpo_pin4
        '
        Me.port1_gpo_pin4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpo_pin4.FormattingEnabled = True
        Me.port1_gpo_pin4.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpo_pin4.Location = New System.Drawing.Point(824, 59)
        Me.port1_gpo_pin4.Name = "port1_gpo_pin4"
        Me.port1_gpo_pin4.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpo_pin4.TabIndex = 29
        '
        'port1_gpo_pin3
        '
        Me.port1_gpo_pin3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpo_pin3.FormattingEnabled = True
        Me.port1_gpo_pin3.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpo_pin3.Location = New System.Drawing.Point(751, 59)
        Me.port1_gpo_pin3.Name = "port1_gpo_pin3"
        Me.port1_gpo_pin3.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpo_pin3.TabIndex = 28
        '
        'port1_gpo_pin2
        '
        Me.port1_gpo_pin2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpo_pin2.FormattingEnabled = True
        Me.port1_gpo_pin2.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpo_pin2.Location = New System.Drawing.Point(678, 59)
        Me.port1_gpo_pin2.Name = "port1_gpo_pin2"
        Me.port1_gpo_pin2.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpo_pin2.TabIndex = 27
        '
        'port1_gpo_pin1
        '
        Me.port1_gpo_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpo_pin1.FormattingEnabled = True
        Me.port1_gpo_pin1.Items.AddRange(New Object() {"None", "BuildTrig", "FullTrig", "DumpTrig", "EmptyTrig", "BuildLamp", "ExitLamp", "DumpLamp", "CoughLamp", "Bypass", "Building", "Exiting", "DelayFull", "DelaySafe", "DelayUnsafe", "DelayEmpty", "Muted", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpo_pin1.Location = New System.Drawing.Point(604, 59)
        Me.port1_gpo_pin1.Name = "port1_gpo_pin1"
        Me.port1_gpo_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpo_pin1.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(916, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Pin 5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(843, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Pin 4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(770, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Pin 3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(697, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Pin 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(623, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Pin 1"
        '
        'port1_gpi_pin1
        '
        Me.port1_gpi_pin1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.port1_gpi_pin1.FormattingEnabled = True
        Me.port1_gpi_pin1.Items.AddRange(New Object() {"None", "Build", "Exit", "Cough", "Dump", "Bypass", "Pause", "Cue 1", "Cue 2", "Cue 3", "Cue 4", "Cue 5", "Cue 6", "Cue 7", "Cue 8", "Flag 1", "Flag 2", "Flag 3", "Flag 4", "Flag 5", "Flag 6", "Flag 7", "Flag 8", "Util 1", "Util 2", "Util 3", "Util 4"})
        Me.port1_gpi_pin1.Location = New System.Drawing.Point(604, 32)
        Me.port1_gpi_pin1.Name = "port1_gpi_pin1"
        Me.port1_gpi_pin1.Size = New System.Drawing.Size(67, 21)
        Me.port1_gpi_pin1.TabIndex = 16
        Me.port1_gpi_pin1.Tag = "1"
        '
        'bottomline
        '
        Me.bottomline.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bottomline.Location = New System.Drawing.Point(78, 111)
        Me.bottomline.Name = "bottomline"
        Me.bottomline.ReadOnly = True
        Me.bottomline.Size = New System.Drawing.Size(280, 20)
        Me.bottomline.TabIndex = 15
        '
        'middleline
        '
        Me.middleline.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.middleline.Location = New System.Drawing.Point(78, 70)
        Me.middleline.Name = "middleline"
        Me.middleline.ReadOnly = True
        Me.middleline.Size = New System.Drawing.Size(280, 20)
        Me.middleline.TabIndex = 14
        '
        'topline
        '
        Me.topline.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.topline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.topline.ForeColor = System.Drawing.Color.White
        Me.topline.Location = New System.Drawing.Point(78, 51)
        Me.topline.Name = "topline"
        Me.topline.ReadOnly = True
        Me.topline.Size = New System.Drawing.Size(280, 21)
        Me.topline.TabIndex = 13
        Me.topline.Text = "D E L A Y  O F F "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Delay in Seconds"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(15, 288)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown1.TabIndex = 11
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Blue
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Blue
        Me.ProgressBar1.Location = New System.Drawing.Point(78, 91)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(280, 19)
        Me.ProgressBar1.TabIndex = 10
        '
        'dumpbutton
        '
        Me.dumpbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dumpbutton.Location = New System.Drawing.Point(329, 167)
        Me.dumpbutton.Name = "dumpbutton"
        Me.dumpbutton.Size = New System.Drawing.Size(59, 58)
        Me.dumpbutton.TabIndex = 3
        Me.dumpbutton.UseVisualStyleBackColor = False
        '
        'bypassbutton
        '
        Me.bypassbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.bypassbutton.Location = New System.Drawing.Point(464, 178)
        Me.bypassbutton.Name = "bypassbutton"
        Me.bypassbutton.Size = New System.Drawing.Size(38, 37)
        Me.bypassbutton.TabIndex = 9
        Me.bypassbutton.UseVisualStyleBackColor = False
        '
        'coughbutton
        '
        Me.coughbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.coughbutton.Location = New System.Drawing.Point(211, 174)
        Me.coughbutton.Name = "coughbutton"
        Me.coughbutton.Size = New System.Drawing.Size(49, 45)
        Me.coughbutton.TabIndex = 2
        Me.coughbutton.UseVisualStyleBackColor = False
        '
        'buildbutton
        '
        Me.buildbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.buildbutton.Location = New System.Drawing.Point(44, 174)
        Me.buildbutton.Name = "buildbutton"
        Me.buildbutton.Size = New System.Drawing.Size(52, 45)
        Me.buildbutton.TabIndex = 0
        Me.buildbutton.UseVisualStyleBackColor = False
        '
        'exitbutton
        '
        Me.exitbutton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.exitbutton.Location = New System.Drawing.Point(128, 174)
        Me.exitbutton.Name = "exitbutton"
        Me.exitbutton.Size = New System.Drawing.Size(48, 45)
        Me.exitbutton.TabIndex = 1
        Me.exitbutton.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.VirtualDeviceManager.My.Resources.Resources.pdm
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(563, 260)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'PDM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "PDM"
        Me.Size = New System.Drawing.Size(976, 429)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents port1_gpi_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents bottomline As System.Windows.Forms.TextBox
    Friend WithEvents middleline As System.Windows.Forms.TextBox
    Friend WithEvents topline As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dumpbutton As System.Windows.Forms.Button
    Friend WithEvents bypassbutton As System.Windows.Forms.Button
    Friend WithEvents coughbutton As System.Windows.Forms.Button
    Friend WithEvents buildbutton As System.Windows.Forms.Button
    Friend WithEvents exitbutton As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents port2_gpi_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpi_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpi_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpi_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpo_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpo_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpo_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpo_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port2_gpo_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents port2_gpi_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpi_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpi_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpi_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpi_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpo_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpo_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpo_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpo_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port1_gpo_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents port4_gpi_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpi_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpi_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpi_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpo_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpo_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpo_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpo_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port4_gpo_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents port4_gpi_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents port3_gpi_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpi_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpi_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpi_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpo_pin5 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpo_pin4 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpo_pin3 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpo_pin2 As System.Windows.Forms.ComboBox
    Friend WithEvents port3_gpo_pin1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents port3_gpi_pin1 As System.Windows.Forms.ComboBox

End Class
