' Answers device queries by reading rows from DataGridViews on the tab pages of ver_device's tab
' control and sending each row as one text line through SendMessage. Every reply is framed by
' BEGIN and END lines, and every line ends in CR LF. The methods that take a message pull an
' optional item number out of it with get_utils and send either every row or only the first
' matching row. All three codec methods read the same "tzd" grid and differ only in which columns
' they send. Nothing is sent while tabcontrol is Nothing. Option Compare Text makes the String =
' Object comparisons below case-insensitive.
Option Compare Text

Imports ICSharpCode.SharpZipLib.BZip2
Imports System.Net.Sockets
Imports System.Text
Imports ICSharpCode.SharpZipLib.Core

Partial Public Class TCP_Client

    ''' <summary>
    ''' The "TZD " test needs the trailing space, and String.Contains stays case-sensitive despite
    ''' Option Compare Text. If the message does not contain it, tzd_num stays empty and every row
    ''' is sent.
    ''' </summary>
    Public Sub SendTZD(ByVal msg As String)
        Dim tzd_num As String = ""
        If msg.Contains("TZD ") Then
            tzd_num = get_utils.get_num(msg, "TZD")
        Else
            tzd_num = ""
        End If

        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                ' The grid is the first child of the first child of the tab page keyed "tzd".
                ' SendEncoder and SendDecoder use the same path.
                Dim dgw_tzd As DataGridView = TryCast(.tabcontrol.Controls("tzd").Controls(0).Controls(0), DataGridView)
                If tzd_num = "" Then
                    SendMessage("BEGIN" & vbCr & vbLf)
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        ' Columns 0 to 7 give number, enable flag, store, offset, encoding, sample
                        ' rate, bit rate and channel count. Enable and channel count go through
                        ' get_utils converters, STORE and OFFSET are wrapped in Chr(34) quotes,
                        ' and every line carries the same fixed READ_ONLY list.
                        SendMessage("TZD " & dgwr_tzd.Cells(0).Value & " ENAB: " & get_utils.get_enabled_value(dgwr_tzd.Cells(1).Value) & " STORE:" & Chr(34) & dgwr_tzd.Cells(2).Value & Chr(34) & " OFFSET:" & Chr(34) & dgwr_tzd.Cells(3).Value & Chr(34) & " ENCODING:" & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & " BITRATE:" & dgwr_tzd.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "ENCODING, SMPRATE, BITRATE, NCHN" & Chr(34) & vbCr & vbLf)
                    Next
                    SendMessage("END" & vbCr & vbLf)
                Else
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        ' This compares a String with an Object cell value through late binding,
                        ' so a requested "2" matches a cell holding "2" regardless of letter case.
                        ' If no row matches, not even BEGIN and END are sent.
                        If tzd_num = dgwr_tzd.Cells(0).Value Then
                            SendMessage("BEGIN" & vbCr & vbLf)
                            SendMessage("TZD " & dgwr_tzd.Cells(0).Value & " ENAB: " & get_utils.get_enabled_value(dgwr_tzd.Cells(1).Value) & " STORE:" & Chr(34) & dgwr_tzd.Cells(2).Value & Chr(34) & " OFFSET:" & Chr(34) & dgwr_tzd.Cells(3).Value & Chr(34) & " ENCODING:" & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & " BITRATE:" & dgwr_tzd.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "ENCODING, SMPRATE, BITRATE, NCHN" & Chr(34) & vbCr & vbLf)
                            SendMessage("END" & vbCr & vbLf)
                            ' Only the first matching row is answered, so rows with duplicate
                            ' numbers after it are never reported.
                            Exit For
                        End If
                    Next
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Reads the same "tzd" grid but sends only the number and columns 4 to 7 as ENCODER lines.
    ''' Those lines start with a space, put two spaces before some fields, and list only SMPRATE as
    ''' read-only.
    ''' </summary>
    Public Sub SendEncoder(ByVal msg As String)
        Dim tzd_num As String = ""
        If msg.Contains("ENCODER ") Then
            tzd_num = get_utils.get_num(msg, "ENCODER")
        Else
            tzd_num = ""
        End If

        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_tzd As DataGridView = TryCast(.tabcontrol.Controls("tzd").Controls(0).Controls(0), DataGridView)
                If tzd_num = "" Then
                    SendMessage("BEGIN" & vbCr & vbLf)
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        SendMessage(" ENCODER " & dgwr_tzd.Cells(0).Value & "  ENCODING:" & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & "  BITRATE:" & dgwr_tzd.Cells(6).Value & "  NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "SMPRATE" & Chr(34) & vbCr & vbLf)
                    Next
                    SendMessage("END" & vbCr & vbLf)
                Else
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        ' This row is found by the same case-insensitive number match as SendTZD,
                        ' and an unmatched number again produces no output at all.
                        If tzd_num = dgwr_tzd.Cells(0).Value Then
                            SendMessage("BEGIN" & vbCr & vbLf)
                            SendMessage(" ENCODER " & dgwr_tzd.Cells(0).Value & "  ENCODING:" & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & "  BITRATE:" & dgwr_tzd.Cells(6).Value & "  NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "SMPRATE" & Chr(34) & vbCr & vbLf)
                            SendMessage("END" & vbCr & vbLf)
                            Exit For
                        End If
                    Next
                End If

            End If
        End With


    End Sub
    ''' <summary>
    ''' Mirrors SendEncoder for DECODER lines, taking the number after "DECODER " and listing all
    ''' four codec fields as read-only.
    ''' </summary>
    Public Sub SendDecoder(ByVal msg As String)

        Dim tzd_num As String = ""
        If msg.Contains("DECODER ") Then
            tzd_num = get_utils.get_num(msg, "DECODER")
        Else
            tzd_num = ""
        End If

        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_tzd As DataGridView = TryCast(.tabcontrol.Controls("tzd").Controls(0).Controls(0), DataGridView)
                If tzd_num = "" Then
                    SendMessage("BEGIN" & vbCr & vbLf)
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        SendMessage("DECODER " & dgwr_tzd.Cells(0).Value & "  ENCODING:" & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & " BITRATE:" & dgwr_tzd.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "ENCODING, SMPRATE, BITRATE, NCHN" & Chr(34) & vbCr & vbLf)
                    Next

                    SendMessage("END" & vbCr & vbLf)
                Else
                    For Each dgwr_tzd As DataGridViewRow In dgw_tzd.Rows
                        If tzd_num = dgwr_tzd.Cells(0).Value Then
                            SendMessage("BEGIN" & vbCr & vbLf)
                            ' This single-row form writes "ENCODING: " with a space after the
                            ' colon, while the all-rows form above writes "ENCODING:" with no
                            ' space.
                            SendMessage("DECODER " & dgwr_tzd.Cells(0).Value & "  ENCODING: " & dgwr_tzd.Cells(4).Value & " SMPRATE:" & dgwr_tzd.Cells(5).Value & " BITRATE:" & dgwr_tzd.Cells(6).Value & " NCHN:" & get_utils.get_channelcount_value(dgwr_tzd.Cells(7).Value) & " READ_ONLY:" & Chr(34) & "ENCODING, SMPRATE, BITRATE, NCHN" & Chr(34) & vbCr & vbLf)
                            SendMessage("END" & vbCr & vbLf)
                            Exit For
                        End If
                    Next
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Always sends every row of the "gpi" grid, because no message or number is taken. Before
    ''' sending, cells 1, 3, 5, 7 and 9 are lowercased and written back into the grid, so the
    ''' displayed values change too.
    ''' </summary>
    Public Sub SendGPI()
        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_gpio As DataGridView = TryCast(.tabcontrol.Controls("gpi").Controls(0).Controls(0), DataGridView)
                SendMessage("BEGIN" & vbCr & vbLf)
                For Each dgwr As DataGridViewRow In dgw_gpio.Rows
                    dgwr.Cells(1).Value = dgwr.Cells(1).Value.ToString.ToLower()
                    dgwr.Cells(3).Value = dgwr.Cells(3).Value.ToString.ToLower()
                    dgwr.Cells(5).Value = dgwr.Cells(5).Value.ToString.ToLower()
                    dgwr.Cells(7).Value = dgwr.Cells(7).Value.ToString.ToLower()
                    dgwr.Cells(9).Value = dgwr.Cells(9).Value.ToString.ToLower()

                    ' The five state cells are joined with no separator after one space and the
                    ' row number. A row with number 1 and states "H","L","H","L","H" becomes "GPI
                    ' 1 hlhlh".
                    SendMessage("GPI " & dgwr.Cells(0).Value & " " & dgwr.Cells(1).Value & dgwr.Cells(3).Value & dgwr.Cells(5).Value & dgwr.Cells(7).Value & dgwr.Cells(9).Value & vbCr & vbLf)

                Next
                SendMessage("END" & vbCr & vbLf)

            End If
        End With

    End Sub
    ''' <summary>
    ''' Same as SendGPI but for the "gpo" grid and GPO lines, also lowercasing the grid cells in
    ''' place.
    ''' </summary>
    Public Sub SendGPO()
        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_gpio As DataGridView = TryCast(.tabcontrol.Controls("gpo").Controls(0).Controls(0), DataGridView)
                SendMessage("BEGIN" & vbCr & vbLf)
                For Each dgwr As DataGridViewRow In dgw_gpio.Rows
                    dgwr.Cells(1).Value = dgwr.Cells(1).Value.ToString.ToLower()
                    dgwr.Cells(3).Value = dgwr.Cells(3).Value.ToString.ToLower()
                    dgwr.Cells(5).Value = dgwr.Cells(5).Value.ToString.ToLower()
                    dgwr.Cells(7).Value = dgwr.Cells(7).Value.ToString.ToLower()
                    dgwr.Cells(9).Value = dgwr.Cells(9).Value.ToString.ToLower()

                    SendMessage("GPO " & dgwr.Cells(0).Value & " " & dgwr.Cells(1).Value & dgwr.Cells(3).Value & dgwr.Cells(5).Value & dgwr.Cells(7).Value & dgwr.Cells(9).Value & vbCr & vbLf)

                Next
                SendMessage("END" & vbCr & vbLf)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Sends one CFG GPO line per row of the "gpo" grid. It takes the source from column 12 and the
    ''' name from column 11, and it uses columns that SendGPO does not send.
    ''' </summary>
    Public Sub SendCFGGPO()
        Dim rebooted As Boolean = False
        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_gpio As DataGridView = TryCast(.tabcontrol.Controls("gpo").Controls(0).Controls(0), DataGridView)
                SendMessage("BEGIN" & vbCr & vbLf)
                For Each dgwr As DataGridViewRow In dgw_gpio.Rows
                    ' When the name cell is empty, the NAME field is left out entirely rather than
                    ' sent as an empty quoted string. Under VB's late-bound comparison, a Nothing
                    ' cell value also counts as equal to "".
                    If dgwr.Cells(11).Value = "" Then
                        SendMessage("CFG GPO " & dgwr.Cells(0).Value & " SRCA:" & Chr(34) & dgwr.Cells(12).Value & Chr(34) & vbCr & vbLf)
                    Else
                        SendMessage("CFG GPO " & dgwr.Cells(0).Value & " SRCA:" & Chr(34) & dgwr.Cells(12).Value & Chr(34) & " NAME:" & Chr(34) & dgwr.Cells(11).Value & Chr(34) & vbCr & vbLf)
                    End If

                Next
                SendMessage("END" & vbCr & vbLf)

            End If
        End With
    End Sub
    ''' <summary>
    ''' The message must contain "GPIO#", a case-sensitive Contains check. If it does, get_lwrphash
    ''' extracts the number; if not, the ENAB state of every row of the "gpio" grid is sent.
    ''' </summary>
    Public Sub SendCFGGPIO(ByVal msg As String)
        Dim gpio_num As String = ""
        If msg.Contains("GPIO#") Then
            gpio_num = get_utils.get_lwrphash(msg, "GPIO")
        Else
            gpio_num = ""
        End If

        With Me.ver_device
            If .tabcontrol IsNot Nothing Then
                Dim dgw_gpio As DataGridView = TryCast(.tabcontrol.Controls("gpio").Controls(0).Controls(0), DataGridView)
                If gpio_num = "" Then
                    SendMessage("BEGIN" & vbCr & vbLf)
                    For Each dgwr_gpio As DataGridViewRow In dgw_gpio.Rows
                        SendMessage("CFG GPIO#" & dgwr_gpio.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(dgwr_gpio.Cells(1).Value) & vbCr & vbLf)
                    Next
                    SendMessage("END" & vbCr & vbLf)

                Else
                    ' BEGIN is sent before the search, so a number that matches no row still
                    ' yields an empty BEGIN/END pair, unlike the codec methods.
                    SendMessage("BEGIN" & vbCr & vbLf)
                    For Each dgwr_gpio As DataGridViewRow In dgw_gpio.Rows
                        ' The comparison is case-insensitive because of Option Compare Text, and
                        ' Exit For stops at the first row whose number matches.
                        If dgwr_gpio.Cells(0).Value = gpio_num Then
                            SendMessage("CFG GPIO#" & dgwr_gpio.Cells(0).Value & " ENAB:" & get_utils.get_enabled_value(dgwr_gpio.Cells(1).Value) & vbCr & vbLf)
                            Exit For
                        End If
                    Next
                    SendMessage("END" & vbCr & vbLf)
                End If
            End If
        End With
    End Sub
End Class
