' Fills a tab with lcd_panel_studio controls and gives each direct child the device's guid. It
' shifts two panels' button start indexes and broadcasts an active_layer event through
' TCP_Client4010 when a layer radio button is chosen.
Partial Public Class panel_page
    Inherits System.Windows.Forms.UserControl

    Public ver_device As Device
    Public ip As String

    Public Sub New(tab As TabPage, ip As String, ver_device As Device)

        Me.ver_device = ver_device
        Me.ip = ip

        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is lcd_panel_studio Then
                Dim panel = TryCast(ctrl, lcd_panel_studio)
                panel.guid = ver_device.guid
            End If
        Next

    End Sub
    Private Sub Lcd_panel_studio2_Load(sender As Object, e As EventArgs) Handles Lcd_panel_studio2.Load
        ' This sets this panel's button numbering to start at 13; the third panel starts at 25.
        Lcd_panel_studio2.buttonstartindex.Value = 13
    End Sub
    Private Sub Lcd_panel_studio3_Load(sender As Object, e As EventArgs) Handles Lcd_panel_studio3.Load
        Lcd_panel_studio3.buttonstartindex.Value = 25
    End Sub

    Private Sub layer_CheckedChanged(sender As Object, e As EventArgs) Handles layer1.CheckedChanged, layer2.CheckedChanged, layer3.CheckedChanged, layer4.CheckedChanged
        Dim radioButton = TryCast(sender, RadioButton)
        ' Checking Checked skips the event raised by the button being unchecked, so one message
        ' goes out per switch.
        If radioButton IsNot Nothing AndAlso radioButton.Checked Then
            ' The text left after removing "layer" from the name becomes the index, so layer3
            ' sends active_layer=3.
            Dim layerIndex As String = radioButton.Name.Replace("layer", "")
            TCP_Client4010.broadcastmessage("EVENT AppControl active_layer=" & layerIndex & vbCrLf, ver_device.guid)
        End If
    End Sub
End Class
