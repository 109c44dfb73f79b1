<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class add_meter_form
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
        Me.type_box = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.num = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.audio_box = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Channel"
        '
        'type_box
        '
        Me.type_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.type_box.FormattingEnabled = True
        Me.type_box.Items.AddRange(New Object() {"ICH", "OCH"})
        Me.type_box.Location = New System.Drawing.Point(110, 12)
        Me.type_box.Name = "type_box"
        Me.type_box.Size = New System.Drawing.Size(170, 21)
        Me.type_box.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Number"
        '
        'num
        '
        Me.num.Location = New System.Drawing.Point(110, 38)
        Me.num.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.num.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num.Name = "num"
        Me.num.Size = New System.Drawing.Size(170, 20)
        Me.num.TabIndex = 3
        Me.num.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Audio"
        '
        'audio_box
        '
        Me.audio_box.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.audio_box.FormattingEnabled = True
        Me.audio_box.Items.AddRange(New Object() {"Manual", "Random Stereo", "Random Left", "Random Right", "Sweep Stereo", "Sweep Left", "Sweep Right"})
        Me.audio_box.Location = New System.Drawing.Point(110, 64)
        Me.audio_box.Name = "audio_box"
        Me.audio_box.Size = New System.Drawing.Size(170, 21)
        Me.audio_box.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(124, 96)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 28)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(205, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 28)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'add_meter_form
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(292, 136)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.audio_box)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.num)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.type_box)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "add_meter_form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Meter"
        CType(Me.num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents type_box As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents audio_box As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
