' Stand-in for the outside licensing library TreeksLicensingLibrary2, which cannot be had here.
' It behaves as the library does when no licence server can be reached: no licence is ever
' present, and every activation, registration, revocation check and deactivation is refused.
' It holds only the members the program calls.
Namespace TreeksLicensingLibrary2

    Public Class License
        Public Property IsDemo As Boolean
        Public Property ExpirationDateEnabled As Boolean
        Public Property ExpirationDate As Date
        Public Property AllowedFeatures As New List(Of String)
        Public Property HardwareID As New List(Of String)
        Public Property OwnerName As String = ""
        Public Property ProductName As String = ""
        Public Property SerialNumber As String = ""
    End Class

    Namespace EasyIntegration

        Public Class TLLInterface
            Private Const NoServer As String = "error|The remote name could not be resolved: 'activation server'"

            Public ReadOnly Property MyLicense As License = Nothing
            Public ReadOnly Property LastVerificationResult As String = "No license file found."

            Public Sub New(initChunk As Byte(), key As String, silent As Boolean)
            End Sub

            Public Function ActivateTrial(email As String) As String
                Return NoServer
            End Function

            Public Function ActivateSerial(serial As String, name As String, company As String, email As String) As String
                Return NoServer
            End Function

            Public Function Register(licenseFile As String) As String
                Return "error|The license file is not valid."
            End Function

            Public Function OnlineRevocationCheck() As Boolean
                Return False
            End Function

            Public Function DeactivateLicense() As String
                Return "error|No license is present."
            End Function
        End Class

    End Namespace
End Namespace
