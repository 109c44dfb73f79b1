' Describes one named channel as a flat record of string values, each read from or written to an
' XML element with the same name through the System.Xml.Serialization attributes. Every setting
' stays as raw text; nothing here parses, checks ranges or converts units, so any reader must
' interpret each value itself. The constructor fixes the channel name. A public list of the same
' type lets one instance hold further channel records, so a collection of channels, or a tree of
' them, can be built from this single class.
Imports System.Xml.Serialization

Public Class ConsoleShowProfileChannel
    ''' <summary>
    ''' Each ElementName repeats its property name exactly. XML element names are case-sensitive, so
    ''' renaming a property is safe only while its ElementName string stays unchanged. Otherwise
    ''' existing documents stop mapping to it.
    ''' </summary>
    <XmlElement(ElementName:="chname")>
    Public Property chname As String
    <XmlElement(ElementName:="A1GN")>
    Public Property A1GN As String
    <XmlElement(ElementName:="A1PF")>
    Public Property A1PF As String
    <XmlElement(ElementName:="A1PO")>
    Public Property A1PO As String
    <XmlElement(ElementName:="A2GN")>
    Public Property A2GN As String
    <XmlElement(ElementName:="A2PF")>
    Public Property A2PF As String
    <XmlElement(ElementName:="A2PO")>
    Public Property A2PO As String
    <XmlElement(ElementName:="A3GN")>
    Public Property A3GN As String
    <XmlElement(ElementName:="A3PF")>
    Public Property A3PF As String
    <XmlElement(ElementName:="A3PO")>
    Public Property A3PO As String
    <XmlElement(ElementName:="A4GN")>
    Public Property A4GN As String
    <XmlElement(ElementName:="A4PF")>
    Public Property A4PF As String
    <XmlElement(ElementName:="A4PO")>
    Public Property A4PO As String
    <XmlElement(ElementName:="ATMR")>
    Public Property ATMR As String
    <XmlElement(ElementName:="AUX1")>
    Public Property AUX1 As String
    <XmlElement(ElementName:="AUX2")>
    Public Property AUX2 As String
    <XmlElement(ElementName:="AUX3")>
    Public Property AUX3 As String
    <XmlElement(ElementName:="AUX4")>
    Public Property AUX4 As String
    <XmlElement(ElementName:="BFDG")>
    Public Property BFDG As String
    <XmlElement(ElementName:="COAC")>
    Public Property COAC As String
    <XmlElement(ElementName:="COMO")>
    Public Property COMO As String
    <XmlElement(ElementName:="CORT")>
    Public Property CORT As String
    <XmlElement(ElementName:="COTH")>
    Public Property COTH As String
    <XmlElement(ElementName:="DEAC")>
    Public Property DEAC As String
    <XmlElement(ElementName:="DERT")>
    Public Property DERT As String
    <XmlElement(ElementName:="DETH")>
    Public Property DETH As String
    <XmlElement(ElementName:="DYTG")>
    Public Property DYTG As String
    <XmlElement(ElementName:="ENBL")>
    Public Property ENBL As String
    <XmlElement(ElementName:="EQAC")>
    Public Property EQAC As String
    <XmlElement(ElementName:="EQHF")>
    Public Property EQHF As String
    <XmlElement(ElementName:="EQHG")>
    Public Property EQHG As String
    <XmlElement(ElementName:="EQHM")>
    Public Property EQHM As String
    <XmlElement(ElementName:="EQLF")>
    Public Property EQLF As String
    <XmlElement(ElementName:="EQLG")>
    Public Property EQLG As String
    <XmlElement(ElementName:="EQLM")>
    Public Property EQLM As String
    <XmlElement(ElementName:="EQMF")>
    Public Property EQMF As String
    <XmlElement(ElementName:="EQMG")>
    Public Property EQMG As String
    <XmlElement(ElementName:="EQTY")>
    Public Property EQTY As String
    <XmlElement(ElementName:="FAGN")>
    Public Property FAGN As String
    <XmlElement(ElementName:="FATG")>
    Public Property FATG As String
    <XmlElement(ElementName:="FATL")>
    Public Property FATL As String
    <XmlElement(ElementName:="FSMO")>
    Public Property FSMO As String
    <XmlElement(ElementName:="GRPS")>
    Public Property GRPS As String
    <XmlElement(ElementName:="HPGN")>
    Public Property HPGN As String
    ''' <summary>
    ''' The underscore is part of the literal element name, not a nesting marker. HPP1_HPRE maps to
    ''' one flat element and is not read as HPRE inside an HPP1 parent. The same holds for the
    ''' HPP2_, PANO_ and RCMO_ names below.
    ''' </summary>
    <XmlElement(ElementName:="HPP1_HPRE")>
    Public Property HPP1_HPRE As String
    <XmlElement(ElementName:="HPP1_HPSE")>
    Public Property HPP1_HPSE As String
    <XmlElement(ElementName:="HPP1_HPSI")>
    Public Property HPP1_HPSI As String
    <XmlElement(ElementName:="HPP2_HPRE")>
    Public Property HPP2_HPRE As String
    <XmlElement(ElementName:="HPP2_HPSE")>
    Public Property HPP2_HPSE As String
    <XmlElement(ElementName:="HPP2_HPSI")>
    Public Property HPP2_HPSI As String
    ''' <summary>
    ''' These unprefixed HPRE, HPSE and HPSI properties are separate from the HPP1_ and HPP2_
    ''' versions above. A value written to one is never copied to the others.
    ''' </summary>
    <XmlElement(ElementName:="HPRE")>
    Public Property HPRE As String
    <XmlElement(ElementName:="HPSE")>
    Public Property HPSE As String
    <XmlElement(ElementName:="HPSI")>
    Public Property HPSI As String
    <XmlElement(ElementName:="MLCK")>
    Public Property MLCK As String
    <XmlElement(ElementName:="MODE")>
    Public Property MODE As String
    <XmlElement(ElementName:="NGAC")>
    Public Property NGAC As String
    <XmlElement(ElementName:="NGGN")>
    Public Property NGGN As String
    <XmlElement(ElementName:="NGTH")>
    Public Property NGTH As String
    <XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
    <XmlElement(ElementName:="PANO_0")>
    Public Property PANO_0 As String
    <XmlElement(ElementName:="PANO_1")>
    Public Property PANO_1 As String
    <XmlElement(ElementName:="PGM1")>
    Public Property PGM1 As String
    <XmlElement(ElementName:="PGM2")>
    Public Property PGM2 As String
    <XmlElement(ElementName:="PGM3")>
    Public Property PGM3 As String
    <XmlElement(ElementName:="PGM4")>
    Public Property PGM4 As String
    <XmlElement(ElementName:="PHAS")>
    Public Property PHAS As String
    <XmlElement(ElementName:="PREV")>
    Public Property PREV As String
    <XmlElement(ElementName:="RCMO_ONSW")>
    Public Property RCMO_ONSW As String
    <XmlElement(ElementName:="RCMO_PGM1")>
    Public Property RCMO_PGM1 As String
    <XmlElement(ElementName:="RCMO_PGM2")>
    Public Property RCMO_PGM2 As String
    <XmlElement(ElementName:="RCMO_PGM3")>
    Public Property RCMO_PGM3 As String
    <XmlElement(ElementName:="RCMO_PGM4")>
    Public Property RCMO_PGM4 As String
    <XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String
    <XmlElement(ElementName:="TBVO")>
    Public Property TBVO As String
    ''' <summary>
    ''' This is a public field with no XmlElement attribute, so XmlSerializer still includes it
    ''' under the element name ChannelList and writes each entry as a nested element of this type.
    ''' Because every entry carries its own ChannelList, the output can nest to any depth. The New
    ''' initializer means a constructed instance starts with an empty list, never Nothing.
    ''' </summary>
    Public ChannelList As New List(Of ConsoleShowProfileChannel)
    ''' <summary>
    ''' Only chname is set here. All the other settings stay Nothing until they are assigned or
    ''' filled in from XML.
    ''' </summary>
    Public Sub New(ByVal chname As String)
        Me.chname = chname
    End Sub
End Class
