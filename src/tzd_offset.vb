''' <summary>
''' Edits a time offset and returns it in MyData. The constructor splits the text on ':' and '.'.
''' With four parts it fills hours, minutes, seconds and milliseconds, and otherwise it fills only
''' hours and minutes. Mode 0 hides the seconds and milliseconds controls. Button1 writes the
''' result, and Enter also triggers it.
''' </summary>
Public Class tzd_offset
    Public Property MyData As String
    Public mode As Integer = 0
    Public Sub New(ByVal formtext As String, ByVal mode As Integer, ByVal value As String)
        InitializeComponent()
        ' KeyPreview lets the form's KeyDown see Enter and Escape before the focused control does.
        Me.KeyPreview = True
        Me.mode = mode
        Dim arr() As String = Nothing
        ' For example, "01:30:15.250" splits into four parts, giving 1, 30, 15 and 250.
        arr = value.Split(":"c, "."c)
        If arr.Count = 4 Then
            hours_add.Value = CInt(arr(0))
            mins_add.Value = CInt(arr(1))
            secs_add.Value = CInt(arr(2))
            msecs_add.Value = CInt(arr(3))
        Else
            hours_add.Value = CInt(arr(0))
            mins_add.Value = CInt(arr(1))
        End If
        Me.Text = formtext
        If mode = 0 Then
            Label2.Visible = False
            secs_add.Visible = False
            msecs_add.Visible = False
            Label3.Visible = False
        Else
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If mode = 0 Then
            ' The values are not zero-padded, so 1 and 5 produce "1:5".
            MyData = hours_add.Value.ToString + ":" + mins_add.Value.ToString
        Else
            MyData = hours_add.Value.ToString + ":" + mins_add.Value.ToString + ":" + secs_add.Value.ToString + "." + msecs_add.Value.ToString
        End If
        Me.Close()
    End Sub

    Private Sub tzd_offset_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Button1.PerformClick()
            Case Keys.Escape
                ' Escape closes the form without setting MyData.
                Me.Close()
        End Select
    End Sub
End Class
