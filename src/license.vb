' Reports whether a licensing interface holds a demo license, and tests whether a URL answers a
' web request.
Imports System.Net
Imports TreeksLicensingLibrary2.EasyIntegration

Public Class license
    ' Placeholder: initialization data for the licensing library.
    Public Shared bytInitChunk() As Byte = {&H0}

    ''' <summary>
    ''' Returns the license's IsDemo flag unchanged; being shared, it needs no instance.
    ''' </summary>
    Public Shared Function isDemo(ByVal tlli As TLLInterface) As Boolean
        If tlli.MyLicense.IsDemo Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CheckAddress(ByVal URL As String) As Boolean
        Dim c As Boolean
        Try
            Dim request As WebRequest = WebRequest.Create(URL)
            Dim response As WebResponse = request.GetResponse()
            response.Close()
        Catch ex As Exception
            ' Any exception from creating or sending the request, such as a malformed URL or
            ' network failure, gives False.
            c = False
            Return c
        End Try
        c = True
        Return c
    End Function
End Class
