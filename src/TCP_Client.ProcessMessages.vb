Option Compare Text

Imports System
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

Imports ICSharpCode.SharpZipLib.Zip
Imports System.Collections.Concurrent

Partial Public Class TCP_Client



    Public Function Process_SrcEnc_Message(msg As String) As Boolean
        Dim srcidx As String
        Dim srcname As String
        Dim srctype As String
        Dim enabled As String
        Dim sndnumber As String
        Dim processedcmd As Boolean = False

        srctype = ""
        sndnumber = ""
        srcidx = get_utils.get_lwrphashiport(msg, "ENC")

        If srcidx.Contains("A") Or srcidx.Contains("B") Then
            Dim arrx() As String
            arrx = srcidx.Split(".")
            srcidx = arrx(0)
            If arrx.Count > 1 Then

                ' Convert the string into an array of bytes
                Dim byteArr As Byte() = System.Text.Encoding.Unicode.GetBytes(arrx(1))

                srctype = CStr(byteArr(0))
                sndnumber = If(arrx(1).Length > 1, CStr(arrx(1)(1)), "0")
            Else
            End If

        End If

        srcname = get_utils.get_lwrpquotes(msg, "PSNM").Replace("""", "")
        enabled = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "RTPE"))
        Dim streamaddress As String = get_utils.get_lwrpquotes(msg, "RTPA").Replace("""", "")

        With Me


            If ver_device.tabcontrol Is Nothing Then
                Return False
            End If

            Dim datagridTally As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("encoder").Controls(0).Controls(0), DataGridView)


            'de datagrid voor de source encoder

            For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
                If datagridviewrow.Cells(0).Value = srcidx Then
                    If .whologgedin Or (._clientIP.ToString.Contains("127.0.0.1")) Then
                        If (enabled IsNot "") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 1, enabled)
                            processedcmd = True
                        End If
                        If (streamaddress IsNot "") Then
                            If srctype = "" And sndnumber = "" Then
                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 2, streamaddress)
                            Else
                                Select Case srctype
                                    Case "65"
                                        Select Case sndnumber
                                            Case "0"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 2, streamaddress)
                                            Case "1"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 4, streamaddress)
                                            Case "2"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 6, streamaddress)
                                            Case "3"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 8, streamaddress)
                                        End Select
                                    Case "66"
                                        Select Case sndnumber
                                            Case "0"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 3, streamaddress)
                                            Case "1"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 5, streamaddress)
                                            Case "2"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 7, streamaddress)
                                            Case "3"
                                                InvokeDatagrid(datagridTally, datagridviewrow.Index, 9, streamaddress)
                                        End Select
                                End Select
                            End If

                            processedcmd = True
                        End If

                    Else

                    End If
                End If

            Next


            If processedcmd = True Then
                Return True
            Else
                Return False
            End If
        End With


    End Function

    Public Function Process_hostname(msg As String) As Boolean
        Dim hostname As String
        Dim processedcmd As Boolean = False
        hostname = get_utils.get_dns(msg, "hostname")

        With Me


            If ver_device.tabcontrol Is Nothing Then
                Return False
            End If

            If hostname IsNot "" Then
                MainForm.f.update_dns(ver_device.guid, hostname)
                processedcmd = True
            End If


            If processedcmd = True Then
                Return True
            Else
                Return False
            End If
        End With


    End Function

    Public Function Process_Tzd_Message(msg As String) As Boolean
        Dim tzd_num As String
        Dim encanme As String
        Dim enabled As String
        Dim enctype As String
        Dim configstore As String
        Dim configoffset As String
        Dim processedcmd As Boolean = False

        tzd_num = get_utils.get_num(msg, "TZD")
        enabled = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "ENAB"))
        configstore = get_utils.get_lwrpquotes(msg, "STORE").Replace("""", "")
        configoffset = get_utils.get_lwrpquotes(msg, "OFFSET").Replace("""", "")

        With Me


            If ver_device.tabcontrol Is Nothing Then
                Return False
            End If

            Dim datagridTally As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("tzd").Controls(0).Controls(0), DataGridView)


            For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
                If datagridviewrow.Cells(0).Value = tzd_num Then
                    If .whologgedin Or (._clientIP.ToString.Contains("127.0.0.1")) Then
                        If (enabled IsNot "") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 1, enabled)
                            processedcmd = True
                        End If
                        If (configstore IsNot "") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 2, configstore)
                            processedcmd = True
                        End If
                        If (configoffset IsNot "") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 3, configoffset)
                            processedcmd = True
                        End If
                    Else

                    End If
                End If

            Next


            If processedcmd = True Then
                Return True
            Else
                Return False
            End If
        End With

    End Function
    Public Function Process_cfggpo_Message(msg As String) As Boolean
        Dim gpo_num As String
        Dim gpo_name As String
        Dim gpo_srca As String
        Dim encsrcaupdate As String
        Dim processedcmd As Boolean = False
        Dim wholecmd As Boolean = False


        gpo_num = get_utils.get_num(msg, "CFG GPO")
        gpo_name = get_utils.get_lwrpquotes(msg, "NAME")
        gpo_name = gpo_name.Replace("""", "")
        gpo_srca = get_utils.get_lwrpquotes(msg, "SRCA")
        gpo_srca = gpo_srca.Replace("""", "")
        Dim words As String() = Split(msg, " ")
        Dim v As String = words(2)
        Dim is_query As Boolean
        If words.Count < 4 Then
            is_query = True
        Else
            is_query = False
        End If


        With Me


            If ver_device.tabcontrol Is Nothing Then
                Return False
            End If

            Dim datagridTally As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("gpo").Controls(0).Controls(0), DataGridView)


            For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
                If datagridviewrow.Cells(0).Value = gpo_num Then
                    If .whologgedin Or (._clientIP.ToString.Contains("127.0.0.1")) Then
                        If msg.ToLower.Contains("name:") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 11, gpo_name)
                        End If
                        If msg.ToLower.Contains("srca:") Then
                            InvokeDatagrid(datagridTally, datagridviewrow.Index, 12, gpo_srca)
                            processedcmd = True
                        End If
                        processedcmd = True
                    Else
                        If words.Count > 3 Then
                            wholecmd = True
                        End If
                    End If
                    If wholecmd = False Then
                        If is_query Then
                            If datagridviewrow.Cells(11).Value = "" Then
                                Me.SendMessage("CFG GPO " & datagridviewrow.Cells(0).Value & " SRCA:" & Chr(34) & datagridviewrow.Cells(12).Value & Chr(34) & vbNewLine)
                            Else
                                Me.SendMessage("CFG GPO " & datagridviewrow.Cells(0).Value & " SRCA:" & Chr(34) & datagridviewrow.Cells(12).Value & Chr(34) & " NAME:" & Chr(34) & datagridviewrow.Cells(11).Value & Chr(34) & vbNewLine)
                            End If
                        Else
                        End If
                    End If
                End If

            Next


            If wholecmd = False Then
                Return True
            Else
                Return False
            End If
        End With
    End Function


#Region "ccripper"

    Public Function Process_cfgenc_Message(msg As String) As Boolean

        Dim cmdnumber As String
        Dim enabled As String
        Dim snda0 As String
        Dim sndb0 As String
        Dim snda1 As String
        Dim sndb1 As String
        Dim snda2 As String
        Dim sndb2 As String
        Dim snda3 As String
        Dim sndb3 As String

        Dim processedcmd As Boolean = False
        Dim error_format_enc As Boolean = False
        Dim nohash As Boolean
        If msg.Contains("ENC#") Then
            cmdnumber = get_utils.get_lwrphash(msg, "ENC")
        Else
            cmdnumber = ""
        End If

        enabled = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "ENAB"))
        snda0 = get_utils.get_lwrpquotesdst(msg, "DSTA0").Replace("""", "")
        sndb0 = get_utils.get_lwrpquotesdst(msg, "DSTB0").Replace("""", "")
        snda1 = get_utils.get_lwrpquotesdst(msg, "DSTA1").Replace("""", "")
        sndb1 = get_utils.get_lwrpquotesdst(msg, "DSTB1").Replace("""", "")
        snda2 = get_utils.get_lwrpquotesdst(msg, "DSTA2").Replace("""", "")
        sndb2 = get_utils.get_lwrpquotesdst(msg, "DSTB2").Replace("""", "")
        snda3 = get_utils.get_lwrpquotesdst(msg, "DSTA3").Replace("""", "")
        sndb3 = get_utils.get_lwrpquotesdst(msg, "DSTB3").Replace("""", "")

        Dim words As String() = Split(msg, " ")
        Dim v As String = words(2)
        If words.Count < 4 Then
            nohash = True
        Else
            nohash = False
        End If

        With Me


            If ver_device.tabcontrol Is Nothing Then
                Return False
            End If
            Dim datagridTally As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("encoder").Controls(0).Controls(0), DataGridView)
            For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
                If Regex.Replace(datagridviewrow.Cells(0).Value, "[^\d]", "") = cmdnumber Then
                    If (enabled IsNot "") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 1, enabled)
                        processedcmd = True
                    End If
                    If (snda0 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 2, snda0)
                        processedcmd = True
                    End If
                    If (sndb0 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 3, sndb0)
                        processedcmd = True
                    End If
                    If (snda1 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 4, snda1)
                        processedcmd = True
                    End If
                    If (sndb1 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 5, sndb1)
                        processedcmd = True
                    End If
                    If (snda2 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 6, snda2)
                        processedcmd = True
                    End If
                    If (sndb2 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 7, sndb2)
                        processedcmd = True
                    End If
                    If (snda3 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 8, snda3)
                        processedcmd = True
                    End If
                    If (sndb3 IsNot "-1") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 9, sndb3)
                        processedcmd = True
                    End If

                End If

            Next

            If error_format_enc = False Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Function Process_Mix_Message(ByVal msg As String, Optional device As Device = Nothing) As String
        Dim errorfound As Boolean = False
        Dim nohash As Boolean = False
        Dim words As String() = msg.Split(" "c)
        Dim returnMsg As New StringBuilder()

        If words.Length = 1 Then
            ' query, return all mix devices
            If ver_device.mixers.Count > 0 Then
                For Each key As Integer In ver_device.mixers.Keys.OrderBy(Function(k) k)
                    returnMsg.Append($"MIX {key} ")
                    For Each tup As Tuple(Of Integer, Integer) In ver_device.mixers(key)
                        returnMsg.Append($"{tup.Item1}:{tup.Item2} ")
                    Next
                    returnMsg.AppendLine()
                Next
                Return returnMsg.ToString().Trim() & vbNewLine
            Else
                Return "ERROR 1000 bad command" & vbNewLine
            End If
        End If

        ' set a mix line
        If Integer.TryParse(words(1), 0) AndAlso Integer.Parse(words(1)) > 0 AndAlso Integer.Parse(words(1)) <= 24 Then
            Dim mixline As Integer = Integer.Parse(words(1))
            If Not ver_device.mixers.ContainsKey(mixline) Then
                ver_device.mixers(mixline) = New List(Of Tuple(Of Integer, Integer))
            End If

            For n As Integer = 2 To words.Length - 1
                Dim strposneg As String = words(n)
                If strposneg.Contains(":") Then
                    Dim tmp As String() = strposneg.Split(":"c)
                    Dim i As Integer
                    Dim j As Integer
                    If Integer.TryParse(tmp(0), i) AndAlso i <= 24 AndAlso Integer.TryParse(tmp(1), j) AndAlso j >= -1000 AndAlso j <= 100 Then
                        ver_device.mixers(mixline).RemoveAll(Function(t As Tuple(Of Integer, Integer)) t.Item1 = i)
                        ver_device.mixers(mixline).Add(New Tuple(Of Integer, Integer)(i, j))
                    Else
                        Return "ERROR 1000 bad command" & vbNewLine
                    End If
                Else
                    Dim i As Integer
                    If Integer.TryParse(strposneg, i) AndAlso i <= 24 Then
                        ver_device.mixers(mixline).RemoveAll(Function(t As Tuple(Of Integer, Integer)) t.Item1 = i)
                    Else
                        Return "ERROR 1000 bad command" & vbNewLine
                    End If
                End If
            Next

            returnMsg.Append($"MIX {mixline} ")
            For Each tup As Tuple(Of Integer, Integer) In ver_device.mixers(mixline)
                returnMsg.Append($"{tup.Item1}:{tup.Item2} ")
            Next

            Return returnMsg.ToString().Trim() & vbNewLine
        Else
            Return "ERROR 1000 bad command" & vbNewLine
        End If
    End Function

    Public Function Process_cfgdec_Message(msg As String, Optional device As Device = Nothing) As Boolean


        Dim cmdnumber As String
        Dim enabled As String
        Dim snda0 As String
        Dim sndb0 As String

        Dim processedcmd As Boolean = False
        Dim error_format_enc As Boolean = False
        Dim nohash As Boolean
        If msg.Contains("DEC#") Then
            cmdnumber = get_utils.get_lwrphash(msg, "DEC")
        Else
            cmdnumber = ""
        End If
        enabled = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "ENAB"))
        snda0 = get_utils.get_lwrpquotesdst(msg, "DSTA0").Replace("""", "")
        sndb0 = get_utils.get_lwrpquotesdst(msg, "DSTB0").Replace("""", "")

        Dim words As String() = Split(msg, " ")
        Dim v As String = words(2)
        If words.Count < 4 Then
            nohash = True
        Else
            nohash = False
        End If


        If ver_device.tabcontrol Is Nothing Then
            Return False
        End If
        Dim datagridTally As DataGridView = TryCast(ver_device.tabcontrol.Controls.Item("decoder").Controls(0).Controls(0), DataGridView)
        For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
            If Regex.Replace(datagridviewrow.Cells(0).Value, "[^\d]", "") = cmdnumber Then

                If (enabled IsNot "") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 1, enabled)
                    processedcmd = True
                End If
                If (snda0 IsNot "-1") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 2, snda0)
                    processedcmd = True
                End If
                If (sndb0 IsNot "-1") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 3, sndb0)
                    processedcmd = True
                End If
            End If

        Next


        If error_format_enc = False Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function Process_encoder_Message(msg As String) As Boolean
        Dim encnumber As String
        Dim enabled As String
        Dim nohash As Boolean
        Dim processedcmd As Boolean = False
        Dim error_format_enc As Boolean = False
        Dim encoding As String
        Dim bitrate As String
        Dim nchn As String


        encnumber = get_utils.get_num(msg, "ENCODER")
        encoding = get_utils.get_lwrpval(msg, "ENCODING")
        bitrate = get_utils.get_lwrpval(msg, "BITRATE")
        nchn = get_utils.channelcount(get_utils.get_lwrpval(msg, "NCHN"))


        Dim locked_tabcontrol As TabControl = ver_device.tabcontrol
        If locked_tabcontrol Is Nothing Then
            Return False
        End If

        Dim datagridTally As DataGridView = TryCast(locked_tabcontrol.Controls.Item("tzd").Controls(0).Controls(0), DataGridView)
        For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
            If Regex.Replace(datagridviewrow.Cells(0).Value, "[^\d]", "") = encnumber Then

                If (encoding IsNot "") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 4, encoding)
                    processedcmd = True
                End If
                If (bitrate IsNot "") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 6, bitrate)
                    processedcmd = True
                End If
                If (nchn IsNot "") Then
                    InvokeDatagrid(datagridTally, datagridviewrow.Index, 7, nchn)
                    processedcmd = True
                End If

            End If

        Next

        If error_format_enc = False Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Process_cfggpio_Message(msg As String) As Boolean
        Dim gpio_number As String
        Dim enabled As String
        Dim nohash As Boolean
        Dim processedcmd As Boolean = False
        Dim error_format_enc As Boolean = False

        'CFG GPIO 932 ENAB:0
        If msg.Contains("GPIO") Then
            'get the hash/number
            gpio_number = get_utils.get_lwrphash(msg, "GPIO")
        Else
            gpio_number = ""
        End If

        enabled = get_utils.get_ch_enabled(get_utils.get_lwrpval(msg, "ENAB"))

        Dim words As String() = Split(msg, " ")
        Dim v As String = words(2)
        If words.Count < 4 Then
            nohash = True
        Else
            nohash = False
        End If
        With Me

            Dim locked_tabcontrol As TabControl = ver_device.tabcontrol
            If locked_tabcontrol Is Nothing Then
                Return False
            End If

            Dim datagridTally As DataGridView = TryCast(locked_tabcontrol.Controls.Item("gpio").Controls(0).Controls(0), DataGridView)
            For Each datagridviewrow As DataGridViewRow In datagridTally.Rows
                If Regex.Replace(datagridviewrow.Cells(0).Value, "[^\d]", "") = gpio_number Then
                    If (enabled IsNot "") Then
                        InvokeDatagrid(datagridTally, datagridviewrow.Index, 1, enabled)
                        processedcmd = True
                    End If
                End If

            Next


            If error_format_enc = False Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
#End Region
    Public Function Process_Gpi_Message(msg As String, Optional gpx As String = "GPI") As Boolean
        ' GPI 1 <all the switches as a binary string>; with gpx "GPO" the same on the GPO grid

        Dim gpinumber As String
        Dim inputstring As String
        Dim words As String() = Split(msg, " ")
        Dim pin_char As String
        Dim pin_states(4) As String
        Dim processedcmd As Boolean = False
        Dim has_error As Boolean = False
        Dim is_query As Boolean = False

        gpinumber = words(1)
        If words.Count > 2 Then
            inputstring = words(2)
            If inputstring.Length > pin_states.Length Then
                inputstring = inputstring.Substring(0, pin_states.Length)
            End If
        Else
            is_query = True
            inputstring = ""
        End If
        With Me


            Dim locked_tabcontrol As TabControl = ver_device.tabcontrol
            If locked_tabcontrol Is Nothing Then
                Return False
            End If
            Dim datagridGpi As DataGridView = TryCast(locked_tabcontrol.Controls.Item(gpx.ToLower).Controls(0).Controls(0), DataGridView)
            For Each row As DataGridViewRow In datagridGpi.Rows


                If row.Cells(0).Value = gpinumber Then
                    For i = 1 To inputstring.Length
                        If (.whologgedin Or (._clientIP.ToString.Contains("127.0.0.1"))) Then
                            pin_char = GetChar(inputstring, i)
                            If row.Cells(i + i - 1).Value = "L" Or row.Cells(i + i - 1).Value = "H" Then
                                pin_states(i - 1) = row.Cells(i + i - 1).Value.ToString.ToLower
                            End If
                            If pin_char = "x" Then
                                pin_states(i - 1) = "x"
                            End If
                            If String.Equals(pin_char, "L") Then
                                If String.Equals(pin_char, "L") And Not String.Equals(CStr(row.Cells(i + i - 1).Value), "l") Then
                                    pin_states(i - 1) = pin_char
                                Else
                                    pin_states(i - 1) = "l"
                                End If

                            ElseIf String.Equals(pin_char, "H") Then

                                If String.Equals(pin_char, "H") And Not String.Equals(CStr(row.Cells(i + i - 1).Value), "h") Then
                                    pin_states(i - 1) = pin_char
                                Else
                                    pin_states(i - 1) = "h"
                                End If
                            ElseIf Not String.Equals(pin_char, CStr(row.Cells(i + i - 1).Value)) Then
                                If String.Equals(pin_char, "l") Then
                                    pin_states(i - 1) = "L"
                                End If
                                If String.Equals(pin_char, "h") Then
                                    pin_states(i - 1) = "H"
                                End If
                            Else
                                pin_states(i - 1) = pin_char
                            End If
                        Else
                            If inputstring <> "" Then
                                has_error = True
                            End If
                            InvokeDatagrid(datagridGpi, row.Index, (i + i - 1), row.Cells(i + i - 1).Value.ToString.ToLower)
                            pin_states(i - 1) = CStr(row.Cells(i + i - 1).Value)
                        End If
                    Next i
                    For i = inputstring.Length + 1 To 5
                        InvokeDatagrid(datagridGpi, row.Index, (i + i - 1), row.Cells(i + i - 1).Value.ToString.ToLower)
                        pin_states(i - 1) = CStr(row.Cells(i + i - 1).Value)
                    Next i

                    For i = 1 To 5
                        If pin_states(i - 1) = "x" Then

                            InvokeDatagrid(datagridGpi, row.Index, (i + i - 1), row.Cells(i + i - 1).Value.ToString.ToLower)
                            pin_states(i - 1) = CStr(row.Cells(i + i - 1).Value)
                        Else
                            row.Cells(i + i - 1).Value = pin_states(i - 1)
                        End If
                    Next i
                    If has_error = False Then
                        If gpx = "GPI" Then
                            Dim b As gpipanel = TryCast(ver_device.tabcontrol.Controls.Item("gpi").Controls(0), gpipanel)
                            b.process_snakemode(row.Index)
                        End If
                        If is_query Then
                            SendMessage(gpx & " " & gpinumber & " " & pin_states(0) & pin_states(1) & pin_states(2) & pin_states(3) & pin_states(4) & vbNewLine)
                        Else
                            If gpx = "GPO" Then
                                SendGPOCellBroadcast(row.Index, ver_device)
                            ElseIf .subscribedgpi = True Then
                                broadcastmessage("GPI " & gpinumber & " " & pin_states(0) & pin_states(1) & pin_states(2) & pin_states(3) & pin_states(4) & vbNewLine, datagridGpi.Tag, get_utils.subscriptiontype.gpi)
                            Else

                            End If
                        End If
                    End If

                End If
            Next



        End With
        If has_error = False Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
