' Defines three groups of string settings, each property bound by XmlElement to an element of the
' same name so that XmlSerializer reads and writes them one-to-one.
Imports System.Xml.Serialization

''' <summary>
''' XmlRoot only takes effect when this class is serialized as the document root. When it is nested
''' in ConsoleShowProfile, the element name comes from the XmlElement attribute on the owning
''' property.
''' </summary>
<XmlRoot(ElementName:="CRHP")>
Public Class CRHP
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

    <XmlElement(ElementName:="INDP")>
    Public Property INDP As String

    <XmlElement(ElementName:="MODE")>
    Public Property MODE As String

    <XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String

    <XmlElement(ElementName:="PVMO")>
    Public Property PVMO As String

    <XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String

    <XmlElement(ElementName:="SSEL")>
    Public Property SSEL As String
End Class

<XmlRoot(ElementName:="CRMO")>
Public Class CRMO
    <XmlElement(ElementName:="DIGN")>
    Public Property DIGN As String

    <XmlElement(ElementName:="LPID")>
    Public Property LPID As String

    ''' <summary>
    ''' MODE, MSGN, SRCI and SSEL also appear in CRHP. Element names only need to be unique within
    ''' their own class.
    ''' </summary>
    <XmlElement(ElementName:="MODE")>
    Public Property MODE As String

    <XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String

    <XmlElement(ElementName:="MUGN")>
    Public Property MUGN As String

    <XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String

    <XmlElement(ElementName:="SSEL")>
    Public Property SSEL As String
End Class

<XmlRoot(ElementName:="CHXX")>
Public Class CHXX
    ''' <summary>
    ''' Because the default is an empty string rather than Nothing, a new CHXX serializes with an
    ''' empty FSSG element instead of leaving it out.
    ''' </summary>
    <XmlElement(ElementName:="FSSG")>
    Public Property FSSG As String = ""
End Class
