''' <summary>
''' Asks for one line of text (a new IP address or DNS name); the callers check it themselves.
''' </summary>
Public Class address_changer
    Public Property MyData As String
    ''' <summary>
    ''' Every caller passes 0; the value is kept but changes nothing.
    ''' </summary>
    Public mode As Integer = 0

    Public Sub New(prompt As String, title As String, mode As Integer)
        InitializeComponent()
        Me.mode = mode
        Label1.Text = prompt
        Me.Text = title
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MyData = TextBox1.Text
        DialogResult = DialogResult.OK
    End Sub
End Class
