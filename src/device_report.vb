''' <summary>
''' Fills a grid with one row per device in MainForm.f.device_list, showing its icon, addresses,
''' type, state and connection and I/O counts, and colours the state cell. Icons read from files are
''' kept in file_icons so they can be freed when the report is refreshed or the form is disposed.
''' </summary>
Public Class device_report

    Public mode As Integer
    ''' <summary>
    ''' Holds only bitmaps copied from icon files; the fallback resource image is not added, so it
    ''' is never disposed here.
    ''' </summary>
    Private file_icons As New List(Of Bitmap)

    Sub New(ByVal title As String, ByVal report As Integer)

        ' This call is required by the designer.
        Me.InitializeComponent()
        Me.Text = title
        mode = report
        ToolStripStatusLabel1.Text = ""
        generate_report()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Sub generate_report()

        Dim icon_path As String

        For Each dev As Device In MainForm.f.device_list


            ' For devicetype "X" this gives <app folder>\Devices\X\Icon\X.png.
            icon_path = My.Application.Info.DirectoryPath + "\Devices\" + dev.devicetype + "\Icon\" + dev.devicetype + ".png"

            Dim bm As Bitmap

            If System.IO.File.Exists(icon_path) = True Then
                Using src As New Bitmap(My.Application.Info.DirectoryPath + "\Devices\" + dev.devicetype + "\Icon\" + dev.devicetype + ".png")
                    ' Copying the bitmap and disposing the source releases the lock that a
                    ' file-backed Bitmap holds on the file.
                    bm = New Bitmap(src)
                End Using
                file_icons.Add(bm)
            Else
                bm = get_utils.GetBitmap(My.Resources._64)
            End If

            DataGridView1.Rows.Add(bm, dev.dns, dev.ip, dev.devicetype, get_utils.get_device_state(dev.devicestate), dev.connections.Count, dev.connections4010.Count, dev.nsrc, dev.ndst, dev.ngpi, dev.ngpo)

            ' Cell 4 holds the state text; any text containing "off", in any case, turns red.
            If DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value.ToString.ToLower.Contains("off") Then
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Style.BackColor = Color.Red
            Else
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Style.BackColor = Color.Green
            End If

        Next

        ToolStripStatusLabel1.Text = DataGridView1.Rows.Count.ToString + " Devices"

    End Sub
    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

        ' Rows are cleared first so the grid no longer shows bitmaps that are about to be
        ' disposed.
        DataGridView1.Rows.Clear()
        dispose_icons()
        generate_report()

    End Sub
    Private Sub dispose_icons()
        For Each b As Bitmap In file_icons
            b.Dispose()
        Next
        file_icons.Clear()
    End Sub
    Private Sub device_report_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        dispose_icons()
    End Sub

End Class
