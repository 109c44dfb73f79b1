<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class offline_activation
    Inherits System.Windows.Forms.Form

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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.name_box = New System.Windows.Forms.TextBox()
        Me.email_box = New System.Windows.Forms.TextBox()
        Me.serial_box = New System.Windows.Forms.TextBox()
        Me.file_box = New System.Windows.Forms.TextBox()
        Me.browse_button = New System.Windows.Forms.Button()
        Me.register_button = New System.Windows.Forms.Button()
        Me.cancel_button = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "The activation server could not be reached. Send the details below to your supplier" &
    " to receive a license file, then choose that file and press Register."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Email"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Serial"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "License File"
        '
        'name_box
        '
        Me.name_box.Location = New System.Drawing.Point(90, 57)
        Me.name_box.Name = "name_box"
        Me.name_box.ReadOnly = True
        Me.name_box.Size = New System.Drawing.Size(322, 20)
        Me.name_box.TabIndex = 2
        '
        'email_box
        '
        Me.email_box.Location = New System.Drawing.Point(90, 83)
        Me.email_box.Name = "email_box"
        Me.email_box.ReadOnly = True
        Me.email_box.Size = New System.Drawing.Size(322, 20)
        Me.email_box.TabIndex = 4
        '
        'serial_box
        '
        Me.serial_box.Location = New System.Drawing.Point(90, 109)
        Me.serial_box.Name = "serial_box"
        Me.serial_box.ReadOnly = True
        Me.serial_box.Size = New System.Drawing.Size(322, 20)
        Me.serial_box.TabIndex = 6
        '
        'file_box
        '
        Me.file_box.Location = New System.Drawing.Point(90, 145)
        Me.file_box.Name = "file_box"
        Me.file_box.Size = New System.Drawing.Size(286, 20)
        Me.file_box.TabIndex = 8
        '
        'browse_button
        '
        Me.browse_button.Location = New System.Drawing.Point(382, 143)
        Me.browse_button.Name = "browse_button"
        Me.browse_button.Size = New System.Drawing.Size(30, 23)
        Me.browse_button.TabIndex = 9
        Me.browse_button.Text = "..."
        Me.browse_button.UseVisualStyleBackColor = True
        '
        'register_button
        '
        Me.register_button.Location = New System.Drawing.Point(256, 178)
        Me.register_button.Name = "register_button"
        Me.register_button.Size = New System.Drawing.Size(75, 28)
        Me.register_button.TabIndex = 10
        Me.register_button.Text = "Register"
        Me.register_button.UseVisualStyleBackColor = True
        '
        'cancel_button
        '
        Me.cancel_button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel_button.Location = New System.Drawing.Point(337, 178)
        Me.cancel_button.Name = "cancel_button"
        Me.cancel_button.Size = New System.Drawing.Size(75, 28)
        Me.cancel_button.TabIndex = 11
        Me.cancel_button.Text = "Cancel"
        Me.cancel_button.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Title = "License File"
        '
        'offline_activation
        '
        Me.AcceptButton = Me.register_button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel_button
        Me.ClientSize = New System.Drawing.Size(424, 218)
        Me.Controls.Add(Me.cancel_button)
        Me.Controls.Add(Me.register_button)
        Me.Controls.Add(Me.browse_button)
        Me.Controls.Add(Me.file_box)
        Me.Controls.Add(Me.serial_box)
        Me.Controls.Add(Me.email_box)
        Me.Controls.Add(Me.name_box)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "offline_activation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Offline Activation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents name_box As System.Windows.Forms.TextBox
    Friend WithEvents email_box As System.Windows.Forms.TextBox
    Friend WithEvents serial_box As System.Windows.Forms.TextBox
    Friend WithEvents file_box As System.Windows.Forms.TextBox
    Friend WithEvents browse_button As System.Windows.Forms.Button
    Friend WithEvents register_button As System.Windows.Forms.Button
    Friend WithEvents cancel_button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
