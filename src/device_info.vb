' Shows one device's properties in a two-column grid, chosen by matching the constructor argument
' against each device's guid in the main form's list, and a timer refreshes the two connection
' counts while the form is open. Double-clicking the IP value, allowed only when the config-mode
' row reads true, or the DNS value opens an address_changer dialog; an accepted value goes to both
' the grid and the device object, and a DNS name is also passed to update_dns.
Option Compare Text
Public Class device_info
    Public ip As String
    Public dev As Device

    Public Sub New(ip As String)
        Me.ip = ip
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For Each devn In MainForm.f.device_list
            ' Option Compare Text makes this guid match case-insensitive; with no match dev stays
            ' Nothing and the grid stays empty, so the timer finds no rows to update.
            If devn.guid = Me.ip Then
                dev = devn
                ' Row order is relied on elsewhere: the double-click handler reads IP, DNS, GUID
                ' and config mode at rows 0, 1, 3 and 4.
                DataGridView1.Rows.Add("IP", devn.ip)
                DataGridView1.Rows.Add("DNS", devn.dns)
                DataGridView1.Rows.Add("Device Type", devn.devicetype)
                DataGridView1.Rows.Add("GUID", devn.guid)
                DataGridView1.Rows.Add("Config Mode Only", devn.config_mode)
                DataGridView1.Rows.Add("Sources", devn.nsrc)
                DataGridView1.Rows.Add("Destinations", devn.ndst)
                DataGridView1.Rows.Add("GPI", devn.ngpi)
                DataGridView1.Rows.Add("GPO", devn.ngpo)
                DataGridView1.Rows.Add("Product", devn.product)
                ' Double quote characters are removed from this value before display.
                DataGridView1.Rows.Add("Devn", devn.devn.Replace(Chr(34), ""))
                DataGridView1.Rows.Add("VER", devn.ver)
                DataGridView1.Rows.Add("Model", devn.model)
                DataGridView1.Rows.Add("Device Type", devn.devicetype)
                DataGridView1.Rows.Add("Port 93 Connections", devn.connections.Count)
                DataGridView1.Rows.Add("Port 4010 Connections", devn.connections4010.Count)
                DataGridView1.Rows.Add("Tabconfig Value", devn.configval)
            End If
        Next
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    Private Sub device_info_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Count rows are found by their label text rather than by index, so only those two cells
        ' change each tick.
        For Each drow In DataGridView1.Rows
            If drow.cells(0).value = "Port 93 Connections" Then
                drow.cells(1).value = dev.connections.Count
            ElseIf drow.cells(0).value = "Port 4010 Connections" Then
                drow.cells(1).value = dev.connections4010.Count
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As DataGridView, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        If e.ColumnIndex = 1 Then
            If e.RowIndex = 0 Then
                ' A Boolean True in this cell prints as True, so the lowercase comparison accepts
                ' it.
                If sender.Rows.Item(4).Cells(1).Value.ToString.ToLower = "true" Then
                    For Each devn In MainForm.f.device_list
                        If devn.guid = sender.Rows(3).Cells(1).Value Then
                            Dim address_dialog As New address_changer("Assign New Address", "IP Address Change", 0)


                            If address_dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                Dim ipaddress As String = address_dialog.MyData
                                ' Or evaluates both sides; an address passing IsValidIPAddress or
                                ' the literal text Config Only is accepted.
                                If MainForm.f.IsValidIPAddress(ipaddress) Or ipaddress = "Config Only" Then
                                    sender.Rows(0).Cells(1).Value = address_dialog.MyData
                                    ' devn is the object in the main form's list, so the change is
                                    ' visible there too.
                                    devn.ip = address_dialog.MyData
                                Else
                                    MsgBox("Invalid IP Address")
                                End If

                            End If
                            address_dialog.Dispose()
                        End If
                    Next
                Else
                    MsgBox("Ip Address Can only Be Changed in Config Mode")

                End If

            ElseIf e.RowIndex = 1 Then

                For Each devn In MainForm.f.device_list
                    If devn.guid = sender.Rows(3).Cells(1).Value Then
                        Dim address_dialog As New address_changer("Assign DNS Name", "DNS Change", 0)

                        If address_dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                            ' If replaces a Nothing result with an empty string before Trim, so it
                            ' is rejected as blank instead of throwing.
                            Dim dns_name As String = If(address_dialog.MyData, "").Trim
                            If dns_name <> "" Then

                                sender.Rows(1).Cells(1).Value = dns_name
                                devn.dns = dns_name
                                MainForm.f.update_dns(devn.guid, devn.dns)
                            Else
                                MsgBox("DNS Cannot be Blank")
                            End If
                        End If
                        address_dialog.Dispose()

                    End If
                Next
            End If

        End If

    End Sub

    Private Sub device_info_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.Close()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
End Class
