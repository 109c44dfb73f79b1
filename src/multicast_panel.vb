' Fills a tab with this control, stores the given ip and ver_device, then copies both onto each
' direct mcast_sender child after InitializeComponent creates them.
Partial Public Class multicast_panel
    Inherits System.Windows.Forms.UserControl

    Public ip As String
    Public port As Integer

    Public ver_device As Device

    Public Sub New(tab As TabPage, ip As String, ver_device As Device)

        Me.ip = ip
        Me.ver_device = ver_device

        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        ' Only direct children are scanned, so a sender nested in another container keeps its own
        ' values.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is mcast_sender Then
                Dim panel = TryCast(ctrl, mcast_sender)
                panel.ver_device = Me.ver_device
                panel.ip = Me.ip
            End If
        Next

    End Sub
    Private Sub multicast_panel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
