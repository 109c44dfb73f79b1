<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class multicast_panel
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
        Me.Mcast_sender5 = New VirtualDeviceManager.mcast_sender()
        Me.Mcast_sender6 = New VirtualDeviceManager.mcast_sender()
        Me.Mcast_sender3 = New VirtualDeviceManager.mcast_sender()
        Me.Mcast_sender4 = New VirtualDeviceManager.mcast_sender()
        Me.Mcast_sender2 = New VirtualDeviceManager.mcast_sender()
        Me.Mcast_sender1 = New VirtualDeviceManager.mcast_sender()
        Me.SuspendLayout()
        '
        'Mcast_sender5
        '
        Me.Mcast_sender5.Location = New System.Drawing.Point(451, 166)
        Me.Mcast_sender5.Name = "Mcast_sender5"
        Me.Mcast_sender5.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender5.TabIndex = 5
        '
        'Mcast_sender6
        '
        Me.Mcast_sender6.Location = New System.Drawing.Point(451, 3)
        Me.Mcast_sender6.Name = "Mcast_sender6"
        Me.Mcast_sender6.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender6.TabIndex = 4
        '
        'Mcast_sender3
        '
        Me.Mcast_sender3.Location = New System.Drawing.Point(227, 166)
        Me.Mcast_sender3.Name = "Mcast_sender3"
        Me.Mcast_sender3.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender3.TabIndex = 3
        '
        'Mcast_sender4
        '
        Me.Mcast_sender4.Location = New System.Drawing.Point(227, 3)
        Me.Mcast_sender4.Name = "Mcast_sender4"
        Me.Mcast_sender4.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender4.TabIndex = 2
        '
        'Mcast_sender2
        '
        Me.Mcast_sender2.Location = New System.Drawing.Point(3, 166)
        Me.Mcast_sender2.Name = "Mcast_sender2"
        Me.Mcast_sender2.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender2.TabIndex = 1
        '
        'Mcast_sender1
        '
        Me.Mcast_sender1.Location = New System.Drawing.Point(3, 3)
        Me.Mcast_sender1.Name = "Mcast_sender1"
        Me.Mcast_sender1.Size = New System.Drawing.Size(218, 157)
        Me.Mcast_sender1.TabIndex = 0
        '
        'multicast_panel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Mcast_sender5)
        Me.Controls.Add(Me.Mcast_sender6)
        Me.Controls.Add(Me.Mcast_sender3)
        Me.Controls.Add(Me.Mcast_sender4)
        Me.Controls.Add(Me.Mcast_sender2)
        Me.Controls.Add(Me.Mcast_sender1)
        Me.Name = "multicast_panel"
        Me.Size = New System.Drawing.Size(668, 319)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Mcast_sender1 As mcast_sender
    Friend WithEvents Mcast_sender2 As mcast_sender
    Friend WithEvents Mcast_sender3 As mcast_sender
    Friend WithEvents Mcast_sender4 As mcast_sender
    Friend WithEvents Mcast_sender5 As mcast_sender
    Friend WithEvents Mcast_sender6 As mcast_sender

End Class
