' Holds one advertised audio source that belongs to a terminal, with its version, name, fast byte,
' source address and backfeed address. The constructor and Update overwrite the same five values.
' HasChanged compares a caller's version with the stored one, so a caller can decide whether
' Update is needed. The remaining public fields are not set here and keep their defaults until
' other code assigns them.
Imports System.Net
Public Class LivewireSource
    Public version As Int32
    Public name As String
    Public fast As Byte
    Public sourceaddress As IPAddress
    Public backfeed As IPAddress
    Public AllocationRcvd As Boolean
    Public Busy As Long
    Public BusyFaderAddress As IPEndPoint
    Public AllocatedTerminal As String
    Public SourceName As String
    Public PrimarySourceId
    Public Terminal As LivewireTerminal
    Public AllocationText As String
    ''' <summary>
    ''' The terminal reference is kept only by the constructor; Update never replaces it.
    ''' </summary>
    Sub New(term As LivewireTerminal, version As Int32, name As String, fast As Byte, sourceaddress As IPAddress, backfeedaddress As IPAddress, count As Integer, encode As encodeFormat, iPortGroup As Integer)
        Me.version = version
        Me.name = name
        Me.fast = fast
        Me.sourceaddress = sourceaddress
        Me.backfeed = backfeedaddress
        Me.Terminal = term
    End Sub

    Public Sub Update(advertismentVer As Integer, sourceName As String, fast As Byte, sourceAddress As System.Net.IPAddress, backfeedAddress As System.Net.IPAddress)
        Me.version = advertismentVer
        Me.name = sourceName
        Me.fast = fast
        Me.sourceaddress = sourceAddress
        Me.backfeed = backfeedAddress

    End Sub
    Public Function HasChanged(version As Int32) As Boolean
        ' Any difference counts as a change, whether the given version is higher or lower than the
        ' stored one.
        If Me.version <> version Then
            Return True
        End If
        Return False
    End Function
    Public Enum encodeFormat
        PCMStereo = 1
    End Enum
End Class
