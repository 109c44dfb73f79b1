Option Compare Text

Imports System.Xml

Public Class tab_config

    ' source check / Destination check / stream check / meters check / console check
    ' gpi - source or destination , gpo, vmode, vmixer 
    ' panel


    Public Property MyData As Integer

    ''' <summary>
    ''' Each ticked option adds a distinct power of two, so the sum acts as a bitwise OR; e.g.
    ''' Sources (2) plus GPI (16) gives 18.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If destinations.Checked = True Then
            MyData += 1

        End If

        If Sources.Checked = True Then
            MyData += 2
        End If


        If stream.Checked = True Then
            MyData += 4
        End If

        If meter.Checked = True Then
            MyData += 8
        End If
        If gpi.Checked = True Then
            MyData += 16
        End If
        If gpo.Checked = True Then
            MyData += 32
        End If

        ' The list items are exclusive. Bit 128 (engine) counts only with bit 64, and NONE adds
        ' neither. Option Compare Text makes this match case-insensitive.
        If vmixerbox.SelectedItem = "IPORT" Then
            MyData += 64
        End If
        If vmixerbox.SelectedItem = "ENGINE" Then
            MyData += 64 + 128
        End If
        If vmode.Checked = True Then
            MyData += 256
        End If
        If console.Checked = True Then
            MyData += 512
        End If
        If decoder.Checked = True Then
            MyData += 1024
        End If

        If encoder.Checked = True Then
            MyData += 2048
        End If
        If tzd.Checked = True Then
            MyData += 4096
        End If
        If gpio.Checked = True Then
            MyData += 8192
        End If
        ' Same rule here: a panel is bit 16384, and bit 32768 with it makes it a studio panel.
        If panelbox.SelectedItem = "STUDIO" Then
            MyData += 16384 + 32768
        End If
        If panelbox.SelectedItem = "INTERCOM" Then
            MyData += 16384
        End If
        If pdm.Checked = True Then
            MyData += 65536
        End If
        Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub tab_config_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs after the constructor, so both lists always open on NONE whatever the XML
        ' holds.
        vmixerbox.SelectedIndex = 0
        panelbox.SelectedIndex = 0
    End Sub

    Public Sub New(name As String, dns As String, ip As String, Optional xmlnode As XmlNode = Nothing)
        InitializeComponent()

        Me.devicename.Text = name
        Me.devicedns.Text = dns
        Me.deviceip.Text = ip

        load_found_tabs(xmlnode)

    End Sub

    Private Sub load_found_tabs(node As XmlNode)

        ' With no node every box stays unticked.
        If node Is Nothing Then Exit Sub

        Dim tables As XmlNodeList

        'source check / Destination check / stream check / meters check / console check

        tables = node.SelectNodes("source")
        ' SelectNodes with a bare name matches only direct children. Boxes are only ticked here,
        ' never cleared.
        If tables.Count > 0 Then Sources.Checked = True

        tables = node.SelectNodes("destination")
        If tables.Count > 0 Then destinations.Checked = True

        '    gpi, gpo, console, 
        tables = node.SelectNodes("gpi")

        If tables.Count > 0 Then gpi.Checked = True

        tables = node.SelectNodes("gpo")
        If tables.Count > 0 Then gpo.Checked = True

        tables = node.SelectNodes("console")
        If tables.Count > 0 Then console.Checked = True
    End Sub

End Class
