' Tracks one remote terminal known from its advertisements: hardware id, address, listening port,
' name and advertisement version, plus a dictionary of its sources keyed by source address.
' Callers refresh the contact time with UpdateLastContact and test Lapsed to find terminals silent
' for over a minute. They compare versions with HasChanged before calling Update. CreateSource
' builds each LivewireSource, stamps it with the terminal's current advertisement version and
' registers it under its source address.
Imports System.Net

Public Class LivewireTerminal
    Implements IDisposable
    Private _HardwareId As Int32
    Private _LastContact As Date
    Private _AdvertismentVersion As Int32
    Private _Ip As Net.IPAddress
    Private _PortListen As Int16
    Private _TerminalName As String
    Private _processCount As Integer = 0
    Private _Sources As New Dictionary(Of IPAddress, LivewireSource)
    Friend CachedSourceMessages As New Dictionary(Of IPAddress, CMsgPacket)
    Friend CachedSourceMessagesChanged As Date


    ''' <summary>
    ''' The source dictionary starts empty and is filled only through CreateSource; the contact time
    ''' starts at construction.
    ''' </summary>
    Public Sub New(hardwareId As Int32, advertismentVersion As Int32, ip As IPAddress, portListen As Int16, terminalName As String, sourceCount As Int16)
        Me._HardwareId = hardwareId
        Me._LastContact = DateTime.Now
        Me._AdvertismentVersion = advertismentVersion
        Me._Ip = ip
        Me._PortListen = portListen
        Me._TerminalName = terminalName

    End Sub
    Public Sub UpdateLastContact()
        Me._LastContact = DateTime.Now
    End Sub
    Public Function Lapsed() As Boolean
        ' The test is strictly greater than 60 seconds, so a terminal last heard exactly 60
        ' seconds ago is not yet lapsed; contact at 10:00:00 checked at 10:01:01 gives 61 s and
        ' returns True.
        If DateTime.Now - Me._LastContact > TimeSpan.FromSeconds(60) Then
            Return True
        End If
        Return False
    End Function
    Public Function HasChanged(advertismentVersion As UInt32) As Boolean
        ' The Int32 field and the UInt32 argument are both widened to Long before comparing, so a
        ' negative stored version never equals any argument.
        Return (Me._AdvertismentVersion <> advertismentVersion)
    End Function

    Public ReadOnly Property Sources As Dictionary(Of IPAddress, LivewireSource)
        Get
            Return Me._Sources

        End Get
    End Property
    Public ReadOnly Property SourceCount As Integer
        Get
            Return Me._Sources.Count
        End Get
    End Property
    ''' <summary>
    ''' Overwrites the terminal's details but leaves the contact time and existing sources
    ''' untouched, so callers must refresh contact separately.
    ''' </summary>
    Public Sub Update(advertismentVersion As Int32, ip As Net.IPAddress, portListen As Int16, terminalName As String, sourceCount As Int16)

        Me._AdvertismentVersion = advertismentVersion

        Me._Ip = ip
        Me._PortListen = portListen
        Me._TerminalName = terminalName
    End Sub

    Public ReadOnly Property AdvertismentVersion As Int32
        Get
            Return Me._AdvertismentVersion
        End Get
    End Property


    Public ReadOnly Property HardwareId As Int32
        Get
            Return Me._HardwareId
        End Get
    End Property

    Public Property ProcessCount As Integer
        Get
            Return _processCount
        End Get
        Set(value As Integer)
            _processCount = value
        End Set
    End Property

    Public ReadOnly Property TerminalName As String
        Get
            Return Me._TerminalName
        End Get
    End Property

    Public ReadOnly Property IpAddress As Net.IPAddress
        Get
            Return Me._Ip
        End Get
    End Property

    Public Overrides Function ToString() As String

        Return String.Format("Terminal {0}-{1} ({2}  )", Me.HardwareId, Me.TerminalName, Me.IpAddress)
    End Function

    ''' <summary>
    ''' Dictionary.Add throws ArgumentException if a source with the same address already exists,
    ''' and ArgumentNullException for a Nothing address.
    ''' </summary>
    Public Sub CreateSource(sourceName As String, fast As Byte, sourceAddress As IPAddress, backfeedAddress As IPAddress)
        Dim s As New LivewireSource(Me, Me._AdvertismentVersion, sourceName, fast, sourceAddress, backfeedAddress, Me.Sources.Count + 1, LivewireSource.encodeFormat.PCMStereo, 0)
        Me.Sources.Add(sourceAddress, s)
    End Sub
    ''' <summary>
    ''' Same as the other overload but passes the caller's format and group; because the source
    ''' takes the terminal's current version, HasChanged on the new source with that version returns
    ''' False.
    ''' </summary>
    Public Sub CreateSource(sourceName As String, fast As Byte, sourceAddress As IPAddress, backfeedAddress As IPAddress, format As LivewireSource.encodeFormat, iPortGroup As Integer)
        Dim s As New LivewireSource(Me, Me._AdvertismentVersion, sourceName, fast, sourceAddress, backfeedAddress, Me.Sources.Count + 1, format, iPortGroup)
        Me.Sources.Add(sourceAddress, s)
    End Sub
    ''' <summary>
    ''' Returns the text between the first startTag and the first endTag, or "unknown" when the end
    ''' tag does not come after the start tag; for "&lt;a&gt;x&lt;/a&gt;" with "&lt;a&gt;" and
    ''' "&lt;/a&gt;", start is 0 and end is 4, so Substring(3, 1) gives "x".
    ''' </summary>
    Private Function getChunk(body As String, startTag As String, endTag As String) As String
        If body.IndexOf(startTag) < body.IndexOf(endTag) Then
            Return body.Substring(body.IndexOf(startTag) + startTag.Length, body.IndexOf(endTag) - (body.IndexOf(startTag) + startTag.Length))

        End If
        Return "unknown"
    End Function
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
