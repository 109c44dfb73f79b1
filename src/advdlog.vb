' Shows log text as one list box line per add call, which the clear menu item empties; the device
' passed in is kept in ver_device.
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Public Class advdlog
    Public ver_device As Device
    Public Sub New(ver_device As Device)
        Me.ver_device = ver_device
       

        InitializeComponent()

    End Sub

    Private Sub ClearLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearLogToolStripMenuItem.Click
        ListBox1.Items.Clear()
    End Sub

    Public Sub add(msg As String)
        ListBox1.Items.Add(msg)
    End Sub
End Class
