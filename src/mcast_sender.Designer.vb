<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mcast_sender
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.text_label = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pin1 = New System.Windows.Forms.CheckBox()
        Me.pin2 = New System.Windows.Forms.CheckBox()
        Me.pin3 = New System.Windows.Forms.CheckBox()
        Me.pin4 = New System.Windows.Forms.CheckBox()
        Me.pin5 = New System.Windows.Forms.CheckBox()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label"
        '
        'text_label
        '
        Me.text_label.Location = New System.Drawing.Point(80, 5)
        Me.text_label.Name = "text_label"
        Me.text_label.Size = New System.Drawing.Size(130, 20)
        Me.text_label.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Livewire #"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(80, 33)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(80, 20)
        Me.NumericUpDown1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "GPIO Pins"
        '
        'pin1
        '
        Me.pin1.Appearance = System.Windows.Forms.Appearance.Button
        Me.pin1.Location = New System.Drawing.Point(3, 84)
        Me.pin1.Name = "pin1"
        Me.pin1.Size = New System.Drawing.Size(38, 38)
        Me.pin1.TabIndex = 5
        Me.pin1.Text = "1"
        Me.pin1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pin2
        '
        Me.pin2.Appearance = System.Windows.Forms.Appearance.Button
        Me.pin2.Location = New System.Drawing.Point(45, 84)
        Me.pin2.Name = "pin2"
        Me.pin2.Size = New System.Drawing.Size(38, 38)
        Me.pin2.TabIndex = 6
        Me.pin2.Text = "2"
        Me.pin2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pin3
        '
        Me.pin3.Appearance = System.Windows.Forms.Appearance.Button
        Me.pin3.Location = New System.Drawing.Point(87, 84)
        Me.pin3.Name = "pin3"
        Me.pin3.Size = New System.Drawing.Size(38, 38)
        Me.pin3.TabIndex = 7
        Me.pin3.Text = "3"
        Me.pin3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pin4
        '
        Me.pin4.Appearance = System.Windows.Forms.Appearance.Button
        Me.pin4.Location = New System.Drawing.Point(129, 84)
        Me.pin4.Name = "pin4"
        Me.pin4.Size = New System.Drawing.Size(38, 38)
        Me.pin4.TabIndex = 8
        Me.pin4.Text = "4"
        Me.pin4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pin5
        '
        Me.pin5.Appearance = System.Windows.Forms.Appearance.Button
        Me.pin5.Location = New System.Drawing.Point(171, 84)
        Me.pin5.Name = "pin5"
        Me.pin5.Size = New System.Drawing.Size(38, 38)
        Me.pin5.TabIndex = 9
        Me.pin5.Text = "5"
        Me.pin5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mcast_sender
        '
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.pin5)
        Me.Controls.Add(Me.pin4)
        Me.Controls.Add(Me.pin3)
        Me.Controls.Add(Me.pin2)
        Me.Controls.Add(Me.pin1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.text_label)
        Me.Controls.Add(Me.Label1)
        Me.Name = "mcast_sender"
        Me.Size = New System.Drawing.Size(218, 157)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents text_label As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pin1 As System.Windows.Forms.CheckBox
    Friend WithEvents pin2 As System.Windows.Forms.CheckBox
    Friend WithEvents pin3 As System.Windows.Forms.CheckBox
    Friend WithEvents pin4 As System.Windows.Forms.CheckBox
    Friend WithEvents pin5 As System.Windows.Forms.CheckBox

End Class
