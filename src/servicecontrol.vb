' Shows the axialwrd Windows service in a grid and lets the user start or stop it. The constructor
' adds a row only when the service is running at that moment. After that, each timer tick rewrites
' the Status cell of that row. Clicks on the Start or Stop cells look the service up again by the
' name in column 0. On closing, the dialog result reports whether the service is still running:
' Abort if it is, OK if it is not. Option Compare Text makes the = string comparisons in this file
' ignore case.
Option Compare Text

Public Class servicecontrol
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Me.BringToFront()
        ' Add any initialization after the InitializeComponent() call.

        Dim services() As System.ServiceProcess.ServiceController = System.ServiceProcess.ServiceController.GetServices
        Dim s As System.ServiceProcess.ServiceController
        For Each s In services
            ' Only a service that is already running gets a row. If it is stopped when the form
            ' opens, the grid stays empty, because update_row only changes existing rows.
            If (s.ServiceName.ToLower = "axialwrd") And (s.Status = ServiceProcess.ServiceControllerStatus.Running) Then
                DataGridView1.Rows.Add(s.ServiceName, s.Status.ToString, "Start", "Stop")
            End If

        Next

        Timer1.Enabled = True
        ' The timer is started once here and stopped in FormClosing, so status polling lasts as
        ' long as the form is open.
        Timer1.Start()


    End Sub

    Private Sub servicecontrol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim services() As System.ServiceProcess.ServiceController = System.ServiceProcess.ServiceController.GetServices
        Dim s As System.ServiceProcess.ServiceController
        Dim foundRunningService As Boolean = False
        For Each s In services
            If (s.ServiceName.ToLower = "axialwrd") And (s.Status = ServiceProcess.ServiceControllerStatus.Running) Then
                foundRunningService = True
            End If

        Next
        Timer1.Stop()
        Timer1.Enabled = False
        ' Abort tells the code that showed this form that the service is still running. OK means
        ' it was found stopped or was not found at all.
        If foundRunningService = True Then
            Me.DialogResult = DialogResult.Abort
        Else
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Column 2 holds the Start label and column 3 the Stop label added in the constructor.
        ' Column 0 holds the service name used to find the service again.
        If e.ColumnIndex = 2 Then
            start_service(DataGridView1.Rows(e.RowIndex).Cells(0).Value)
        ElseIf e.ColumnIndex = 3 Then
            stop_service(DataGridView1.Rows(e.RowIndex).Cells(0).Value)
        End If
    End Sub

    Private Sub start_service(servicename As String)
        ' Start returns without waiting, so the Status column catches up on a later one-second
        ' tick. Any failure here is shown in a message.
        Try
            Dim list() As System.ServiceProcess.ServiceController = System.ServiceProcess.ServiceController.GetServices
            For Each item As System.ServiceProcess.ServiceController In list
                ' Under Option Compare Text this match ignores case, and Exit For stops at the
                ' first matching service.
                If item.ServiceName = servicename Then
                    item.Start()
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub stop_service(servicename As String)
        Try
            Dim list() As System.ServiceProcess.ServiceController = System.ServiceProcess.ServiceController.GetServices
            For Each item As System.ServiceProcess.ServiceController In list
                If item.ServiceName = servicename Then
                    ' Stop, like Start, returns without waiting for the service to finish changing
                    ' state.
                    item.Stop()
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' An access-denied error, found in the inner exception's text, gets the administrator
            ' note; other failures show their own message.
            If ex.InnerException IsNot Nothing AndAlso ex.InnerException.ToString.ToLower.Contains("access is denied") Then
                MsgBox("Access Denied - VDM Needs to be run as Administrator" & vbCrLf & "Please try disabling services from Windows Services")
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim services() As System.ServiceProcess.ServiceController = System.ServiceProcess.ServiceController.GetServices
        Dim s As System.ServiceProcess.ServiceController

        For Each s In services
            ' Unlike the constructor, this passes on every status. An existing row therefore shows
            ' Stopped or StopPending after a stop instead of disappearing.
            If (s.ServiceName.ToLower = "axialwrd") Then
                update_row(s.ServiceName, s.Status.ToString)
            End If

        Next

    End Sub

    Private Sub update_row(servicename As String, status As String)
        ' Only the first row whose name cell matches is updated. If no row matches, the grid is
        ' left unchanged.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells(0).Value = servicename Then
                row.Cells(1).Value = status
                Exit For
            End If
        Next
    End Sub

End Class
