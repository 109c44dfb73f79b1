' Models one virtual device: its address, name, model, a capability bitmask decoded into config
' flags, per-type port counts, connection lists and, for mixer-capable devices, 24 mixer routing
' lists. The counts are kept as strings, and each count setter rebuilds the LWRP VER line in _ver
' from all of them, while the ver setter instead takes a received VER line and pulls DEVN and
' MODEL out of it. The add and Remove helpers adjust a count arithmetically and write it back as
' text. virtualdevicesource is a name and number pair, and getdevicesources walks the device's tab
' pages to build the list of active sources. Option Compare Text makes every = and <> between
' strings here case-insensitive.
Option Compare Text

Imports System.Text.RegularExpressions

Public Class Device

    Public ip As String = ""
    Public dns As String = ""
    ''' <summary>
    ''' Holds the VER response text, read through ver and regenerated by every count setter, so a
    ''' line stored via ver is replaced at the next count change.
    ''' </summary>
    Private _ver As String = ""

    ''' <summary>
    ''' Counts start as "0" and are stored as text; the add and Remove helpers rely on VB converting
    ''' them to numbers, so a non-numeric value here makes those helpers throw.
    ''' </summary>
    Public _nsrc As String = "0"
    Public _ndst As String = "0"
    Public _ngpi As String = "0"
    Public _ngpo As String = "0"

    ''' <summary>
    ''' Encoder, decoder and TZD counts appear in the VER line only for iport and zephyr_connect
    ''' device types.
    ''' </summary>
    Public _nenc As String = "0"
    Public _ndec As String = "0"
    Public _ntzd As String = "0"

    Public devn As String = ""

    Public product As String = ""
    Public model As String = ""

    Public devicetype As String = ""

    Public guid As String = ""
    ''' <summary>
    ''' Last bitmask given to devicetabconfig, decoded into config by updateconfig.
    ''' </summary>
    Public configval As Integer = 0
    Public config_mode As Boolean = False
    Public devicestate As Boolean = True

    Public advdsrc As Integer = 0
    Public advdterm As Integer = 0

    Public sourcelist As New List(Of virtualdevicesource)
    Public tabcontrol As TabControl = Nothing
    Public fadercount As Integer = 20

    ''' <summary>
    ''' Connection strings in insertion order; duplicates are allowed, and remove_connection drops
    ''' only the first match.
    ''' </summary>
    Public connections As List(Of String) = New List(Of String)

    Public connections4010 As List(Of String) = New List(Of String)
    ' Dictionary to store the current mixer state (channel / destination)
    ' Key: Mixer ID 1-24
    ' Value: List of tuples containing source/destination channel pairs
    Public mixers As Dictionary(Of Integer, List(Of Tuple(Of Integer, Integer))) = New Dictionary(Of Integer, List(Of Tuple(Of Integer, Integer)))

    ''' <summary>
    ''' Creates an empty routing list for each mixer key 1 through 24, replacing any list already
    ''' under those keys; both callers run it only while the dictionary is empty, so existing routes
    ''' survive.
    ''' </summary>
    Private Sub InitializeMixers()

        For i As Integer = 1 To 24
            mixers(i) = New List(Of Tuple(Of Integer, Integer))()
        Next
    End Sub

    ''' <summary>
    ''' Capability flags decoded from the configval bitmask; vmix and panel carry the sub-type,
    ''' while the _has flags record which groups were switched on.
    ''' </summary>
    Public Structure device_config

        Public destination As Boolean
        Public source As Boolean
        Public stream As Boolean
        Public meter As Boolean
        Public gpi As Boolean
        Public gpo As Boolean
        Public vmix As vmix_type
        Public vmode As Boolean
        Public console As Boolean
        Public decoder As Boolean
        Public encoder As Boolean
        Public tzd As Boolean
        Public gpio As Boolean
        Public panel As panel_type
        Public pdm As Boolean
        Public mixer As Boolean
        Public _hasVmix As Boolean
        Public _hasPanel As Boolean
        Public _has4010 As Boolean
    End Structure
    Public config As device_config

    Public Enum vmix_type

        none
        iport
        engine

    End Enum

    Public Enum panel_type

        none
        studio
        intercom

    End Enum

    ''' <summary>
    ''' The getter returns the cached VER line. The setter first creates mixer slots for xnode
    ''' devices, then either builds a default VER line when given an empty value (Nothing also
    ''' compares equal to "") or stores the supplied line and extracts the device name and model
    ''' from it.
    ''' </summary>
    Public Property ver

        Get

            Return _ver

        End Get
        Set(ByVal value)

            If Me.devicetype.ToLower.Contains("xnode") And Me.mixers.Count = 0 Then

                Me.InitializeMixers()
            End If

            If value = "" Then

                ' The default line lists only the four basic counts and, unlike the count setters,
                ' ends with vbNewLine.
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me.nsrc & " NDST:" & Me.ndst & " NGPI:" & Me.ngpi & " NGPO:" & Me.ngpo & vbNewLine
                Return
            End If

            Me._ver = value

            ' A source count such as "8/16" is cut to the part before the slash, giving "8".
            If Me.nsrc.Contains("/") Then

                Me.nsrc = Left(Me.nsrc, Me.nsrc.IndexOf("/"))

            End If

            ' The lazy match captures a quoted name together with its quotes: for DEVN:"Studio 1"
            ' NSRC:8 the group is "Studio 1" with the quote marks; names without quotes fall
            ' through to get_lwrpval.
            Dim pattern As String = "DEVN:("".*?"")"
            Dim match As Match = Regex.Match(Me.ver, pattern)

            If match.Success Then

                Me.devn = match.Groups(1).Value ' Extract content within the first set of parentheses
            Else

                Me.devn = get_utils.get_lwrpval(Me.ver, "DEVN")

            End If

            Me.model = get_utils.get_lwrpval(Me.ver, "MODEL")

        End Set

    End Property

    ''' <summary>
    ''' The setter stores the value and regenerates _ver from all counts; the same rebuild is
    ''' repeated in every count setter below, so a change to the line format has to be made in each
    ''' of them.
    ''' </summary>
    Public Property nsrc()

        Get


            Return Me._nsrc

        End Get
        Set(ByVal value)

            Me._nsrc = value

            ' devicetype is lowercased before the check, so iPort or Zephyr_Connect also select
            ' the extended line with NENC, NDEC and NTZD.
            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            Else

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            End If

        End Set
    End Property

    ''' <summary>
    ''' Same rebuild as nsrc, driven by a change to the destination count.
    ''' </summary>
    Public Property ndst()

        Get

            Return Me._ndst

        End Get
        Set(ByVal value)

            Me._ndst = value

            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            Else

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            End If

        End Set
    End Property

    Public Property ngpi()

        Get

            Return Me._ngpi

        End Get
        Set(ByVal value)

            Me._ngpi = value

            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            Else

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            End If

        End Set
    End Property

    Public Property ngpo()

        Get

            Return Me._ngpo

        End Get
        Set(ByVal value)

            Me._ngpo = value

            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            Else

                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            End If

        End Set
    End Property

    ''' <summary>
    ''' Same rebuild as nsrc; NENC only reaches the line for the extended device types.
    ''' </summary>
    Public Property nenc()

        Get

            Return Me._nenc

        End Get
        Set(ByVal value)
            Me._nenc = value
            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo
            Else
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo
            End If
        End Set
    End Property

    Public Property ndec()
        Get
            Return Me._ndec
        End Get
        Set(ByVal value)
            Me._ndec = value
            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo
            Else
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo
            End If
        End Set
    End Property

    Public Property ntzd()
        Get
            Return Me._ntzd
        End Get
        Set(ByVal value)
            Me._ntzd = value
            If Me.devicetype.ToLower.Contains("iport") Or Me.devicetype.ToLower.Contains("zephyr_connect") Then
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NENC:" & Me._nenc & " NDEC:" & Me._ndec & " NTZD:" & Me._ntzd & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo
            Else
                Me._ver = "VER LWRP:1.1 DEVN:" & Me.devn & " SYSV:1.0.0 NSRC:" & Me._nsrc & " NDST:" & Me._ndst & " NGPI:" & Me._ngpi & " NGPO:" & Me._ngpo

            End If
        End Set
    End Property

    ''' <summary>
    ''' String plus Integer converts the stored text to a number, so "4" with count 2 gives 6, which
    ''' the nsrc setter stores back as "6" before rebuilding _ver.
    ''' </summary>
    Public Sub addSrc(ByVal count As Integer)

        SyncLock Me._nsrc

            Me.nsrc = Me._nsrc + count

        End SyncLock

    End Sub

    ''' <summary>
    ''' Subtracts with no lower bound; removing 3 from "2" stores "-1".
    ''' </summary>
    Public Sub RemoveSrc(ByVal count As Integer)

        SyncLock Me._nsrc

            Me.nsrc = Me._nsrc - count

        End SyncLock

    End Sub

    Public Sub addDst(ByVal count As Integer)

        SyncLock Me._ndst

            Me.ndst = Me._ndst + count

        End SyncLock

    End Sub

    Public Sub RemoveDst(ByVal count As Integer)

        SyncLock Me._ndst

            Me.ndst = Me._ndst - count

        End SyncLock

    End Sub

    Public Sub addGpi(ByVal count As Integer)

        SyncLock Me._ngpi

            Me.ngpi = Me._ngpi + count

        End SyncLock

    End Sub

    Public Sub RemoveGpi(ByVal count As Integer)

        SyncLock Me._ngpi

            Me.ngpi = Me._ngpi - count

        End SyncLock

    End Sub

    Public Sub addGpo(ByVal count As Integer)

        SyncLock Me._ngpo

            Me.ngpo = Me._ngpo + count

        End SyncLock

    End Sub

    Public Sub RemoveGpo(ByVal count As Integer)

        SyncLock Me._ngpo

            Me.ngpo = Me._ngpo - count

        End SyncLock

    End Sub

    ''' <summary>
    ''' Writes _nenc directly instead of going through nenc, so _ver keeps the previous NENC value
    ''' until another count setter runs.
    ''' </summary>
    Public Sub addEncoder(ByVal count As Integer)

        SyncLock Me._nenc

            Me._nenc = Me._nenc + count

        End SyncLock

    End Sub

    Public Sub RemoveEncoder(ByVal count As Integer)

        SyncLock Me._nenc

            Me._nenc = Me._nenc - count

        End SyncLock

    End Sub

    ''' <summary>
    ''' As with encoders, _ndec is written directly and _ver is not rebuilt here.
    ''' </summary>
    Public Sub addDecoder(ByVal count As Integer)

        SyncLock Me._ndec

            Me._ndec = Me._ndec + count

        End SyncLock

    End Sub

    Public Sub RemoveDecoder(ByVal count As Integer)

        SyncLock Me._ndec

            Me._ndec = Me._ndec - count

        End SyncLock

    End Sub

    ''' <summary>
    ''' As with encoders, _ntzd is written directly and _ver is not rebuilt here.
    ''' </summary>
    Public Sub addTzd(ByVal count As Integer)

        SyncLock Me._ntzd

            Me._ntzd = Me._ntzd + count

        End SyncLock

    End Sub

    Public Sub RemoveTzd(ByVal count As Integer)

        SyncLock Me._ntzd

            Me._ntzd = Me._ntzd - count

        End SyncLock

    End Sub

    ''' <summary>
    ''' Stores the bitmask and decodes it; since updateconfig only ever sets flags, a later value
    ''' with fewer bits leaves earlier flags switched on.
    ''' </summary>
    Public Property devicetabconfig() As Integer
        Get
            Return Me.configval
        End Get
        Set(ByVal value As Integer)

            Me.configval = value
            Me.updateconfig(value)

        End Set
    End Property

    ''' <summary>
    ''' Each bit switches one capability on; for example 64 + 128 = 192 gives _has4010, _hasVmix and
    ''' vmix engine, while 64 alone gives vmix iport.
    ''' </summary>
    Private Sub updateconfig(ByVal val As Integer)

        If (val And 1) <> 0 Then
            Me.config.destination = True
        End If

        If (val And 2) <> 0 Then
            Me.config.source = True
        End If

        If (val And 4) <> 0 Then
            Me.config.stream = True
        End If

        If (val And 8) <> 0 Then
            Me.config.meter = True
        End If

        If (val And 16) <> 0 Then
            Me.config.gpi = True
        End If

        If (val And 32) <> 0 Then
            Me.config.gpo = True
        End If

        If (val And 64) <> 0 Then
            Me.config._has4010 = True
            Me.config._hasVmix = True
            ' Bit 128 matters only together with bit 64; on its own it changes nothing.
            If (val And 128) <> 0 Then
                Me.config.vmix = vmix_type.engine
            Else
                Me.config.vmix = vmix_type.iport
            End If
        End If

        ' Bits 64, 256, 512 and 16384 all mark _has4010.
        If (val And 256) <> 0 Then
            Me.config._has4010 = True
            Me.config.vmode = True
        End If

        If (val And 512) <> 0 Then
            Me.config._has4010 = True
            Me.config.console = True
        End If

        If (val And 1024) <> 0 Then
            Me.config.decoder = True
        End If

        If (val And 2048) <> 0 Then
            Me.config.encoder = True
        End If

        If (val And 4096) <> 0 Then
            Me.config.tzd = True
        End If

        If (val And 8192) <> 0 Then
            Me.config.gpio = True
        End If

        If (val And 16384) <> 0 Then
            Me.config._has4010 = True
            Me.config._hasPanel = True
            ' Bit 32768 picks the studio panel and counts only with bit 16384; 16384 alone gives
            ' intercom.
            If (val And 32768) <> 0 Then
                Me.config.panel = panel_type.studio
            Else
                Me.config.panel = panel_type.intercom
            End If
        End If

        If (val And 65536) <> 0 Then
            Me.config.pdm = True
        End If

        If (val And 131072) <> 0 Then
            Me.config.mixer = True

            ' Mixer slots are created only on first enablement, keeping routes from an earlier
            ' call.
            If Me.mixers.Count = 0 Then
                Me.InitializeMixers()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets the listed config flags and sub-types to off or none; mixer and the _has flags stay
    ''' at the structure's default False.
    ''' </summary>
    Public Sub New()

        Me.config.console = False
        Me.config.decoder = False
        Me.config.destination = False
        Me.config.encoder = False
        Me.config.gpi = False
        Me.config.gpo = False
        Me.config.meter = False
        Me.config.stream = False
        Me.config.source = False
        Me.config.vmix = vmix_type.none
        Me.config.vmode = False
        Me.config.tzd = False
        Me.config.gpio = False
        Me.config.panel = panel_type.none
        Me.config.pdm = False

    End Sub


    Public Sub add_connection(ByVal connection As String)

        Me.connections.Add(connection)

    End Sub

    ''' <summary>
    ''' The comparison follows Option Compare Text, so case differences still match. Exit For is
    ''' needed because the loop bound is fixed at Count - 1 on entry, and continuing after RemoveAt
    ''' would index past the shortened list.
    ''' </summary>
    Public Sub remove_connection(ByVal connection As String)

        For i As Integer = 0 To Me.connections.Count - 1

            If Me.connections(i) = connection Then

                Me.connections.RemoveAt(i)

                Exit For

            End If

        Next

    End Sub

    Public Sub add_connection4010(ByVal connection As String)

        Me.connections4010.Add(connection)

    End Sub

    ''' <summary>
    ''' Same first-match, case-insensitive removal as remove_connection, applied to connections4010.
    ''' </summary>
    Public Sub remove_connection4010(ByVal connection As String)

        For i As Integer = 0 To Me.connections4010.Count - 1

            If Me.connections4010(i) = connection Then

                Me.connections4010.RemoveAt(i)

                Exit For

            End If

        Next

    End Sub


    ''' <summary>
    ''' Setting the hostname also passes the device guid and new name to MainForm.update_dns;
    ''' assigning dns directly skips that call.
    ''' </summary>
    Public Property Hostname As String
        Get
            Return Me.dns
        End Get
        Set(ByVal value As String)
            Me.dns = value
            MainForm.update_dns(Me.guid, Me.dns)
        End Set
    End Property

    ''' <summary>
    ''' After storing the state, the setter hands the device and new value to
    ''' device_info_tab.powercontrol.
    ''' </summary>
    Public Property device_State As Boolean
        Get
            Return Me.devicestate
        End Get
        Set(ByVal value As Boolean)
            Me.devicestate = value

            device_info_tab.powercontrol(Me, value)
        End Set
    End Property

End Class


''' <summary>
''' Both fields are untyped, but the constructor takes strings, so an Integer number passed in
''' arrives as its text, for example 12 becomes "12".
''' </summary>
Public Class virtualdevicesource

    Public sourcename
    Public sourcenum

    Public Sub New(ByVal srcname As String, ByVal srcnum As String)

        Me.sourcename = srcname
        Me.sourcenum = srcnum

    End Sub

    ''' <summary>
    ''' Gathers sources in a fixed order: enabled rows of the sources grid, then each vmix's sub
    ''' output and outputs 1 to 5, then enabled vmode rows. Each section has its own Try with an
    ''' empty Catch, so an exception from a missing tab, a missing control or a bad number silently
    ''' ends only that section and keeps what was already added.
    ''' </summary>
    Public Shared Function getdevicesources(ByVal dev As Device) As List(Of virtualdevicesource)

        Dim srcname As String = ""

        Dim vdev As Device = Nothing

        Dim sources As New List(Of virtualdevicesource)

        Try

            ' Expects the grid as the first child of the first child of the tab page named
            ' sources; otherwise TryCast yields Nothing, and using it throws into the Catch.
            Dim srcgridview As DataGridView = TryCast(dev.tabcontrol.Controls("sources").Controls(0).Controls(0), DataGridView)

            For Each row As DataGridViewRow In srcgridview.Rows

                ' A row counts when column 2 is not Disabled in any case and column 3 is neither
                ' empty nor "0"; an empty cell also compares equal to "" and is skipped.
                If srcgridview.Rows(row.Index).Cells(2).Value <> "Disabled" And srcgridview.Rows(row.Index).Cells(3).Value <> "" And srcgridview.Rows(row.Index).Cells(3).Value <> "0" Then

                    Dim num As Integer = 0

                    Dim srcdigits As String = Regex.Replace(CStr(srcgridview.Rows(row.Index).Cells(3).Value), "[^\d]", "")

                    If srcdigits <> "" Then

                        ' A number too large for Integer throws here, and the Catch then ends the
                        ' whole grid section.
                        num = srcdigits

                    End If

                    ' Stores the column 3 value as entered, paired with the name from column 1.
                    sources.Add(New virtualdevicesource(srcgridview.Rows(row.Index).Cells(1).Value, srcgridview.Rows(row.Index).Cells(3).Value))

                End If

            Next

        Catch ex As Exception

        End Try

        Try

            Dim vmixlist As List(Of v_mix) = get_utils.get_vmixers(dev.tabcontrol)

            For Each vmixer As v_mix In vmixlist

                ' An unselected combo compares equal to Nothing and skips the output; a missing
                ' control makes TryCast return Nothing and ends the section.
                If TryCast(vmixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem <> Nothing Then

                    If TryCast(vmixer.Controls("vmix_sub_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then

                        Dim num As Integer = 0

                        ' Non-digits are stripped, so "S12" gives 12; text with no digits leaves
                        ' 0.
                        Dim subdigits As String = Regex.Replace(vmixer.vmix_sub_srcnum.Text, "[^\d]", "")

                        If subdigits <> "" Then

                            num = subdigits

                        End If

                        sources.Add(New virtualdevicesource(vmixer.vmix_sub_name.Text, num))

                    End If

                End If

                ' Outputs 1 to 5 are found by name, for example vmix3_outsrctype, vmix3_outsrcnum
                ' and vmix3_outsrcnam.
                For i As Integer = 1 To 5

                    If TryCast(vmixer.Controls("vmix" & i.ToString & "_outsrctype"), ComboBox).SelectedItem <> Nothing Then

                        If TryCast(vmixer.Controls("vmix" & i.ToString & "_outsrctype"), ComboBox).SelectedItem.ToString.ToLower <> "disabled" Then

                            Dim num As Integer = 0

                            If TryCast(vmixer.Controls("vmix" & i.ToString & "_outsrcnum"), TextBox).Text <> "" Then

                                ' Unlike the sub output, this text is converted without stripping,
                                ' so a value such as "S3" throws and ends the vmix section,
                                ' including any remaining mixers.
                                num = TryCast(vmixer.Controls("vmix" & i.ToString & "_outsrcnum"), TextBox).Text

                            End If

                            sources.Add(New virtualdevicesource(TryCast(vmixer.Controls("vmix" & i.ToString & "_outsrcnam"), TextBox).Text, num))

                        End If

                    End If

                    ' DoEvents lets the form process pending messages while the scan runs.
                    Application.DoEvents()

                Next

                Application.DoEvents()

            Next

        Catch ex As Exception

        End Try

        Try

            ' DirectCast throws if the control is not a grid, and the Catch absorbs it.
            Dim srcgridview As DataGridView = DirectCast(dev.tabcontrol.Controls("vmode").Controls(0).Controls(0), DataGridView)

            For Each row As DataGridViewRow In srcgridview.Rows

                ' Column 10 holds the state, column 9 the number and column 8 the name.
                If srcgridview.Rows(row.Index).Cells(10).Value <> "Disabled" Then

                    Dim num As Integer = 0

                    Dim vmodedigits As String = Regex.Replace(CStr(srcgridview.Rows(row.Index).Cells(9).Value), "[^\d]", "")

                    If vmodedigits <> "" Then

                        num = vmodedigits

                    End If

                    sources.Add(New virtualdevicesource(srcgridview.Rows(row.Index).Cells(8).Value, num))

                End If

                Application.DoEvents()

            Next

        Catch ex As Exception

        End Try

        ' Returns whatever was collected, which can be an empty list.
        Return sources

    End Function

End Class
