' Runs a licensing dialog that prefills saved serial, name and email from the registry, shows
' trial or license status, and lets the user start a trial by email or activate a serial or
' license file through the shared licensing interface. The load handler decides the demo button's
' label, and for a trial without expiration it starts a countdown whose tick handler later enables
' the button. The click handlers read the same text boxes and end the dialog through DialogResult
' values that the caller can tell apart. Text comparison makes every "=" string test here
' case-insensitive, so "ok" would also match "OK".
Option Compare Text

Public Class LicenseForm
    Public time As Integer = 30

    Public Property Email() As String = ""


    Public Property registration_name() As String = ""


    Public Property Serial() As String = ""

    ''' <summary>
    ''' Licensing interface passed in by the caller; every handler reads its MyLicense or calls its
    ''' activation methods.
    ''' </summary>
    Public ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface
    ''' <summary>
    ''' Stores the interface before InitializeComponent, so it is in place before any handler can
    ''' use it; the caller's label goes into Label4.
    ''' </summary>
    Public Sub New(ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface, label As String)


        ' This call is required by the designer.
        Me.ttl = ttl
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Label4.Text = label
    End Sub

    Private Sub LicenseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A missing key leaves the boxes empty, and a missing value inside the key falls back
            ' to "".
            Dim key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\DordaTro\VDM")
            If key IsNot Nothing Then
                TextBox3.Text = key.GetValue("Serial", "").ToString
                TextBox1.Text = key.GetValue("Name", "").ToString
                TextBox2.Text = key.GetValue("Email", "").ToString
                key.Close()
            End If
        Catch ex As Exception
            MsgBox("Failed to load details from registry: " & ex.Message)
        End Try


        demolabel.Text = ""
        ' With no license the button starts a trial; with an expiring license it continues at
        ' once; otherwise the countdown path below runs.
        If ttl.MyLicense Is Nothing Then
            demobutton.Text = "Start Demo"
        Else
            If ttl.MyLicense.ExpirationDateEnabled Then
                demobutton.Text = "Continue"
                ' TimeSpan.Days is already a whole number with the fraction dropped, so
                ' Math.Ceiling leaves it unchanged: 4 days and 20 hours left shows "4 Day
                ' Remaining On License".
                demolabel.Text = Math.Ceiling((ttl.MyLicense.ExpirationDate.ToUniversalTime - Date.Now.ToUniversalTime).Days) & " Day Remaining On License"
            Else
                ' Fills the bar with the days used out of 14: with 10 days and some hours left,
                ' Days is 10, so the bar is set to 4.
                ProgressBar1.Value = 14 - Math.Ceiling((ttl.MyLicense.ExpirationDate.ToUniversalTime - Date.Now.ToUniversalTime).Days)
                If Math.Ceiling((ttl.MyLicense.ExpirationDate.ToUniversalTime - Date.Now.ToUniversalTime).Days) = 1 Then
                    demolabel.Text = Math.Ceiling((ttl.MyLicense.ExpirationDate.ToUniversalTime - Date.Now.ToUniversalTime).Days) & " Day Remaining"
                Else
                    demolabel.Text = Math.Ceiling((ttl.MyLicense.ExpirationDate.ToUniversalTime - Date.Now.ToUniversalTime).Days) & " Days Remaining"
                End If


                ' Shows the starting count, 30 unless the caller changed time, and keeps the
                ' button disabled until the tick handler re-enables it.
                demobutton.Text = "Continue Trial - " & time
                demobutton.Enabled = False
                Timer1.Enabled = True
                Timer1.Start()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Starting from 30, ticks show 29 down to 0; the 31st tick finds time at 0, stops the timer
    ''' and re-enables the button, leaving time at -1.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If time = 0 Then
            Timer1.Stop()
            Timer1.Enabled = False
            demobutton.Text = "Continue Trial"
            demobutton.Enabled = True
        Else
            demobutton.Text = "Continue Trial - " & time - 1


        End If
        time -= 1
    End Sub

    Private Sub demobutton_Click(sender As Object, e As EventArgs) Handles demobutton.Click
        ' Reached only after the countdown ends, because no other path sets this exact text; the
        ' Abort result tells the caller to continue the existing trial.
        If demobutton.Text = "Continue Trial" Then
            DialogResult = DialogResult.Abort
            Exit Sub
        Else


            ' "And" evaluates both sides, so the regex also runs on an empty string, where it
            ' returns False anyway.
            If Not TextBox2.Text = "" And IsValidEmailFormat(TextBox2.Text) Then
                Try


                    Dim result = ttl.ActivateTrial(TextBox2.Text)


                    ' OK closes the dialog when it is shown modally; any other result except the
                    ' server-unreachable one leaves the form open with no message.
                    If result = "OK" Then
                        DialogResult = DialogResult.OK
                    Else
                        If result.Contains("error|The remote name could not be resolved:") Then
                            MessageBox.Show("Unable to contact activation server" & vbNewLine & vbNewLine & "Trial version requires online activation", "Trial Activation Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    End If


                Catch ex As Exception
                    MsgBox(ex.ToString())
                End Try

            Else
                MsgBox("Please Enter a Valid Email Address")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the license details when one is loaded, otherwise the interface's last verification
    ''' message.
    ''' </summary>
    Private Sub LoadLicenseStatus()
        If Not ttl.MyLicense Is Nothing Then
            ' everything is OK
            ' is is possible to dump license information below, and fill GUI fields with it
            MsgBox(GenerateLicenseDump(ttl.MyLicense))
        Else
            ' something is wrong, dump is impossible
            MsgBox("License validation failed: " + ttl.LastVerificationResult)
        End If

    End Sub

    Private Function GenerateLicenseDump(lic As TreeksLicensingLibrary2.License) As String
        If lic Is Nothing Then
            Return "No license is present."
        End If
        ' below is a code sample just to present that there's access to most of properties
        ' there's no need to display all of them; please display only those important for your
        ' specific applications and/or users
        Dim s = "Correct and working license present." & vbNewLine & vbNewLine
        s = s & "Product: " & lic.ProductName & vbNewLine & "License owner: " & lic.OwnerName
        s = s & vbNewLine & "Serial: " & lic.SerialNumber
        s = s & vbNewLine & vbNewLine & "License expiration enabled: " & lic.ExpirationDateEnabled
        If lic.ExpirationDateEnabled Then s = s & vbNewLine & "Expiration date: " & lic.ExpirationDate

        ' Hardware IDs are left out when the list is empty, while features always get a line,
        ' "none" when empty; the first flag joins entries with ", " and no leading comma.
        If lic.HardwareID.Count > 0 Then
            s = s & vbNewLine & vbNewLine & "Hardware IDs: "
            Dim first As Boolean = True
            For Each hwid As String In lic.HardwareID
                If first Then
                    s = s & hwid
                    first = False
                Else
                    s = s & ", " & hwid
                End If
            Next
        End If
        If lic.AllowedFeatures.Count > 0 Then
            s = s & vbNewLine & vbNewLine & "Allowed features: "
            Dim first As Boolean = True
            For Each feature As String In lic.AllowedFeatures
                If first Then
                    s = s & feature
                    first = False
                Else
                    s = s & ", " & feature
                End If
            Next
        Else
            s = s & vbNewLine & vbNewLine & "Allowed features: none"
        End If
        Return s
    End Function


    Function IsValidEmailFormat(s As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(s, "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
    End Function
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' All three boxes must be filled, even though only the serial and name reach
        ' ActivateSerial.
        If Not TextBox1.Text = "" And Not TextBox2.Text = "" And Not TextBox3.Text = "" Then

            ' The marker is removed wherever it appears, and the rest is passed to Register as a
            ' path.
            If TextBox3.Text.Contains("file:\\") Then
                Dim result = ttl.Register(TextBox3.Text.Replace("file:\\", ""))
                If result = "OK" Then
                    LoadLicenseStatus()
                    MessageBox.Show("License was successfully registered.", "Successful Activation", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    DialogResult = DialogResult.OK
                Else
                    MessageBox.Show("Registration failed: " & result, "Activation Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else


                Dim result As String

                ' The serial text is passed as both the first and fourth arguments, with an empty
                ' third argument.
                result = ttl.ActivateSerial(TextBox3.Text, TextBox1.Text, "", TextBox3.Text)

                If result = "OK" Then

                    MsgBox("Activation Succesful")

                    Dim serial As String = TextBox3.Text
                    Dim name As String = TextBox1.Text
                    Dim email As String = TextBox2.Text

                    Try

                        ' Writing under LocalMachine can fail without administrator rights; the
                        ' failure is shown, but activation still counts as successful.
                        Dim regkey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\WOW6432Node\DordaTro\VDM")
                        regkey.SetValue("Serial", serial)
                        regkey.SetValue("Name", name)
                        regkey.SetValue("Email", email)
                        regkey.Close()
                    Catch ex As Exception
                        MsgBox("Failed to save details to registry: " & ex.Message)
                    End Try


                    ' Ignore tells the caller a serial was activated, as opposed to OK from a
                    ' trial or a license file.
                    DialogResult = DialogResult.Ignore
                    Me.Close()
                Else
                    If result.Contains("error|The remote name could not be resolved") Then
                        ' When the server name can't be resolved, the same details go to the
                        ' offline dialog, and only its OK result marks success.
                        Dim cont = New offline_activation(ttl, TextBox1.Text, TextBox2.Text, TextBox3.Text)
                        Dim t = cont.ShowDialog
                        If t = Windows.Forms.DialogResult.OK Then
                            DialogResult = DialogResult.Ignore
                        End If

                    Else
                        MsgBox(result)
                        ' Retry tells the caller to show the form again after a rejected serial.
                        DialogResult = DialogResult.Retry
                    End If


                End If

            End If

        End If

    End Sub

    Private Sub LicenseForm_Leave(sender As Object, e As EventArgs) Handles Me.Leave


    End Sub
End Class
