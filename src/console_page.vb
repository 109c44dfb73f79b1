' Fills a tab with a left-to-right row of fader strips bound to one device. The constructor builds
' the initial strips and starts a timer, and AddFader later grows or shrinks the row to a target
' count. Each strip's preview toggle reports back here, and turning it on broadcasts a preview
' event for the device. Option Compare Text makes string equality case-insensitive, including the
' type-name check in the timer.
Option Compare Text
Imports System.Security.Policy
Imports System.Windows


Public Class console_page
    Public ver_device As Device
    Public ip As String
    Public Sub New(tab As TabPage, ip As String, ver_device As Device, Optional fader As Short = 20)
        Me.ver_device = ver_device
        Me.ip = ip
        InitializeComponent()
        tab.Controls.Add(Me)
        Me.Dock = DockStyle.Fill
        For index = 0 To fader - 1 Step 1
            Dim newStrip As fader_strip = New fader_strip
            ' Strips sit 171 pixels apart and are numbered from 1, so index 3 lands at x=513 as
            ' Fader_strip4.
            newStrip.Location = New System.Drawing.Point(171 * index, 0)
            newStrip.Name = "Fader_strip" + (index + 1).ToString
            newStrip.Text = newStrip.Name
            newStrip.guid = ver_device.guid
            newStrip.ip = ver_device.ip
            AddHandler newStrip.TBCheckedChanged, AddressOf ConsoleFaderTBChanged
            AddHandler newStrip.PREVCheckedChanged, AddressOf ConsoleFaderPREVChanged
            ' The fader number is parsed back from the name, so it equals index + 1.
            newStrip.fadernum.Value = CInt(newStrip.Name.Replace("Fader_strip", ""))
            newStrip.fader_num = CInt(newStrip.Name.Replace("Fader_strip", ""))
            Me.Controls.Add(newStrip)
        Next
        Timer1.Enabled = True
        Timer1.Start()
    End Sub
    Public Sub AddFader(totalcount As Integer)
        Dim count = Me.Controls.Count

        ' Removal finds strips by name, so it relies on them being numbered 1 to count; going from
        ' 5 to 3 removes Fader_strip5, then Fader_strip4.
        If totalcount < count Then
            For deletecount = 0 To (count - totalcount - 1) Step 1
                Dim removedStrip As fader_strip = Me.Controls("Fader_strip" + (count - deletecount).ToString)
                Me.Controls.Remove(removedStrip)
                removedStrip?.Dispose()
            Next
        ElseIf totalcount > count Then
            ' The upper bound reduces to totalcount - 1, so going from 3 to 5 creates indexes 3
            ' and 4, named Fader_strip4 and Fader_strip5.
            For index = count To totalcount - count + count - 1 Step 1
                Dim newStrip As fader_strip = New fader_strip
                newStrip.Location = New System.Drawing.Point(171 * index, 0)
                newStrip.Name = "Fader_strip" + (index + 1).ToString
                newStrip.Text = newStrip.Name
                newStrip.guid = ver_device.guid
                newStrip.ip = ver_device.ip
                AddHandler newStrip.TBCheckedChanged, AddressOf ConsoleFaderTBChanged
                AddHandler newStrip.PREVCheckedChanged, AddressOf ConsoleFaderPREVChanged
                newStrip.fadernum.Value = CInt(newStrip.Name.Replace("Fader_strip", ""))
                newStrip.fader_num = CInt(newStrip.Name.Replace("Fader_strip", ""))
                Me.Controls.Add(newStrip)
            Next
        End If

    End Sub
    Public Sub DeleteFader()
        Dim count = Me.Controls.Count
    End Sub

    Private Sub ConsoleFaderTBChanged(ByVal sender As Object, ByVal value As Boolean)
    End Sub
    Private Sub ConsoleFaderPREVChanged(ByVal sender As Object, ByVal value As Boolean)
        ' Only turning preview on sends a message, tagged with the device guid.
        If value = True Then
            TCP_Client4010.broadcastmessage("EVENT mon crhp=preview" + vbCrLf, ver_device.guid)
        End If

    End Sub
    Private Sub Fader_strip1_Load(sender As Object, e As EventArgs)

    End Sub
    Private Sub Fader_strip9_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub console_page_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Flags every strip to begin its delayed start, then stops itself, so this runs once after
    ''' construction.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For Each i As fader_strip In Me.Controls
            If i.GetType().ToString = "VirtualDeviceManager.fader_strip" Then
                i.delay_start = True
            End If
        Next

        Timer1.Stop()
        Timer1.Enabled = False
    End Sub
End Class
