''' <summary>
''' Four XML-serializable classes, SND1 through SND4, each bind a root element of the same name with
''' MSGN and ONSW children kept as raw strings. Their layouts are identical, so only the root
''' element name tells them apart.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="SND1")>
Public Class SND1
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
End Class

''' <summary>
''' An XmlSerializer built for one of these types throws when the document's root carries another
''' SNDn name, because XmlRoot fixes the expected root name.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="SND2")>
Public Class SND2
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
End Class

<System.Xml.Serialization.XmlRoot(ElementName:="SND3")>
Public Class SND3
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
End Class

<System.Xml.Serialization.XmlRoot(ElementName:="SND4")>
Public Class SND4
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
End Class
