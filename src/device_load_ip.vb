''' <summary>
''' deviceloadproperty is a plain holder whose constructor copies a name, guid, show flag and IP
''' into public fields. device_load_ip is a dialog that reports that an IPv4 address for a DNS name
''' does not exist and asks the user to choose an option.
''' </summary>
Public Class deviceloadproperty

    Public name As String
    Public guid As String
    Public show As Boolean
    Public ip As String

    Sub New(ByVal name As String, ByVal guid As String, ByVal show As Boolean, ByVal ip As String)

        Me.name = name
        Me.guid = guid
        Me.show = show
        Me.ip = ip

    End Sub


End Class
Public Class device_load_ip


    Sub New(ByVal dns As String, ByVal ip As String, ByVal devicetype As String)

        ' This call is required by the designer.
        InitializeComponent()
        Label1.Text = "IPv4 - " + ip + " for " + dns + " Does not Exist"
        Label2.Text = "Please Select an Option"
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' In this code, each of the three buttons closes the dialog the same way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


End Class
