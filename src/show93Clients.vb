' Lists the connections held in TCP_Client.Clients93 that belong to this form's device, one row
' per connection showing IP, port and a Disconnect button. Clicking a button asks a client of that
' device to drop that IP and port, and then rebuilds the grid. Timer1 also rebuilds the grid on
' every tick, so the list stays current.
Option Compare Text

Public Class show93Clients
    Public clients As List(Of TCP_Client)
    Public dev As Device
    Sub New(dev As Device)
        Me.dev = dev
        InitializeComponent()
    End Sub
    Private Sub show93Clients_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim all = TCP_Client.Clients93
        For I = all.Length - 1 To 0 Step -1
            Dim cl = all(I)
            If cl.ver_device.guid = dev.guid Then
                Dim ipport() As String = cl.whoConnected.Split(":")
                DataGridView1.Rows.Add(ipport(0), ipport(1), "Disconnect")
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 2 holds the Disconnect button, so clicks on the header or on other cells are
        ' ignored.
        If (e.RowIndex <> -1 And e.ColumnIndex <> -1 And e.ColumnIndex = 2) Then
            If (DataGridView1.Rows(e.RowIndex).Cells(0).Value <> Nothing) Then
                Dim all = TCP_Client.Clients93
                For I = all.Length - 1 To 0 Step -1
                    Dim cl = all(I)
                    If cl.ver_device.guid = dev.guid Then
                        cl.disconnectConnected93Client(DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows(e.RowIndex).Cells(1).Value)
                        ' Only the first matching client, counting from the end of the array, gets
                        ' the disconnect request.
                        Exit For
                    End If
                Next
                updatedatagrid()
            End If
        End If
    End Sub
    Public Sub updatedatagrid()
        ' The rows are cleared first so that each rebuild does not add duplicate rows.
        DataGridView1.Rows.Clear()
        Dim all = TCP_Client.Clients93
        For I = all.Length - 1 To 0 Step -1
            Dim cl = all(I)
            If cl.ver_device.guid = dev.guid Then
                Dim ipport() As String = cl.whoConnected.Split(":")
                DataGridView1.Rows.Add(ipport(0), ipport(1), "Disconnect")
            End If
        Next
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        updatedatagrid()
    End Sub
End Class
