Imports System.Threading
Imports Microsoft.Win32
Imports System.Net
Imports System.Text
Imports TreeksLicensingLibrary2.EasyIntegration
Imports Newtonsoft.Json
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being Shared, this is one value per process, not one per form instance. It holds Nothing
    ''' until some code assigns it, so reading it earlier gives Nothing.
    ''' </summary>
    Public Shared f As MainForm

    ''' <summary>
    ''' These hold Nothing until a Thread is created. A Thread object can be started only once, so
    ''' running the work again needs a new Thread in the field.
    ''' </summary>
    Public BeginServer As Thread
    ''' <summary>
    ''' A second Thread field, separate from BeginServer, so the form can hold two distinct Thread
    ''' objects at the same time. Unlike the Shared f, it is per instance, so each MainForm keeps
    ''' its own.
    ''' </summary>
    Public BeginServer4010 As Thread

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. In Visual Basic, device_config =
    ''' "" is True in both cases, but device_config.Length throws NullReferenceException until a
    ''' value is assigned.
    ''' </summary>
    Public device_config As String


    ''' <summary>
    ''' This is Private, so only code inside MainForm can read or replace the stored node, and it
    ''' holds Nothing until the first assignment.
    ''' </summary>
    Private m_OldSelectNode As TreeNode


    ''' <summary>
    ''' This is a Public instance field, unlike the Shared f, so each MainForm keeps its own
    ''' NodeMap. String.IsNullOrEmpty(NodeMap) returns True both before any assignment and after an
    ''' empty string is stored.
    ''' </summary>
    Public NodeMap As String




    Public last_add_ip As String



    ''' <summary>
    ''' It is declared without New, so no TLLInterface object exists until one is assigned. Calling
    ''' a member through tlli before then raises NullReferenceException.
    ''' </summary>
    Public tlli As TLLInterface


    ''' <summary>
    ''' A Private IContainer for the form's components. If a System.ComponentModel.Container is
    ''' stored here, calling its Dispose disposes every component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field wires any method with a matching Handles clause to the object the
    ''' field holds. Assigning a new item to the field moves those handlers from the old object to
    ''' the new one, and no handler runs while the field is Nothing.
    ''' </summary>
    Friend WithEvents AllOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGM1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGM2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGM3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PGM4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AUXAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AUXBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AUXCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AUXDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The numeric suffixes only keep the field names distinct. AllOnToolStripMenuItem5 and
    ''' AllOnToolStripMenuItem6 are separate objects, so a Handles clause for one does not fire for
    ''' the other.
    ''' </summary>
    Friend WithEvents AllOnToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourcesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOnToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllOffToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllEnabledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllDisabledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllStereoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllMonoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllLiveStreamsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllStandardStreamsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StreamCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeterCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VmodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLIPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeterModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandardStereoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowADVDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGPIORToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem8 and ToolStripMenuItem9 are declared as ToolStripSeparator despite their
    ''' names. They therefore have no DropDownItems or Checked property, and a CType to
    ''' ToolStripMenuItem fails at run time.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddStreamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddMeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddVmodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddDestinationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddDestinationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPIOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TZDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ADDGPIToolStripMenuItem differs from AddGPOToolStripMenuItem only in the letter casing of
    ''' its prefix. Visual Basic identifiers are case-insensitive, so a second field named
    ''' AddGPIToolStripMenuItem would clash with this one.
    ''' </summary>
    Friend WithEvents ADDGPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddGPOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddEncoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddDecoderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TestToolStripMenuItem is also a ToolStripSeparator, not a menu item, despite its name.
    ''' </summary>
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowSnakemodeClientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZeroMetersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetMetersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MaxMetersToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' MaxMetersToolStripMenuItem1 and MaxMetersToolStripMenuItem2 are items distinct from
    ''' MaxMetersToolStripMenuItem. A handler bound with Handles to one of these names reacts only
    ''' to that item, unless its clause lists the others as well, separated by commas.
    ''' </summary>
    Friend WithEvents MaxMetersToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MaxMetersToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents IProbeConfigWithSocketsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripSeparator
    Friend WithEvents IProbeConfigNoSocketsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As ToolStripSeparator
    Friend WithEvents LoadDeviceConfigToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManageNetworkINterfacesToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' ADDTZDToolStripMenuItem and TZDToolStripMenuItem are separate fields. As with
    ''' ADDGPIToolStripMenuItem, a field named AddTZDToolStripMenuItem would clash with this one,
    ''' because Visual Basic ignores case in names.
    ''' </summary>
    Friend WithEvents ADDTZDToolStripMenuItem As ToolStripMenuItem
End Class
