<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lcd_panel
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
        Me.Lcd_panel_studio1 = New VirtualDeviceManager.lcd_panel_studio()
        Me.SuspendLayout()
        '
        'Lcd_panel_studio1
        '
        Me.Lcd_panel_studio1.Location = New System.Drawing.Point(3, 3)
        Me.Lcd_panel_studio1.Name = "Lcd_panel_studio1"
        Me.Lcd_panel_studio1.Size = New System.Drawing.Size(143, 545)
        Me.Lcd_panel_studio1.TabIndex = 0
        '
        'lcd_panel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Lcd_panel_studio1)
        Me.Name = "lcd_panel"
        Me.Size = New System.Drawing.Size(150, 552)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Lcd_panel_studio1 As lcd_panel_studio
End Class
