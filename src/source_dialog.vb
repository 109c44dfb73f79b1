' Lists Livewire sources in a grid so the user can pick one. The picked number is returned through
' source_num, and backfeed is set when the row is a backfeed, with DialogResult OK. When a sources
' list is given, load_advdsources shows those advertised sources with their terminal. Otherwise
' load_virtualdevicesources walks every device tab of MainForm.f and collects enabled outputs from
' its sources, vmix and vmode pages. The Load handler and the drop-down button both choose between
' these two paths by whether sources is Nothing. Option Compare Text makes the = and <> string
' tests below case-insensitive, so "disabled" and "Disabled" compare equal.
Option Compare Text

Public Class source_dialog


    Public Property source_num As String
    Public Property backfeed As Boolean = False
    ''' <summary>
    ''' When not Nothing, this selects the advertised-sources path; the drop-down button replaces it
    ''' before reloading.
    ''' </summary>
    Public sources As List(Of LivewireSource)
    ''' <summary>
    ''' Set to True after loading advertised sources and False after loading virtual device sources.
    ''' </summary>
    Public mode As Boolean = False
    Public title As String
    Public dev As Device
    Public term As LivewireTerminal
    ''' <summary>
    ''' Set for View > Virtual Device Duplicate Sources: only the Livewire numbers that occur more
    ''' than once are listed.
    ''' </summary>
    Public duplicates As Boolean = False
    ''' <summary>
    ''' The fields are stored before InitializeComponent, and Load reads them later; without
    ''' sources_, sources stays Nothing and the virtual device path is used.
    ''' </summary>
    Public Sub New(Optional sources_ As List(Of LivewireSource) = Nothing, Optional title As String = "", Optional dev As Device = Nothing, Optional terminal As LivewireTerminal = Nothing)

        Me.dev = dev
        Me.term = terminal
        Me.title = title
        If sources_ IsNot Nothing Then
            sources = sources_
        End If
        InitializeComponent()
        Me.ToolStripStatusLabel1.Text = ""
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Column 0 holds the Livewire number as an Integer, which becomes a String when assigned
        ' to source_num.
        Me.source_num = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value
        ' String.Contains is case-sensitive even under Option Compare Text, so only the exact text
        ' "To Source:" in the name column marks a backfeed.
        If Me.DataGridView1.Rows(e.RowIndex).Cells(1).Value.contains("To Source:") Then
            Me.backfeed = True
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub source_dialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With an empty title the caption names the mode; with a non-empty title that caption is
        ' used for either mode.
        If Me.title = "" Then

            'loads sources to the datagrid
            If Me.sources IsNot Nothing Then
                load_advdsources()
                Me.mode = True
                Me.Text = "Advertised Livewire Sources"

            Else
                load_virtualdevicesources()
                Me.mode = False
                Me.Text = "Virtual Device Sources"
            End If
        Else
            Me.Text = Me.title

            'loads sources to the datagrid
            If Me.sources IsNot Nothing Then
                load_advdsources()
                Me.mode = True


            Else
                load_virtualdevicesources()
                Me.mode = False

            End If
        End If

    End Sub
    Private Sub load_advdsources()

        Dim count As Integer = 0
        ' The status label is rewritten on each row, so it shows the running total while the grid
        ' fills.
        Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
        For Each src As LivewireSource In Me.sources
            count += 1
            Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
            ' The number from get_utils.get_livewirenumber is stored as an Integer so the sort
            ' below orders rows numerically, for example 9 before 10, not by text.
            Me.DataGridView1.Rows.Add(CInt(get_utils.get_livewirenumber(src.sourceaddress.ToString)), src.name, src.Terminal.TerminalName, src.Terminal.IpAddress.ToString)
        Next
        Me.DataGridView1.Sort(Me.DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    Private Sub load_virtualdevicesources()
        Dim count As Integer = 0
        Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
        Dim sending_ip As String = ""
        Dim sending_dev As Device = Nothing
        ' Each top-level tab is one device, matched by comparing its Tag with the device guid; the
        ' matched device supplies the dns and ip columns for every row collected from that tab.
        For Each obj As TabPage In MainForm.f.parent_tabcontrol.TabPages
            For Each dev In MainForm.f.device_list

                If dev.guid = obj.Tag Then
                    sending_ip = dev.ip
                    sending_dev = dev
                End If
            Next

            ' The first control of a device tab is read as a nested TabControl, and its pages are
            ' told apart by name.
            Dim con As TabControl = obj.Controls(0)
            For Each tp As TabPage In con.TabPages
                If tp.Name.ToLower = "sources" Then
                    Dim pan As sourcepanel = tp.Controls(0)
                    Dim con2 As DataGridView = pan.Controls(0)
                    ' A row is listed when column 2 is not "Disabled" and column 3 is neither
                    ' empty nor "0"; column 1 supplies the name.
                    For Each row As DataGridViewRow In con2.Rows
                        'get source number
                        If con2.Rows(row.Index).Cells(2).Value <> "Disabled" And con2.Rows(row.Index).Cells(3).Value <> "" And con2.Rows(row.Index).Cells(3).Value <> "0" Then
                            Dim source_num As Integer = 0
                            ' Only the digits are kept, so a cell reading "Ch 1234" gives 1234; if
                            ' no digits remain, the number stays 0.
                            Dim srcdigits As String = System.Text.RegularExpressions.Regex.Replace(con2.Rows(row.Index).Cells(3).Value, "[^\d]", "")
                            ' Only the digits of the cell text are converted to Integer.
                            If srcdigits <> "" Then source_num = srcdigits

                            count += 1

                            Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
                            Me.DataGridView1.Rows.Add(source_num, con2.Rows(row.Index).Cells(1).Value, sending_dev.dns, sending_dev.ip)


                        End If
                    Next

                ElseIf tp.Name.ToLower.Contains("vmix") Then
                    ' The first control on a vmix page is treated as its only mixer.
                    Dim mixers As New List(Of v_mix) From {tp.Controls(0)}
                    ' The sub output is listed when its type combo has a selection other than
                    ' "disabled", and its number is taken from the digits of vmix_sub_srcnum.
                    For Each mix As v_mix In mixers
                        'check sub
                        If TryCast(mix.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem <> Nothing Then
                            If TryCast(mix.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                Dim source_num As Integer = 0
                                Dim subdigits As String = System.Text.RegularExpressions.Regex.Replace(mix.vmix_sub_srcnum.Text, "[^\d]", "")
                                If subdigits <> "" Then source_num = subdigits

                                count += 1

                                Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
                                Me.DataGridView1.Rows.Add(source_num, mix.vmix_sub_name.Text, sending_dev.dns, sending_dev.ip)
                            End If
                        End If
                        ' Outputs 1 to 5 are found by control name, such as vmix3_outsrctype,
                        ' vmix3_outsrcnum and vmix3_outsrcnam.
                        For x = 1 To 5
                            If TryCast(mix.Controls("vmix" & x.ToString & "_outsrctype"), ComboBox).SelectedItem <> Nothing Then
                                If TryCast(mix.Controls("vmix" & x.ToString & "_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then
                                    Dim source_num As Integer = 0

                                    ' Here the text is converted straight to Integer, with no
                                    ' non-digit characters stripped as on the other paths.
                                    If TryCast(mix.Controls("vmix" & x.ToString & "_outsrcnum"), TextBox).Text <> "" Then source_num = TryCast(mix.Controls("vmix" & x.ToString & "_outsrcnum"), TextBox).Text


                                    count += 1

                                    Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
                                    Me.DataGridView1.Rows.Add(source_num, mix.Controls("vmix" & x.ToString & "_outsrcnam").Text, sending_dev.dns, sending_dev.ip)
                                End If
                            End If
                            ' DoEvents lets the window repaint and handle input during the scan,
                            ' so other events can run before loading finishes.
                            Application.DoEvents()
                        Next
                    Next
                ElseIf tp.Name.ToLower.Contains("vmode") Then
                    'split sources from vmode matrix
                    Dim vmode As v_mode = tp.Controls(0)
                    ' In the vmode grid, column 10 holds the state, column 9 the number and column
                    ' 8 the name.
                    Dim datagrd As DataGridView = vmode.Controls(0)
                    For Each row As DataGridViewRow In datagrd.Rows
                        'get source number
                        If datagrd.Rows(row.Index).Cells(10).Value <> "Disabled" Then

                            Dim source_num As Integer = 0
                            Dim vmodedigits As String = System.Text.RegularExpressions.Regex.Replace(datagrd.Rows(row.Index).Cells(9).Value, "[^\d]", "")
                            If vmodedigits <> "" Then source_num = vmodedigits

                            count += 1
                            Me.ToolStripStatusLabel1.Text = count.ToString & " Sources"
                            Me.DataGridView1.Rows.Add(source_num, datagrd.Rows(row.Index).Cells(8).Value, sending_dev.dns, sending_dev.ip)


                        End If
                    Next
                End If
                Application.DoEvents()
            Next
            Application.DoEvents()
        Next
        ' The loop runs over a ToList snapshot so rows can be removed while looping. A row goes if
        ' its number is 0 or appears fewer than twice, so numbers 5, 5, 7 and 0 keep only the two
        ' 5 rows. duplicates has to be set before the form loads.
        If Me.duplicates Then
            For Each row As DataGridViewRow In Me.DataGridView1.Rows.Cast(Of DataGridViewRow).ToList
                If row.Cells(0).Value = 0 Or Me.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Cells(0).Value = row.Cells(0).Value) < 2 Then
                    Me.DataGridView1.Rows.Remove(row)
                End If
            Next
            ' The status count is taken again after removal, because the running count above still
            ' includes the rows that were dropped.
            Me.DataGridView1.Sort(Me.DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            Me.ToolStripStatusLabel1.Text = Me.DataGridView1.Rows.Count.ToString & " Sources"
        End If
    End Sub

    ''' <summary>
    ''' Enter and Escape close without setting DialogResult to OK, so the caller gets no selection.
    ''' </summary>
    Private Sub source_dialog_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Me.Close()
            Case Keys.Escape
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' The grid usually has focus, so the same keys are handled here as well.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Me.Close()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub


    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        Me.source_num = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking anywhere in a cell, not only on its content, selects the row the same way as
    ''' the content double-click.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        Me.source_num = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value
        If Me.DataGridView1.Rows(e.RowIndex).Cells(1).Value.contains("To Source:") Then
            Me.backfeed = True
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        ' Rows are cleared first so the reload does not append to the old list.
        Me.DataGridView1.Rows.Clear()


        If Me.sources IsNot Nothing Then
            If Me.term Is Nothing Then


                ' Without a terminal, the advertisement client whose ver_device guid matches dev
                ' supplies the sources; if none matches, the previous list is reloaded.
                For Each client As LivewireAdvertismentClient In MainForm.f.mcast_advd_list
                    If client.ver_device.guid = Me.dev.guid Then
                        Me.sources = client.Sources
                        Exit For
                    End If
                Next
                load_advdsources()
            Else

                Dim sources_ As New List(Of LivewireSource)

                ' The terminal's Sources dictionary is keyed by IP address, and only its values
                ' are copied into a new list.
                For Each src As KeyValuePair(Of Net.IPAddress, LivewireSource) In Me.term.Sources
                    sources_.Add(src.Value)
                Next
                Me.sources = sources_
                load_advdsources()
            End If
        Else
            ' The virtual device path is rebuilt from the tabs, and the duplicates filter runs
            ' again inside it.
            load_virtualdevicesources()
        End If


    End Sub
End Class
