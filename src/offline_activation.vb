''' <summary>
''' The licensing flow's offline step, shown when serial activation cannot reach the server. It
''' shows the details to send for a license file and registers the chosen file through the
''' library; only an "OK" answer from ttl.Register closes it with OK.
''' </summary>
Public Class offline_activation
    Private ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface

    Public Sub New(ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface, name As String, email As String, serial As String)
        InitializeComponent()
        Me.ttl = ttl
        name_box.Text = name
        email_box.Text = email
        serial_box.Text = serial
    End Sub

    Private Sub browse_button_Click(sender As Object, e As EventArgs) Handles browse_button.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            file_box.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub register_button_Click(sender As Object, e As EventArgs) Handles register_button.Click
        If file_box.Text = "" Then Exit Sub
        Dim result = ttl.Register(file_box.Text)
        If result = "OK" Then
            MessageBox.Show("License was successfully registered.", "Successful Activation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show("Registration failed: " & result, "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
