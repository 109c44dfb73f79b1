<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class panel_page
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
        Me.layer1 = New System.Windows.Forms.RadioButton()
        Me.layer2 = New System.Windows.Forms.RadioButton()
        Me.layer3 = New System.Windows.Forms.RadioButton()
        Me.layer4 = New System.Windows.Forms.RadioButton()
        Me.Lcd_panel_studio4 = New VirtualDeviceManager.lcd_panel_studio()
        Me.Lcd_panel_studio3 = New VirtualDeviceManager.lcd_panel_studio()
        Me.Lcd_panel_studio2 = New VirtualDeviceManager.lcd_panel_studio()
        Me.Lcd_panel_studio1 = New VirtualDeviceManager.lcd_panel_studio()
        Me.SuspendLayout()
        '
        'layer1
        '
        Me.layer1.AutoSize = True
        Me.layer1.Checked = True
        Me.layer1.Location = New System.Drawing.Point(577, 435)
        Me.layer1.Name = "layer1"
        Me.layer1.Size = New System.Drawing.Size(93, 17)
        Me.layer1.TabIndex = 5
        Me.layer1.TabStop = True
        Me.layer1.Text = "Active Layer 1"
        Me.layer1.UseVisualStyleBackColor = True
        '
        'layer2
        '
        Me.layer2.AutoSize = True
        Me.layer2.Location = New System.Drawing.Point(577, 458)
        Me.layer2.Name = "layer2"
        Me.layer2.Size = New System.Drawing.Size(93, 17)
        Me.layer2.TabIndex = 6
        Me.layer2.Text = "Active Layer 2"
        Me.layer2.UseVisualStyleBackColor = True
        '
        'layer3
        '
        Me.layer3.AutoSize = True
        Me.layer3.Location = New System.Drawing.Point(577, 481)
        Me.layer3.Name = "layer3"
        Me.layer3.Size = New System.Drawing.Size(93, 17)
        Me.layer3.TabIndex = 7
        Me.layer3.Text = "Active Layer 3"
        Me.layer3.UseVisualStyleBackColor = True
        '
        'layer4
        '
        Me.layer4.AutoSize = True
        Me.layer4.Location = New System.Drawing.Point(577, 504)
        Me.layer4.Name = "layer4"
        Me.layer4.Size = New System.Drawing.Size(93, 17)
        Me.layer4.TabIndex = 8
        Me.layer4.Text = "Active Layer 4"
        Me.layer4.UseVisualStyleBackColor = True
        '
        'Lcd_panel_studio4
        '
        Me.Lcd_panel_studio4.Location = New System.Drawing.Point(419, 3)
        Me.Lcd_panel_studio4.Name = "Lcd_panel_studio4"
        Me.Lcd_panel_studio4.Size = New System.Drawing.Size(143, 545)
        Me.Lcd_panel_studio4.TabIndex = 4
        '
        'Lcd_panel_studio3
        '
        Me.Lcd_panel_studio3.Location = New System.Drawing.Point(281, 3)
        Me.Lcd_panel_studio3.Name = "Lcd_panel_studio3"
        Me.Lcd_panel_studio3.Size = New System.Drawing.Size(143, 545)
        Me.Lcd_panel_studio3.TabIndex = 0
        '
        'Lcd_panel_studio2
        '
        Me.Lcd_panel_studio2.Location = New System.Drawing.Point(142, 3)
        Me.Lcd_panel_studio2.Name = "Lcd_panel_studio2"
        Me.Lcd_panel_studio2.Size = New System.Drawing.Size(143, 545)
        Me.Lcd_panel_studio2.TabIndex = 0
        '
        'Lcd_panel_studio1
        '
        Me.Lcd_panel_studio1.Location = New System.Drawing.Point(3, 3)
        Me.Lcd_panel_studio1.Name = "Lcd_panel_studio1"
        Me.Lcd_panel_studio1.Size = New System.Drawing.Size(143, 545)
        Me.Lcd_panel_studio1.TabIndex = 3
        '
        'panel_page
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.layer4)
        Me.Controls.Add(Me.layer3)
        Me.Controls.Add(Me.layer2)
        Me.Controls.Add(Me.layer1)
        Me.Controls.Add(Me.Lcd_panel_studio4)
        Me.Controls.Add(Me.Lcd_panel_studio3)
        Me.Controls.Add(Me.Lcd_panel_studio2)
        Me.Controls.Add(Me.Lcd_panel_studio1)
        Me.Name = "panel_page"
        Me.Size = New System.Drawing.Size(695, 528)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Lcd_panel_studio1 As lcd_panel_studio
    Friend WithEvents Lcd_panel_studio2 As lcd_panel_studio
    Friend WithEvents Lcd_panel_studio3 As lcd_panel_studio
    Friend WithEvents Lcd_panel_studio4 As lcd_panel_studio
    Friend WithEvents layer1 As System.Windows.Forms.RadioButton
    Friend WithEvents layer2 As System.Windows.Forms.RadioButton
    Friend WithEvents layer3 As System.Windows.Forms.RadioButton
    Friend WithEvents layer4 As System.Windows.Forms.RadioButton

End Class
