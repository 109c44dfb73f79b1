' Builds one mixer input channel record from either of two text layouts: an XML node whose text
' holds fixed-column key/value lines, or "key = value" lines split on line feeds. Both
' constructors fill the same public fields and pass the port number through GetRealSrc to get the
' source number, which depends on the device's vmix type. Option Compare Text makes the string
' Select Case matches below case-insensitive.
Option Compare Text

Public Class VMIX_Chan
    Public src As Integer
    Public name As String
    Public sourceaddress As String
    Public enable As Integer
    Private _streamspeed As Integer
    Public realport As Integer

    Public Property streamspeed As Integer
        Get
            Return _streamspeed
        End Get
        Set(value As Integer)
            If Not _streamspeed = value Then
                _streamspeed = value
            End If
        End Set
    End Property

    Public Sub New(ByVal node As System.Xml.XmlNode, ByVal ver_device As Device)
        ' Each line is read as a 20-character key column with spaces stripped, and the value
        ' starts at column 21; lines with an unknown key are ignored. Values convert implicitly to
        ' Integer, so a non-numeric port, enable or FAST value throws.
        Dim p As String() = node.ChildNodes(0).Value.ToString.Split(Chr(13), Chr(13), Chr(10))

        For Each par As String In p
            Select Case Left(par, 20).Replace(" ", "")
                Case "port_num"
                    realport = Mid(par, 21)
                    src = GetRealSrc(Mid(par, 21), ver_device)

                Case "PSID"
                    sourceaddress = Mid(par, 21)
                Case "PSNM"
                    name = Mid(par, 21)
                Case "enable"
                    enable = Mid(par, 21)
                Case "FAST"
                    streamspeed = Mid(par, 21)


            End Select
        Next
    End Sub

    Public Sub New(ByVal node As String, ByVal ver_device As Device)

        Dim p As String() = node.Split(vbLf)

        For Each par As String In p
            Select Case True
                Case par.Contains("LWRPport = ")
                    realport = par.Replace("LWRPport = ", "")
                    ' And binds tighter than Or, so ports 60–84 and 189–196 are kept as the source
                    ' number and every other port is remapped.
                    If realport >= 60 And realport <= 84 Or realport >= 189 And realport <= 196 Then
                        src = realport
                    Else
                        src = GetRealSrc(realport, ver_device)
                    End If

                Case par.Contains("receiver_IP_address = ")
                    sourceaddress = get_utils.get_livewirenumber(par.Replace("receiver_IP_address = ", ""))
                Case par.Contains("PSNM = ")
                    name = par.Replace("PSNM = ", "")
                Case par.Contains("enable = ")
                    enable = par.Replace("enable = ", "")
                Case par.Contains("plen_ticks = ")
                    streamspeed = GetQuasarStreamSpeed(CInt(par.Replace("plen_ticks = ", "")))

            End Select
        Next
    End Sub
    Public Function GetQuasarStreamSpeed(ByVal plenticks) As Integer

        ' A plen_ticks of 1 gives 12; 20 and every other value give 240.
        Select Case plenticks
            Case 1
                Return 12
            Case 20
                Return 240
            Case Else
                Return 240
        End Select
    End Function

    ''' <summary>
    ''' On non-iport devices the port is shifted by range: for example 70 becomes 159, 100 becomes
    ''' 60, 110 becomes 191 and 120 becomes 72. Ports 0–59, 149–188 and 265–268 are unchanged, and
    ''' anything else returns Nothing, which is 0 for Integer.
    ''' </summary>
    Public Function GetRealSrc(ByVal src As Integer, ver_device As Device) As Integer

        If ver_device.config.vmix = Device.vmix_type.iport Then
            Return src
        Else
            If Not src > 59 Then
                Return src
            ElseIf Not src > 99 Then
                Return src + 89
            ElseIf Not src > 107 Then
                Return src - 40
            ElseIf Not src > 115 Then
                Return src + 81
            ElseIf Not src > 132 Then
                Return src - 48
            ElseIf src >= 149 And src <= 188 Then
                Return src
            ElseIf src > 264 And src <= 268 Then
                Return src
            Else
                Return Nothing
            End If
        End If

    End Function

End Class
