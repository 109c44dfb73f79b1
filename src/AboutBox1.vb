Option Compare Text

Imports TreeksLicensingLibrary2

Partial Public NotInheritable Class AboutBox1

#Region "Assembly Attribute Accessors"

    Private Sub AboutBox1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set the title of the form.
        Dim ApplicationTitle As String
        ' An empty title falls back to the assembly name without its extension, so the caption
        ' reads "About <name>" in both cases.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        ' This count is shown when the license lists no features and is not a demo.
        Dim licValue As String = "1"
        If Not MainForm.f.tlli.MyLicense Is Nothing Then
            If MainForm.f.tlli.MyLicense.AllowedFeatures.Count > 0 Then
                ' The first allowed feature is read as a count by stripping the "DEVICECOUNT="
                ' prefix, so "DEVICECOUNT=-1" shows UNLIMITED and "DEVICECOUNT=25" shows 25. The
                ' text left after the prefix must convert to an integer for CInt.
                If CInt(MainForm.f.tlli.MyLicense.AllowedFeatures.Item(0).Replace("DEVICECOUNT=", "")) = -1 Then
                    licValue = "UNLIMITED"
                Else
                    licValue = MainForm.f.tlli.MyLicense.AllowedFeatures.Item(0).Replace("DEVICECOUNT=", "").ToString
                End If
            Else
                ' When there are no features, a demo license shows 10 devices.
                If MainForm.f.tlli.MyLicense.IsDemo Then
                    licValue = 10
                End If
            End If
            ' Only reached when a license exists; otherwise the description box keeps its existing
            ' text.
            TextBoxDescription.Text = "Licensed to: " & vbTab & MainForm.f.tlli.MyLicense.OwnerName _
            & vbCrLf & "Device Count:" & vbTab & licValue & vbCrLf & isDemo(MainForm.f.tlli)
        End If
    End Sub
    ''' <summary>
    ''' Builds the expiry line. A demo's expiry takes precedence over the license's own expiration
    ''' flag, and when neither applies it returns an empty string, so nothing follows the device
    ''' count.
    ''' </summary>
    Private Function isDemo(lisence As TreeksLicensingLibrary2.EasyIntegration.TLLInterface) As String
        If lisence.MyLicense.IsDemo Then
            Return "Demo Expires: " & vbTab & lisence.MyLicense.ExpirationDate.ToShortDateString() & vbCrLf
        ElseIf lisence.MyLicense.ExpirationDateEnabled Then
            Return "Lisence Expires: " & vbTab & lisence.MyLicense.ExpirationDate.ToShortDateString() & vbCrLf
        End If
        Return ""
    End Function

#End Region

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub TextBoxDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDescription.TextChanged

    End Sub

    Private Sub TableLayoutPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel.Paint

    End Sub

    Private Sub DeactivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
