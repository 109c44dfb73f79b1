Option Compare Text

''' <summary>
''' One log panel per device tab. Messages pass through add, which filters them by type, and then
''' add2, which appends them, follows the list and trims it.
''' </summary>
Public Class log

    Public ver_device
    Public ip
    Public dns
    Public autoscroll_ As Boolean
    Public logmtr As Boolean = False
    Public logver As Boolean = False
    Public logallmcast As Boolean = False
    Public logshortadvertisement As Boolean = False
    Public logadvddebug As Boolean = False
    Public loglwrd As Boolean = True
    Public loglwcp As Boolean = True
    Public logadvd As Boolean = True
    Public loggpior As Boolean = True
    Public logfile As Boolean = False
    Public logfilepath As String = ""


    ''' <summary>
    ''' The control adds itself to the given tab and fills it, so callers need not place it.
    ''' </summary>
    Public Sub New(ByVal tab As TabPage, ByVal ip As String, ver_device As Device)

        ' link to device it belongs to
        Me.ver_device = ver_device
        Me.ip = ip

        'disable autoscroll
        autoscroll_ = False

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill

        ' tag the listbox with the device ip
        ListBox1.Tag = ip
        Me.DoubleBuffered = True

    End Sub

    ''' <summary>
    ''' Filters a message by the flags below, and the first matching branch decides, so branch order
    ''' matters. Empty or Nothing messages are dropped, and any exception is swallowed.
    ''' </summary>
    Public Sub add(ByVal log As log_message)
        Try
            If log.msg = "" Then
                ' do nothing
            Else
                ' PVER is tested before VER because every PVER message also contains VER. Contains
                ' is case-sensitive here; only the cmsg test lowercases first.
                If log.msg.Contains("PVER") Or log.msg.ToLower.Contains("cmsg") Then
                    If logadvddebug = True Then
                        add2(log)
                    End If
                ElseIf log.msg.Contains("MTR") Then
                    If logmtr = True Then
                        add2(log)
                    End If
                ElseIf log.msg.Contains("VER") Then
                    If logver = True Then
                        add2(log)
                    End If
                ElseIf log.msg.Contains("Mcast RX (LOG ALL)") Then
                    If logallmcast = True Then
                        add2(log)
                    End If
                ElseIf log.msg.ToLower.Contains("short advertisement") Then
                    'Virtual Device V-T7X-RX2T7-04 BFC1 5.1.2904.25526 - Short Advertisement of Version!
                    If logshortadvertisement = True Then
                        add2(log)
                    End If
                ElseIf log.process = "LWRD" Then
                    If loglwrd = True Then
                        add2(log)
                    End If
                ElseIf log.process = "LWCP" Then
                    If loglwcp = True Then
                        add2(log)
                    End If
                ElseIf log.process = "ADVD" Then
                    If logadvd = True Then
                        add2(log)
                    End If
                ElseIf log.process = "GPIOR" Then
                    If loggpior = True Then
                        add2(log)
                    End If
                Else
                    ' Messages from any other process are always shown.
                    add2(log)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Function count()
        Return ListBox1.Items.Count
    End Function

    ''' <summary>
    ''' May be called from any thread. Invoke runs it on the UI thread and blocks the caller until
    ''' it finishes.
    ''' </summary>
    Private Sub add2(ByVal entry As log_message)

        ' Make sure the call is on the thread the ListBox was created on.
        If ListBox1.InvokeRequired Then
            Dim del As New UpdateListDelegate(AddressOf add2)
            ListBox1.Invoke(del, New Object() {entry})
        Else
            ' Do the thread-unsafe operation.

            ListBox1.BeginUpdate()

            ListBox1.Items.Add(entry.datetime & " - " & entry.process & " - " & entry.type & " - " & entry.toaddr & " - " & entry.fromaddr & " - " & entry.msg)

            ListBox1.EndUpdate()

            ' Set a flag to indicate selection.
            Dim bSetSelectedItem As Boolean = False

            ' Get the number of items currently visible in the control.
            Dim itemsPerPage As Integer = ListBox1.ClientSize.Height / ListBox1.ItemHeight

            ' If the total number of items in the ListBox is currently
            ' less than the number of items that could be visible, then
            ' set the bSetSelectedItem flag to scroll the list.
            If (ListBox1.Items.Count < itemsPerPage) Then
                bSetSelectedItem = True

                ' Otherwise, if the top of the visible area is within the
                ' last page of the list, set the flag to scroll the list.
            Else
                ' The list follows new entries only while the view already shows the last page, so
                ' a user who scrolled up keeps their place.
                If ListBox1.TopIndex >= (ListBox1.Items.Count - itemsPerPage) Then
                    bSetSelectedItem = True
                End If
            End If

            ' If the bSetSelectedItem flag is set, scroll the list 
            ' by setting the TopIndex to the last item in the list.

            If bSetSelectedItem Then
                ListBox1.TopIndex = ListBox1.Items.Count - 1
            End If

            ' Purge the oldest entry unless purging is turned off by user
            If ListBox1.Items.Count > 1000 And DontPurgeEntriesToolStripMenuItem.Checked = False Then
                If ListBox1 IsNot Nothing Then
                    ' This index is always 0, the oldest entry.
                    ListBox1.Items.RemoveAt(ListBox1.Items.Count - ListBox1.Items.Count)
                End If
            End If

        End If

    End Sub

    Private Delegate Sub UpdateListDelegate(ByVal entry As log_message)

    Private Sub ClearLogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearLogToolStripMenuItem.Click
        Try
            ListBox1.Items.Clear()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ExportToFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportToFileToolStripMenuItem.Click
        Dim ver_device As Device = Me.ver_device
        ' build the default file name
        Dim trimstr = Trim(System.DateTime.Now & "_" & ver_device.dns & "_" & ver_device.ip).Replace(": ", "").Replace(":", "")
        ' remove slashes
        save_log.FileName = trimstr.Replace("/", "")
        If save_log.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            ' An existing file at the chosen path is overwritten, and each line holds the text
            ' shown in the list.
            Dim objWriter As New System.IO.StreamWriter(save_log.FileName)
            For i = 0 To ListBox1.Items.Count - 1

                objWriter.WriteLine(ListBox1.Items(i))
            Next
            objWriter.Flush()
            objWriter.Close()
        End If
    End Sub

    ''' <summary>
    ''' The purge check in add2 reads this Checked state on every add.
    ''' </summary>
    Private Sub DontPurgeEntriesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DontPurgeEntriesToolStripMenuItem.Click
        If DontPurgeEntriesToolStripMenuItem.Checked = True Then
            DontPurgeEntriesToolStripMenuItem.Checked = False
        Else
            DontPurgeEntriesToolStripMenuItem.Checked = True
        End If

    End Sub

    Private sortColumn As Integer = -1

End Class

''' <summary>
''' One log entry. add2 joins its fields with " - " in declaration order.
''' </summary>
Public Class log_message


    Public datetime As String
    Public process As String
    Public type As String
    Public toaddr As String
    Public fromaddr As String
    Public msg As String


    Sub New(ByVal datetime As String, ByVal process As String, ByVal type As String, ByVal toaddr As String, ByVal fromaddr As String, ByVal msg As String)
        Me.datetime = datetime
        Me.process = process
        Me.type = type
        Me.toaddr = toaddr
        Me.fromaddr = fromaddr
        Me.msg = msg
    End Sub
End Class
