' A user control that places itself on a given tab page and, for one device, builds a console
' source list, manages show profiles and sends monitor settings. Its scan walks the tab pages of
' every device in MainForm.f.device_list and fills ListView1 with name and port pairs. Button2
' copies selected pairs into ListView2 under new ids from GetUniqueEntry, skipping ports already
' listed. Monitor combos, mute and dim toggles, and profile selection broadcast EVENT text through
' TCP_Client4010, tagged with ver_device.guid. With Option Compare Text, every string = and <> in
' the file ignores case.
Option Compare Text
Public Class console_source
    Public ver_device As Device
    Public ip As String

    Public Sub New(ByVal tab As TabPage, ByVal ip As String, ver_device As Device)
        MyBase.New()
        Me.ver_device = ver_device
        Me.ip = ip
        InitializeComponent()
        ' This needs at least one item created in the designer, or the index throws.
        ListView3.Items(0).Selected = True
        tab.Controls.Add(Me)
        BuildMonitorSources()
        sock = New async_4010(ver_device)
        ' These run after BuildMonitorSources so that each combo already holds items; index 0 is
        ' PGM1.
        monitor1.SelectedIndex = 0
        monitor2.SelectedIndex = 0
        headphones.SelectedIndex = 0

        ' This starts as the device's fadercount; Button6 and Button7 later overwrite it with the
        ' console page's control count.
        Label10.Text = ver_device.fadercount.ToString

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are both guiname, so the combos show PGM1 to EXT2, while the
    ''' change handlers read lwcpname from the bound item, e.g. AUXA sends send1.
    ''' </summary>
    Private Sub BuildMonitorSources()
        ' Console Monitor Section
        Dim bs As New BindingSource
        bs.AllowNew = True
        bs.Add(New MonitorSource("PGM1", "pgm1"))
        bs.Add(New MonitorSource("PGM2", "pgm2"))
        bs.Add(New MonitorSource("PGM3", "pgm3"))
        bs.Add(New MonitorSource("PGM4", "pgm4"))
        bs.Add(New MonitorSource("AUXA", "send1"))
        bs.Add(New MonitorSource("AUXB", "send2"))
        bs.Add(New MonitorSource("AUXC", "send3"))
        bs.Add(New MonitorSource("AUXD", "send4"))
        bs.Add(New MonitorSource("EXT1", "ext1"))
        bs.Add(New MonitorSource("EXT2", "ext2"))
        monitor1.DataSource = bs
        monitor1.ValueMember = "guiname"
        monitor1.DisplayMember = "guiname"
        ' monitor2 and headphones each wrap the same list in their own BindingSource, so each
        ' keeps its own current position; binding all three to bs would make them change selection
        ' together.
        monitor2.DataSource = New BindingSource(monitor1.DataSource, "")
        monitor2.ValueMember = "guiname"
        monitor2.DisplayMember = "guiname"
        headphones.DataSource = New BindingSource(monitor1.DataSource, "")
        headphones.ValueMember = "guiname"
        headphones.DisplayMember = "guiname"

    End Sub
    ''' <summary>
    ''' Appends to ListView1 without clearing, so callers clear it first. Each tab page named
    ''' "sources", or whose name contains "vmix" or "vmode", adds one item per enabled entry.
    ''' </summary>
    Private Sub load_virtualdevicesources()
        Dim cnt As Integer = 0
        Dim port As String = ""
        Dim ver_device As Device = Nothing
        ' The local ver_device hides the field, so the scan covers every device in the list, not
        ' only the one given to the constructor.
        For Each ver_device In MainForm.f.device_list


            Dim tc As TabControl = ver_device.tabcontrol
            'go through each page of the device and collect its sources
            For Each obj As TabPage In tc.TabPages
                If obj.Name.ToLower = "sources" Then
                    'for the regular source page we'll get the control
                    Dim source_panel As sourcepanel = obj.Controls(0)
                    Dim dv As DataGridView = source_panel.Controls(0)

                    For Each row As DataGridViewRow In dv.Rows

                        ' Column 2 holds the state and column 3 the port. Rows whose port is empty
                        ' or "0" are left out, and "disabled" matches in any case.
                        If dv.Rows(row.Index).Cells(2).Value <> "Disabled" And dv.Rows(row.Index).Cells(3).Value <> "" And dv.Rows(row.Index).Cells(3).Value <> "0" Then

                            Dim port_instance As Integer = 0
                            Dim lookup As String = System.Text.RegularExpressions.Regex.Replace(dv.Rows(row.Index).Cells(3).Value, "[^\d]", "")

                            If dv.Rows(row.Index).Cells(3).Value = "" Then
                            Else
                                ' The implicit conversion turns "12" into 12; text that is not
                                ' numeric throws.
                                port_instance = dv.Rows(row.Index).Cells(3).Value
                            End If

                            cnt += 1
                            ' Column 1 holds the source name shown in the first column.
                            Dim item As New ListViewItem(dv.Rows(row.Index).Cells(1).Value.ToString)
                            item.SubItems.Add(port_instance)
                            ListView1.Items.Add(item)


                        End If

                    Next
                ElseIf obj.Name.ToLower.Contains("vmix") Then
                    ' Only the page's first control is used, so this loop runs once per vmix page.
                    Dim vmixers As New List(Of v_mix) From {obj.Controls(0)}
                    For Each vmixer In vmixers
                        If TryCast(vmixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem <> Nothing Then

                            ' The sub output is checked first; outputs 1 to 5 follow, found by
                            ' control names such as vmix3_outsrctype, vmix3_outsrcnum and
                            ' vmix3_outsrcnam.
                            If TryCast(vmixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                Dim port_instance As Integer = 0
                                Dim lookup As String = System.Text.RegularExpressions.Regex.Replace(vmixer.vmix_sub_srcnum.Text, "[^\d]", "")
                                If vmixer.vmix_sub_srcnum.Text = "" Then
                                ElseIf vmixer.vmix_sub_srcnum.Text <> "" Then
                                    port_instance = vmixer.vmix_sub_srcnum.Text
                                End If


                                cnt += 1
                                Dim item As New ListViewItem(vmixer.vmix_sub_name.Text)
                                item.SubItems.Add(port_instance)
                                ListView1.Items.Add(item)
                            End If
                        End If

                        For y = 1 To 5
                            If TryCast(vmixer.Controls("vmix" & y.ToString & "_outsrctype"), ComboBox).SelectedItem <> Nothing Then
                                If TryCast(vmixer.Controls("vmix" & y.ToString & "_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                    Dim port_instance As Integer = 0
                                    If TryCast(vmixer.Controls("vmix" & y.ToString & "_outsrcnum"), TextBox).Text = "" Then
                                    ElseIf TryCast(vmixer.Controls("vmix" & y.ToString & "_outsrcnum"), TextBox).Text <> "" Then
                                        port_instance = TryCast(vmixer.Controls("vmix" & y.ToString & "_outsrcnum"), TextBox).Text
                                    End If
                                    cnt += 1
                                    Dim item As New ListViewItem(vmixer.Controls("vmix" & y.ToString & "_outsrcnam").Text)
                                    item.SubItems.Add(port_instance)
                                    ListView1.Items.Add(item)
                                End If
                            End If
                            ' DoEvents keeps the form painting during a long scan, but it also
                            ' lets other events, such as another Button3 click, run partway
                            ' through the scan.
                            Application.DoEvents()
                        Next

                    Next
                ElseIf obj.Name.ToLower.Contains("vmode") Then
                    Dim vmode_panel As v_mode = obj.Controls(0)
                    Dim dv As DataGridView = vmode_panel.Controls(0)
                    For Each row As DataGridViewRow In dv.Rows
                        ' In vmode grids, column 10 holds the state, column 9 the port and column
                        ' 8 the name. There is no check for an empty port, so an empty cell leaves
                        ' the port at 0.
                        If dv.Rows(row.Index).Cells(10).Value <> "Disabled" Then
                            Dim port_instance As Integer = 0
                            Dim lookup As String = System.Text.RegularExpressions.Regex.Replace(dv.Rows(row.Index).Cells(9).Value, "[^\d]", "")
                            If dv.Rows(row.Index).Cells(9).Value = "" Then
                            Else
                                port_instance = dv.Rows(row.Index).Cells(9).Value
                            End If

                            cnt += 1
                            Dim item As New ListViewItem(dv.Rows(row.Index).Cells(8).Value.ToString)
                            item.SubItems.Add(port_instance)
                            ListView1.Items.Add(item)
                        End If
                    Next


                End If
                Application.DoEvents()
            Next
            Application.DoEvents()
        Next

    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clearing first stops a rescan from duplicating entries.
        ListView1.Items.Clear()
        load_virtualdevicesources()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim itms(ListView1.SelectedItems.Count - 1) As ListViewItem
        For intDx As Integer = 0 To ListView1.SelectedItems.Count - 1
            itms(intDx) = ListView1.SelectedItems(intDx)
        Next
        For Each itm As ListViewItem In itms
            ' FindSubItem returns True when no ListView2 row already carries this port, so the
            ' same port is never added twice.
            If FindSubItem(itm.SubItems(1).ToString) = True Then
                ' ListView2 rows hold the id, then the name, then the port.
                Dim item As New ListViewItem(GetUniqueEntry(ListView2)) ' source id
                item.SubItems.Add(itm.SubItems(0))
                item.SubItems.Add(itm.SubItems(1))
                ListView2.Items.Add(item)
            Else
                MsgBox("Source Already Exists")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the smallest positive integer not found in column 0. For ids 1, 2 and 4, the passes
    ''' test 1, then 2, then 3, and 3 is returned. Each pass rescans every item, and CInt throws on
    ''' any id that is not numeric.
    ''' </summary>
    Private Function GetUniqueEntry(lv As ListView) As Integer
        Dim cnt As Integer = 1
        Dim doneflg As Boolean = False
        Dim matchflag As Boolean = False
        While doneflg = False
            matchflag = False
            For Each il As ListViewItem In lv.Items
                If CInt(il.SubItems(0).Text.ToString) = cnt Then
                    matchflag = True
                    Exit For
                End If
            Next
            If matchflag = True Then
                cnt += 1
            Else
                doneflg = True
            End If


        End While
        Return cnt
    End Function
    ''' <summary>
    ''' Returns False on the first row whose port column matches, and True for an empty list.
    ''' </summary>
    Private Function FindSubItem(SearchString As String) As Boolean
        For Each il As ListViewItem In ListView2.Items
            If il.SubItems(2).ToString = SearchString Then
                Return False
            End If
        Next
        Return True
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The selection is copied into an array before any removal, because removing items changes
        ' SelectedItems while it is being walked.
        Dim itms(ListView2.SelectedItems.Count - 1) As ListViewItem
        For intDx As Integer = 0 To ListView2.SelectedItems.Count - 1
            itms(intDx) = ListView2.SelectedItems(intDx)
        Next
        For Each itm As ListViewItem In itms
            ListView2.Items.Remove(itm)
        Next
    End Sub

    ''' <summary>
    ''' The scan runs here on Load rather than in the constructor, which has already added the
    ''' control to its tab page.
    ''' </summary>
    Private Sub console_source_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        load_virtualdevicesources()
    End Sub
    Private sock As async_4010

    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If TextBox1.Text <> "" Then
            ' A new profile takes the next free id. It is the lowest unused id, so deleted ids are
            ' reused.
            Dim item As New ListViewItem(GetUniqueEntry(ListView3))
            item.SubItems.Add(TextBox1.Text)
            ListView3.Items.Add(item)
        Else
            MsgBox("Show Profile Must have a Name")
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim itms(ListView3.SelectedItems.Count - 1) As ListViewItem
        For intDx As Integer = 0 To ListView3.SelectedItems.Count - 1
            itms(intDx) = ListView3.SelectedItems(intDx)
        Next
        For Each itm As ListViewItem In itms
            ' An item with id "-3" is never removed. GetUniqueEntry starts at 1, so it never
            ' creates that id.
            If itm.SubItems(0).Text <> "-3" Then
                ListView3.Items.Remove(itm)
            End If
        Next
    End Sub

    Private Sub crmute_CheckedChanged(sender As Object, e As EventArgs) Handles crmute.CheckedChanged
        If TryCast(sender, CheckBox).Checked = True Then
            ' The mute state goes out as MUTED or NORMAL. Unlike the selection events, this text
            ' has no trailing newline.
            TCP_Client4010.broadcastmessage("EVENT mon cr_mute=MUTED", ver_device.guid)
        Else
            TCP_Client4010.broadcastmessage("EVENT mon cr_mute=NORMAL", ver_device.guid)
        End If
    End Sub

    Private Sub monitor1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles monitor1.SelectedIndexChanged
        ' The selected MonitorSource's lwcpname is sent, so picking AUXB sends "EVENT mon
        ' crmo=send2".
        TCP_Client4010.broadcastmessage("EVENT mon crmo=" & TryCast(sender, ComboBox).Items(monitor1.SelectedIndex).lwcpname & vbNewLine, ver_device.guid)
    End Sub

    Private Sub headphones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles headphones.SelectedIndexChanged
        TCP_Client4010.broadcastmessage("EVENT mon crhp=" & TryCast(sender, ComboBox).Items(headphones.SelectedIndex).lwcpname & vbNewLine, ver_device.guid)
    End Sub

    Private Sub ListView3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView3.SelectedIndexChanged
        Dim list As ListView = TryCast(sender, ListView)
        ' Only a single selection is broadcast. LOADING and READY are sent one after the other,
        ' with nothing done in between.
        If list.SelectedItems.Count = 1 Then
            TCP_Client4010.broadcastmessage("EVENT AppControl ShowProfID=" & list.SelectedItems(0).SubItems(0).Text & ",ShowProfName=""" & list.SelectedItems(0).SubItems(1).Text & """,ShowProfStat=LOADING" & vbNewLine, ver_device.guid)
            TCP_Client4010.broadcastmessage("EVENT AppControl ShowProfID=" & list.SelectedItems(0).SubItems(0).Text & ",ShowProfName=""" & list.SelectedItems(0).SubItems(1).Text & """,ShowProfStat=READY" & vbNewLine, ver_device.guid)

        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If TryCast(sender, CheckBox).Checked = True Then
            TCP_Client4010.broadcastmessage("EVENT mon cr_dim=DIMMED", ver_device.guid)
        Else
            TCP_Client4010.broadcastmessage("EVENT mon cr_dim=NORMAL", ver_device.guid)
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs)
        Dim cp As console_page = ver_device.tabcontrol.Controls("console").Controls(0)
        cp.AddFader(sender.value)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The console page is the first control of the device tab named "console".
        Dim cp As console_page = ver_device.tabcontrol.Controls("console").Controls(0)
        ' The request is the current control count plus one, e.g. 8 controls gives AddFader(9).
        ' The label then shows the count after AddFader returns.
        cp.AddFader(ver_device.tabcontrol.Controls("console").Controls(0).Controls.Count + 1)
        Label10.Text = ver_device.tabcontrol.Controls("console").Controls(0).Controls.Count
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim cp As console_page = ver_device.tabcontrol.Controls("console").Controls(0)
        ' The request is the current control count minus one, e.g. 8 controls gives AddFader(7).
        cp.AddFader(ver_device.tabcontrol.Controls("console").Controls(0).Controls.Count - 1)
        Label10.Text = ver_device.tabcontrol.Controls("console").Controls(0).Controls.Count
    End Sub
End Class
