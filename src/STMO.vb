''' <summary>
''' Binds an STMO root element to six string properties, one per child element of the same name; an
''' absent child leaves its property Nothing after deserialization, and no value is parsed or
''' checked.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="STMO")>
Public Class STMO
    <System.Xml.Serialization.XmlElement(ElementName:="DIGN")>
    Public Property DIGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="LPID")>
    Public Property LPID As String
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="MUGN")>
    Public Property MUGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String
    <System.Xml.Serialization.XmlElement(ElementName:="STAG")>
    Public Property STAG As String
End Class
