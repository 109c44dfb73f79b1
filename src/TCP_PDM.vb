' Two one-shot timers that each act once after a delay. gpio_timer waits duration milliseconds,
' then inverts each H or L in its pin pattern on the grid row whose first cell matches port, and
' broadcasts that row. pdm_flag_timer waits, then sends a flag message through its PDM. Each
' disposes its timer and sets finished after acting. Text comparison makes the string equality
' tests here ignore case.
Option Compare Text

Imports System.Timers
Imports System.Threading

Public Class gpio_timer
    Private timer As New System.Timers.Timer
    Public duration As String
    Public port As String
    Public pin As String
    Public datagrid As DataGridView
    Public finished As Boolean = False
    Public ver_device As Device

    Public Sub New(port As String, pin As String, duration As String, datagrid As DataGridView, ver_device As Device)
        Me.port = port
        Me.pin = pin
        Me.datagrid = datagrid
        Me.duration = duration
        Me.ver_device = ver_device
        ' Raising Elapsed on the grid's thread lets gpio_reset write cells directly.
        timer.SynchronizingObject = datagrid
        AddHandler timer.Elapsed, AddressOf gpio_reset
        timer.Interval = CInt(duration)
        timer.Enabled = True
        timer.Start()
    End Sub

    Public Sub gpio_reset()
        timer.Stop()
        Dim has_changed As Boolean = False
        For Each row As DataGridViewRow In datagrid.Rows
            has_changed = False
            If row.Cells(0).Value = port Then
                ' Pin character a maps to grid column a*2+1, e.g. pattern "xLH" leaves column 1,
                ' sets column 3 to H and column 5 to L.
                For a As Integer = 0 To pin.Count - 1
                    If pin(a) = "x" Then Continue For
                    If pin(a).ToString.ToLower = "l" Then
                        row.Cells((a * 2) + 1).Value = "H"
                        has_changed = True
                    ElseIf pin(a).ToString.ToLower = "h" Then
                        row.Cells((a * 2) + 1).Value = "L"
                        has_changed = True
                    End If
                Next
                ' Only rows with a changed cell are broadcast.
                If has_changed Then
                    Call TCP_Client.SendGPOCellBroadcast(row.Index, ver_device)
                End If
            End If
        Next
        timer.Stop()
        timer.Dispose()
        finished = True
    End Sub
End Class

Public Class pdm_flag_timer
    Private timer As New System.Timers.Timer
    Public finished As Boolean = False
    Public pdm As PDM
    Public duration As Integer
    Public pinvalue As String
    Public flag As Integer
    Public Sub New(flag As Integer, pdm As PDM, duration As Integer, pinvalue As String)
        Me.pdm = pdm
        Me.duration = duration
        Me.pinvalue = pinvalue
        Me.flag = flag
        AddHandler timer.Elapsed, AddressOf gpio_reset
        ' A zero duration or empty pin value skips the timer and runs gpio_reset at once, so
        ' finished is already True when the constructor returns.
        If duration <> 0 And pinvalue <> "" Then
            timer.Interval = duration
            timer.Enabled = True
            timer.Start()
        Else
            Call gpio_reset()
        End If
    End Sub

    Public Sub gpio_reset()
        ' With an empty pin value nothing is sent and the timer is only disposed.
        If pinvalue <> "" Then
            pdm.build_gpi_message("Flag " + flag.ToString, pinvalue, True)
            timer.Stop()
        End If

        timer.Dispose()
        finished = True
    End Sub
End Class
