' Shows who the loaded license belongs to and how many devices it allows, and lets the user
' deactivate it. On success it resets the main form's device limit and clears all its devices.
' Option Compare Text makes the "OK" check case-insensitive.
Option Compare Text
Imports System.ComponentModel
Public Class licenseview
    Public Property Email As String = ""
    Public Property registration_name As String = ""

    Public Property Serial As String = ""
    Public ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface
    Public time As Integer = 30
    Public Sub New(ttl As TreeksLicensingLibrary2.EasyIntegration.TLLInterface)
        Me.ttl = ttl

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim devcount As String = "1"

        If Not ttl.MyLicense Is Nothing Then


            ' The device count comes from the first allowed feature with its "DEVICECOUNT=" prefix
            ' removed, so "DEVICECOUNT=5" shows 5 and -1 shows UNLIMITED.
            If ttl.MyLicense.AllowedFeatures.Count > 0 Then
                If CInt(ttl.MyLicense.AllowedFeatures(0).Replace("DEVICECOUNT=", "")) = -1 Then
                    devcount = "UNLIMITED"
                Else
                    devcount = ttl.MyLicense.AllowedFeatures(0).Replace("DEVICECOUNT=", "").ToString()
                End If
            Else
                ' With no features, a demo license shows 10 devices and any other license keeps
                ' the default of 1.
                If ttl.MyLicense.IsDemo Then
                    devcount = CStr(10)
                End If
            End If


            TextBoxDescription.Text = "Licensed to: " & vbTab & ttl.MyLicense.OwnerName & vbCrLf & "Device Count:" & vbTab & devcount

        End If
    End Sub


    Private Sub licenseview_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim msg As String = ttl.DeactivateLicense()
        ' Any reply other than "OK" is shown to the user and the dialog stays open.
        If msg = "OK" Then
            Me.DialogResult = DialogResult.Abort
            MainForm.f.maxdevicecount = 0
            MainForm.f.clear_device("ALL")
        Else
            MsgBox(msg)
        End If
    End Sub
End Class
