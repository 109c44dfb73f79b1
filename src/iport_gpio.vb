''' <summary>
''' User control that docks itself into the given tab page and fills its grid with 128 numbered rows
''' marked Enabled. Whenever a cell value changes, it calls TCP_Client.SendCFGGPIOCellBroadcast with
''' the row index and the device.
''' </summary>
Public Class iport_gpio

    Public ver_device As Device
    Public ip As String

    Public Sub New(tab As TabPage, ip As String, ver_device As Device)
        Me.ip = ip
        Me.ver_device = ver_device

        ' This call is required by the designer.
        InitializeComponent()

        tab.Controls.Add(Me)


        DataGridView1.Tag = ip
        Me.Dock = DockStyle.Fill

        load_gpio_panel()

    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Changes reported with row index -1 are ignored.
        If e.RowIndex <> -1 Then
            TCP_Client.SendCFGGPIOCellBroadcast(e.RowIndex, ver_device)
        End If
    End Sub

    Private Sub load_gpio_panel()
        For i = 1 To 128
            DataGridView1.Rows.Add(i, "Enabled")
        Next
    End Sub
End Class
