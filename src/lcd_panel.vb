''' <summary>
''' The LCD panel of an intercom device: one button panel of the studio kind, whose buttons send
''' their EVENT lines to the device's port-4010 clients. Its ID is saved and restored by config.vb
''' under the control's name, which must stay "lcd_panel".
''' </summary>
Public Class lcd_panel

    Public Sub New(tab As TabPage, ip As String, ver_device As Device)
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        Lcd_panel_studio1.guid = ver_device.guid
    End Sub

    ''' <summary>
    ''' The panel ID, the one the buttons send in MOD_USER#id.
    ''' </summary>
    Friend ReadOnly Property NumericUpDown1 As NumericUpDown
        Get
            Return Lcd_panel_studio1.NumericUpDown1
        End Get
    End Property

End Class
