''' <summary>
''' Shown while a load waits for newly set addresses: steps the bar from min to max once a second
''' (0 to 30 gives about 30 s), then closes itself.
''' </summary>
Public Class loading_bar
    Public Sub New(min As Integer, max As Integer)
        InitializeComponent()
        ProgressBar1.Minimum = min
        ProgressBar1.Maximum = max
        ProgressBar1.Value = min
    End Sub

    Private Sub loading_bar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ProgressBar1.PerformStep()
        If ProgressBar1.Value >= ProgressBar1.Maximum Then
            Timer1.Stop()
            Me.Close()
        End If
    End Sub
End Class
