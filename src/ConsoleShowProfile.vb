' Holds one show profile as flat string settings plus nested setting groups, each bound to an XML
' element of the same name for XmlSerializer. The show name, id and hex id are passed to the
' constructor and kept in private backing fields behind read/write properties. Channels are
' collected separately in a list that grows through AddChannel.
Imports System.Xml.Serialization

Public Class ConsoleShowProfile

    ''' <summary>
    ''' Every string setting starts as Nothing, and XmlSerializer writes no element for a Nothing
    ''' value, so unset settings are left out of the output rather than written as empty elements.
    ''' </summary>
    <XmlElement(ElementName:="DTMR_LPID")>
    Public Property DTMR_LPID As String

    <XmlElement(ElementName:="ENBL")>
    Public Property ENBL As String

    <XmlElement(ElementName:="MET2_SRSW")>
    Public Property MET2_SRSW As String

    <XmlElement(ElementName:="PGM1_MSGN")>
    Public Property PGM1_MSGN As String

    <XmlElement(ElementName:="PGM2_MSGN")>
    Public Property PGM2_MSGN As String

    <XmlElement(ElementName:="PGM3_MSGN")>
    Public Property PGM3_MSGN As String

    <XmlElement(ElementName:="PGM4_MSGN")>
    Public Property PGM4_MSGN As String

    <XmlElement(ElementName:="PRDL_LPID")>
    Public Property PRDL_LPID As String

    <XmlElement(ElementName:="PREV_EXIN")>
    Public Property PREV_EXIN As String

    <XmlElement(ElementName:="PREV_MSGN")>
    Public Property PREV_MSGN As String

    <XmlElement(ElementName:="PREV_MUGN")>
    Public Property PREV_MUGN As String

    <XmlElement(ElementName:="RCMO_CRHP")>
    Public Property RCMO_CRHP As String

    <XmlElement(ElementName:="RCMO_CRMO")>
    Public Property RCMO_CRMO As String

    <XmlElement(ElementName:="RCMO_ENBL")>
    Public Property RCMO_ENBL As String

    <XmlElement(ElementName:="RCMO_MET4")>
    Public Property RCMO_MET4 As String

    <XmlElement(ElementName:="RCMO_RCDR_LPID")>
    Public Property RCMO_RCDR_LPID As String

    <XmlElement(ElementName:="RCMO_STMO")>
    Public Property RCMO_STMO As String

    <XmlElement(ElementName:="SHWN")>
    Public Property SHWN As String

    <XmlElement(ElementName:="TMRM")>
    Public Property TMRM As String

    <XmlElement(ElementName:="TMRT")>
    Public Property TMRT As String

    <XmlElement(ElementName:="TTCR_TBGN")>
    Public Property TTCR_TBGN As String

    <XmlElement(ElementName:="USIF_PVIN")>
    Public Property USIF_PVIN As String

    <XmlElement(ElementName:="UTMR_LPID")>
    Public Property UTMR_LPID As String

    ''' <summary>
    ''' Only this group is created up front. On a new instance CHXX is non-Nothing, so CHXX.FSSG can
    ''' be set without a null check, while the other groups below stay Nothing until assigned.
    ''' </summary>
    <XmlElement(ElementName:="CHXX")>
    Public Property CHXX As CHXX = New CHXX

    <XmlElement(ElementName:="CRHP")>
    Public Property CRHP As CRHP

    <XmlElement(ElementName:="CRMO")>
    Public Property CRMO As CRMO

    <XmlElement(ElementName:="MTRX")>
    Public Property MTRX As MTRX

    <XmlElement(ElementName:="RET1")>
    Public Property RET1 As RET1

    <XmlElement(ElementName:="RET2")>
    Public Property RET2 As RET2

    <XmlElement(ElementName:="SND1")>
    Public Property SND1 As SND1

    <XmlElement(ElementName:="SND2")>
    Public Property SND2 As SND2

    <XmlElement(ElementName:="SND3")>
    Public Property SND3 As SND3

    <XmlElement(ElementName:="SND4")>
    Public Property SND4 As SND4

    <XmlElement(ElementName:="STMO")>
    Public Property STMO As STMO

    ''' <summary>
    ''' ShowName, ID and HEXID carry no XmlElement attribute, so a serializer would use the property
    ''' names themselves as the element names.
    ''' </summary>
    Public Property ShowName As String
        Get
            Return _showname
        End Get
        Set(value As String)
            _showname = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the three values straight into the backing fields, and every setting and group keeps
    ''' its default. channellist is already an empty list because its field initializer runs before
    ''' this body.
    ''' </summary>
    Public Sub New(showname As String, id As String, hexid As String)
        _showname = showname
        _id = id
        _hexid = hexid

    End Sub

    Private _showname As String
    Private _id As String
    Private _hexid As String

    Public Property ID As String
        Get
            Return _id
        End Get
        Set(value As String)
            _id = value
        End Set
    End Property

    Public Property HEXID As String
        Get
            Return _hexid
        End Get
        Set(value As String)
            _hexid = value
        End Set
    End Property

    ''' <summary>
    ''' This is a public field rather than a property, so callers can change the list directly as
    ''' well as through AddChannel.
    ''' </summary>
    Public channellist As New List(Of ConsoleShowProfileChannel)

    ''' <summary>
    ''' Appends in call order with no duplicate or Nothing check, so the same channel can appear
    ''' more than once.
    ''' </summary>
    Public Sub AddChannel(ch As ConsoleShowProfileChannel)
        channellist.Add(ch)
    End Sub
End Class
