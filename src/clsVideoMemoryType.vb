''' <summary>
''' XML-serializable string holders for several root elements: MTRX, an empty class bound to a root
''' named xml, and RET1 and RET2, which share an identical member layout. Each property maps one
''' child element by its exact name through XmlElement, with no conversion or validation, so every
''' value stays a raw string.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="MTRX")>
Public Class MTRX
    ''' <summary>
    ''' Labels and selections come in numbered pairs, EXT1 through EXT6; adding another pair means
    ''' adding both the _LABL and the _NSEL property with matching element names, since XML names
    ''' are matched case-sensitively.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="EXT1_LABL")>
    Public Property EXT1_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT1_NSEL")>
    Public Property EXT1_NSEL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT2_LABL")>
    Public Property EXT2_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT2_NSEL")>
    Public Property EXT2_NSEL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT3_LABL")>
    Public Property EXT3_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT3_NSEL")>
    Public Property EXT3_NSEL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT4_LABL")>
    Public Property EXT4_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT4_NSEL")>
    Public Property EXT4_NSEL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT5_LABL")>
    Public Property EXT5_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT5_NSEL")>
    Public Property EXT5_NSEL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT6_LABL")>
    Public Property EXT6_LABL As String
    <System.Xml.Serialization.XmlElement(ElementName:="EXT6_NSEL")>
    Public Property EXT6_NSEL As String
    ''' <summary>
    ''' PGM3_NSEL is the only PGM selection bound here, so any other PGMn_NSEL element in the input
    ''' is treated as unknown and skipped on read.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="PGM3_NSEL")>
    Public Property PGM3_NSEL As String
End Class

''' <summary>
''' With no members, deserializing an xml root yields an empty instance whose child elements are all
''' dropped as unknown, and serializing it writes only the empty root element.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="xml")>
Public Class Xml

End Class

<System.Xml.Serialization.XmlRoot(ElementName:="RET1")>
Public Class RET1
    ''' <summary>
    ''' Each element is bound independently, so one missing from the input leaves its property
    ''' Nothing rather than an empty string.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="MODE")>
    Public Property MODE As String
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
    ''' <summary>
    ''' The PANO entries use suffixes _0 and _1 while the PGM entries below count from 1 to 4; the
    ''' names must stay exactly as written for documents to round-trip.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="PANO_0")>
    Public Property PANO_0 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PANO_1")>
    Public Property PANO_1 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM1")>
    Public Property PGM1 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM2")>
    Public Property PGM2 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM3")>
    Public Property PGM3 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM4")>
    Public Property PGM4 As String
    <System.Xml.Serialization.XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String
End Class

''' <summary>
''' RET2 repeats RET1 member for member and differs only in root name, so a serializer built for one
''' rejects documents rooted at the other.
''' </summary>
<System.Xml.Serialization.XmlRoot(ElementName:="RET2")>
Public Class RET2
    <System.Xml.Serialization.XmlElement(ElementName:="MODE")>
    Public Property MODE As String
    <System.Xml.Serialization.XmlElement(ElementName:="MSGN")>
    Public Property MSGN As String
    <System.Xml.Serialization.XmlElement(ElementName:="ONSW")>
    Public Property ONSW As String
    <System.Xml.Serialization.XmlElement(ElementName:="PANO_0")>
    Public Property PANO_0 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PANO_1")>
    Public Property PANO_1 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM1")>
    Public Property PGM1 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM2")>
    Public Property PGM2 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM3")>
    Public Property PGM3 As String
    <System.Xml.Serialization.XmlElement(ElementName:="PGM4")>
    Public Property PGM4 As String
    <System.Xml.Serialization.XmlElement(ElementName:="SRCI")>
    Public Property SRCI As String
End Class
