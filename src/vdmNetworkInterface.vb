Imports System.Net.NetworkInformation

''' <summary>
''' One network adapter of this machine, keyed by its Name (the name every adapter lookup of the
''' program matches).
''' </summary>
Public Class vdmNetworkInterface
    Public Name As String

    Public Shared Function getInterfaces() As List(Of vdmNetworkInterface)
        Dim result As New List(Of vdmNetworkInterface)
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            result.Add(New vdmNetworkInterface With {.Name = nic.Name})
        Next
        Return result
    End Function
End Class
