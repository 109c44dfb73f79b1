<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lcd_panel_studio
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
        Me.id_label = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.DISP = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClearPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.buttonstartindex = New System.Windows.Forms.NumericUpDown()
        Me.user = New System.Windows.Forms.RadioButton()
        Me.monitor = New System.Windows.Forms.RadioButton()
        Me.BUT12 = New VirtualDeviceManager.PanelButton()
        Me.BUT6 = New VirtualDeviceManager.PanelButton()
        Me.BUT11 = New VirtualDeviceManager.PanelButton()
        Me.BUT10 = New VirtualDeviceManager.PanelButton()
        Me.BUT9 = New VirtualDeviceManager.PanelButton()
        Me.BUT8 = New VirtualDeviceManager.PanelButton()
        Me.BUT5 = New VirtualDeviceManager.PanelButton()
        Me.BUT7 = New VirtualDeviceManager.PanelButton()
        Me.BUT4 = New VirtualDeviceManager.PanelButton()
        Me.BUT3 = New VirtualDeviceManager.PanelButton()
        Me.BUT2 = New VirtualDeviceManager.PanelButton()
        Me.BUT1 = New VirtualDeviceManager.PanelButton()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.buttonstartindex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'id_label
        '
        Me.id_label.AutoSize = True
        Me.id_label.Location = New System.Drawing.Point(60, 478)
        Me.id_label.Name = "id_label"
        Me.id_label.Size = New System.Drawing.Size(18, 13)
        Me.id_label.TabIndex = 30
        Me.id_label.Text = "ID"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(3, 476)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 20)
        Me.NumericUpDown1.TabIndex = 29
        '
        'DISP
        '
        Me.DISP.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.DISP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DISP.ForeColor = System.Drawing.Color.Lime
        Me.DISP.Location = New System.Drawing.Point(3, 3)
        Me.DISP.Name = "DISP"
        Me.DISP.Size = New System.Drawing.Size(134, 23)
        Me.DISP.TabIndex = 31
        Me.DISP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 700
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearPanelToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(134, 26)
        '
        'ClearPanelToolStripMenuItem
        '
        Me.ClearPanelToolStripMenuItem.Name = "ClearPanelToolStripMenuItem"
        Me.ClearPanelToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ClearPanelToolStripMenuItem.Text = "Clear Panel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 453)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Button Start"
        '
        'buttonstartindex
        '
        Me.buttonstartindex.Location = New System.Drawing.Point(3, 451)
        Me.buttonstartindex.Name = "buttonstartindex"
        Me.buttonstartindex.Size = New System.Drawing.Size(51, 20)
        Me.buttonstartindex.TabIndex = 34
        Me.buttonstartindex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'user
        '
        Me.user.AutoSize = True
        Me.user.Checked = True
        Me.user.Location = New System.Drawing.Point(3, 502)
        Me.user.Name = "user"
        Me.user.Size = New System.Drawing.Size(47, 17)
        Me.user.TabIndex = 36
        Me.user.TabStop = True
        Me.user.Text = "User"
        Me.user.UseVisualStyleBackColor = True
        '
        'monitor
        '
        Me.monitor.AutoSize = True
        Me.monitor.Location = New System.Drawing.Point(56, 502)
        Me.monitor.Name = "monitor"
        Me.monitor.Size = New System.Drawing.Size(46, 17)
        Me.monitor.TabIndex = 37
        Me.monitor.Text = "Mon"
        Me.monitor.UseVisualStyleBackColor = True
        '
        'BUT12
        '
        Me.BUT12.BackColor = System.Drawing.Color.White
        Me.BUT12.KeyState = False
        Me.BUT12.Location = New System.Drawing.Point(3, 34)
        Me.BUT12.Name = "BUT12"
        Me.BUT12.Size = New System.Drawing.Size(64, 52)
        Me.BUT12.TabIndex = 33
        Me.BUT12.Text = " "
        Me.BUT12.UseVisualStyleBackColor = False
        '
        'BUT6
        '
        Me.BUT6.BackColor = System.Drawing.Color.White
        Me.BUT6.KeyState = False
        Me.BUT6.Location = New System.Drawing.Point(73, 92)
        Me.BUT6.Name = "BUT6"
        Me.BUT6.Size = New System.Drawing.Size(64, 52)
        Me.BUT6.TabIndex = 32
        Me.BUT6.Text = " "
        Me.BUT6.UseVisualStyleBackColor = False
        '
        'BUT11
        '
        Me.BUT11.BackColor = System.Drawing.Color.White
        Me.BUT11.KeyState = False
        Me.BUT11.Location = New System.Drawing.Point(3, 92)
        Me.BUT11.Name = "BUT11"
        Me.BUT11.Size = New System.Drawing.Size(64, 52)
        Me.BUT11.TabIndex = 28
        Me.BUT11.Text = " "
        Me.BUT11.UseVisualStyleBackColor = False
        '
        'BUT10
        '
        Me.BUT10.BackColor = System.Drawing.Color.White
        Me.BUT10.KeyState = False
        Me.BUT10.Location = New System.Drawing.Point(3, 150)
        Me.BUT10.Name = "BUT10"
        Me.BUT10.Size = New System.Drawing.Size(64, 52)
        Me.BUT10.TabIndex = 27
        Me.BUT10.Text = " "
        Me.BUT10.UseVisualStyleBackColor = False
        '
        'BUT9
        '
        Me.BUT9.BackColor = System.Drawing.Color.White
        Me.BUT9.KeyState = False
        Me.BUT9.Location = New System.Drawing.Point(3, 208)
        Me.BUT9.Name = "BUT9"
        Me.BUT9.Size = New System.Drawing.Size(64, 52)
        Me.BUT9.TabIndex = 26
        Me.BUT9.Text = " "
        Me.BUT9.UseVisualStyleBackColor = False
        '
        'BUT8
        '
        Me.BUT8.BackColor = System.Drawing.Color.White
        Me.BUT8.KeyState = False
        Me.BUT8.Location = New System.Drawing.Point(3, 266)
        Me.BUT8.Name = "BUT8"
        Me.BUT8.Size = New System.Drawing.Size(64, 52)
        Me.BUT8.TabIndex = 25
        Me.BUT8.Text = " "
        Me.BUT8.UseVisualStyleBackColor = False
        '
        'BUT5
        '
        Me.BUT5.BackColor = System.Drawing.Color.White
        Me.BUT5.KeyState = False
        Me.BUT5.Location = New System.Drawing.Point(73, 150)
        Me.BUT5.Name = "BUT5"
        Me.BUT5.Size = New System.Drawing.Size(64, 52)
        Me.BUT5.TabIndex = 24
        Me.BUT5.Text = " "
        Me.BUT5.UseVisualStyleBackColor = False
        '
        'BUT7
        '
        Me.BUT7.BackColor = System.Drawing.Color.White
        Me.BUT7.KeyState = False
        Me.BUT7.Location = New System.Drawing.Point(3, 324)
        Me.BUT7.Name = "BUT7"
        Me.BUT7.Size = New System.Drawing.Size(64, 52)
        Me.BUT7.TabIndex = 23
        Me.BUT7.Text = " "
        Me.BUT7.UseVisualStyleBackColor = False
        '
        'BUT4
        '
        Me.BUT4.BackColor = System.Drawing.Color.White
        Me.BUT4.KeyState = False
        Me.BUT4.Location = New System.Drawing.Point(73, 208)
        Me.BUT4.Name = "BUT4"
        Me.BUT4.Size = New System.Drawing.Size(64, 52)
        Me.BUT4.TabIndex = 22
        Me.BUT4.Text = " "
        Me.BUT4.UseVisualStyleBackColor = False
        '
        'BUT3
        '
        Me.BUT3.BackColor = System.Drawing.Color.White
        Me.BUT3.KeyState = False
        Me.BUT3.Location = New System.Drawing.Point(73, 266)
        Me.BUT3.Name = "BUT3"
        Me.BUT3.Size = New System.Drawing.Size(64, 52)
        Me.BUT3.TabIndex = 21
        Me.BUT3.UseVisualStyleBackColor = False
        '
        'BUT2
        '
        Me.BUT2.BackColor = System.Drawing.Color.White
        Me.BUT2.KeyState = False
        Me.BUT2.Location = New System.Drawing.Point(73, 324)
        Me.BUT2.Name = "BUT2"
        Me.BUT2.Size = New System.Drawing.Size(64, 52)
        Me.BUT2.TabIndex = 20
        Me.BUT2.UseVisualStyleBackColor = False
        '
        'BUT1
        '
        Me.BUT1.BackColor = System.Drawing.Color.White
        Me.BUT1.KeyState = False
        Me.BUT1.Location = New System.Drawing.Point(73, 382)
        Me.BUT1.Name = "BUT1"
        Me.BUT1.Size = New System.Drawing.Size(64, 52)
        Me.BUT1.TabIndex = 19
        Me.BUT1.UseVisualStyleBackColor = False
        '
        'lcd_panel_studio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.monitor)
        Me.Controls.Add(Me.user)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.buttonstartindex)
        Me.Controls.Add(Me.BUT12)
        Me.Controls.Add(Me.BUT6)
        Me.Controls.Add(Me.DISP)
        Me.Controls.Add(Me.id_label)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.BUT11)
        Me.Controls.Add(Me.BUT10)
        Me.Controls.Add(Me.BUT9)
        Me.Controls.Add(Me.BUT8)
        Me.Controls.Add(Me.BUT5)
        Me.Controls.Add(Me.BUT7)
        Me.Controls.Add(Me.BUT4)
        Me.Controls.Add(Me.BUT3)
        Me.Controls.Add(Me.BUT2)
        Me.Controls.Add(Me.BUT1)
        Me.Name = "lcd_panel_studio"
        Me.Size = New System.Drawing.Size(143, 520)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.buttonstartindex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents id_label As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents BUT11 As PanelButton
    Friend WithEvents BUT10 As PanelButton
    Friend WithEvents BUT9 As PanelButton
    Friend WithEvents BUT8 As PanelButton
    Friend WithEvents BUT5 As PanelButton
    Friend WithEvents BUT7 As PanelButton
    Friend WithEvents BUT4 As PanelButton
    Friend WithEvents BUT3 As PanelButton
    Friend WithEvents BUT2 As PanelButton
    Friend WithEvents BUT1 As PanelButton
    Friend WithEvents DISP As TextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ClearPanelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BUT12 As PanelButton
    Friend WithEvents BUT6 As PanelButton
    Friend WithEvents Label1 As Label
    Friend WithEvents buttonstartindex As NumericUpDown
    Friend WithEvents user As RadioButton
    Friend WithEvents monitor As RadioButton
End Class
