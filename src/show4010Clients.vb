' Lists the remote endpoints of the TCP_Client4010 connections in the shared AllClient4010 list
' whose ver_device has the same guid as the device given to the constructor. Each connection gets
' one row with its IP, its port and a Disconnect label. Load, updatedatagrid and each timer tick
' build the rows the same way, walking the list from its last entry to its first. A Disconnect
' click passes the row's IP and port to a matching client and then rebuilds the grid.
Option Compare Text

Public Class show4010Clients
    Public clients As List(Of TCP_Client4010)
    Public dev As Device
    Public Sub New(ByVal dev As Device)

        ' This call is required by the designer.
        Me.dev = dev
        clients = clients
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub show4010Clients_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For i = TCP_Client4010.AllClient4010.Count - 1 To 0 Step -1
            Dim [each] As TCP_Client4010 = TCP_Client4010.AllClient4010(i)
            If [each].ver_device.guid = dev.guid Then
                Dim ipport() As String = [each].whoConnected.Split(":")
                DataGridView1.Rows.Add(ipport(0), ipport(1), "Disconnect")
            End If
        Next

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A RowIndex of -1 is the header row, so clicks on headers are ignored.
        If e.RowIndex <> -1 And e.ColumnIndex <> -1 Then
            If e.ColumnIndex = 2 Then
                If DataGridView1.Rows(e.RowIndex).Cells(0).Value <> Nothing Then
                    For i = TCP_Client4010.AllClient4010.Count - 1 To 0 Step -1
                        Dim [each] As TCP_Client4010 = TCP_Client4010.AllClient4010(i)
                        ' Only the first matching client found from the end of the list receives
                        ' the disconnect call, even when several share the device.
                        If [each].ver_device.guid = dev.guid Then
                            [each].disconnectConnected4010Client(DataGridView1.Rows(e.RowIndex).Cells(0).Value, DataGridView1.Rows(e.RowIndex).Cells(1).Value)
                            Exit For
                        End If
                    Next
                    updatedatagrid()
                End If
            End If
        End If
    End Sub
    Public Sub updatedatagrid()
        ' Clearing first stops disconnected clients from lingering and keeps each tick from adding
        ' duplicate rows.
        DataGridView1.Rows.Clear()
        For i = TCP_Client4010.AllClient4010.Count - 1 To 0 Step -1
            Dim [each] As TCP_Client4010 = TCP_Client4010.AllClient4010(i)
            If [each].ver_device.guid = dev.guid Then
                Dim ipport() As String = [each].whoConnected.Split(":")
                DataGridView1.Rows.Add(ipport(0), ipport(1), "Disconnect")
            End If
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        updatedatagrid()
    End Sub
End Class
