Option Compare Text

Imports System.Management

''' <summary>
''' Adapter configuration through WMI, which only Windows offers.
''' </summary>
Public Class iprobe
    ''' <summary>
    ''' Gives the adapter whose connection name (NetworkInterface.Name) is adapterName the whole
    ''' static IPv4 list ips, with the mask at the same index of masks. Returns 0 on success.
    ''' Otherwise it shows why and returns the WMI code, or -1 when WMI cannot be used or no
    ''' adapter has that name.
    ''' </summary>
    Public Shared Function SetIP(ByVal ips As List(Of String), ByVal adapterName As String, ByVal masks As List(Of String)) As Integer
        Dim result As Integer = -1
        Dim reason As String = "no adapter has that name"
        Try
            For Each adapter As ManagementObject In New ManagementClass("Win32_NetworkAdapter").GetInstances()
                If adapter("NetConnectionID") = adapterName Then
                    For Each cfg As ManagementObject In adapter.GetRelated("Win32_NetworkAdapterConfiguration")
                        Dim args As ManagementBaseObject = cfg.GetMethodParameters("EnableStatic")
                        args("IPAddress") = ips.ToArray
                        args("SubnetMask") = masks.ToArray
                        result = CInt(cfg.InvokeMethod("EnableStatic", args, Nothing)("ReturnValue"))
                        reason = "EnableStatic answered " & result
                        Exit For
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            reason = ex.Message
        End Try
        If result <> 0 Then
            MsgBox("The IPv4 addresses of " & adapterName & " could not be set: " & reason, MsgBoxStyle.Exclamation, "IP Address Change")
        End If
        Return result
    End Function
End Class
