' Holds one profile of settings as flat text so that System.Xml.Serialization.XmlSerializer can
' read it from XML or write it to XML, with one child element per property. No code here parses,
' checks or converts a value. Each value is kept and returned exactly as the text read from, or
' written to, its element, so any numeric or on/off meaning has to be applied by callers. A caller
' creates or deserializes an instance, reads or sets properties, then serializes it, and nothing
' in the class links one property to another.
Imports System.Xml.Serialization

''' <summary>
''' There is no XmlRoot attribute, so when an instance is serialized on its own the root element
''' takes the class name. XmlSerializer builds instances through the implicit public parameterless
''' constructor. Every property is an auto-implemented String that starts as Nothing. When writing,
''' XmlSerializer skips null strings, and when reading it leaves a property Nothing if its element
''' is absent, so a missing element and a property that was never set look the same.
''' </summary>
Public Class ConsoleSourceProfile
    ''' <summary>
    ''' Each ElementName repeats its property name exactly. The attribute fixes the XML name, so
    ''' renaming the property in code would not change the element it maps to. Changing an
    ''' ElementName, however, stops earlier XML from loading into that property.
    ''' </summary>
    <XmlElement(ElementName:="ATMR")>
    Public Property ATMR() As String
    <XmlElement(ElementName:="BFDL_OFF")>
    Public Property BFDL_OFF() As String
    ''' <summary>
    ''' The _OFF, _ON and _PVW suffixes make triples for BFDL, BFDR, BFSL, BFSR, BFTL and BFTR,
    ''' which gives 18 separate strings with no shared storage.
    ''' </summary>
    <XmlElement(ElementName:="BFDL_ON")>
    Public Property BFDL_ON() As String
    <XmlElement(ElementName:="BFDL_PVW")>
    Public Property BFDL_PVW() As String
    <XmlElement(ElementName:="BFDR_OFF")>
    Public Property BFDR_OFF() As String
    <XmlElement(ElementName:="BFDR_ON")>
    Public Property BFDR_ON() As String
    <XmlElement(ElementName:="BFDR_PVW")>
    Public Property BFDR_PVW() As String
    <XmlElement(ElementName:="BFEN")>
    Public Property BFEN() As String
    <XmlElement(ElementName:="BFIN")>
    Public Property BFIN() As String
    <XmlElement(ElementName:="BFML")>
    Public Property BFML() As String
    <XmlElement(ElementName:="BFMR")>
    Public Property BFMR() As String
    <XmlElement(ElementName:="BFSL_OFF")>
    Public Property BFSL_OFF() As String
    <XmlElement(ElementName:="BFSL_ON")>
    Public Property BFSL_ON() As String
    <XmlElement(ElementName:="BFSL_PVW")>
    Public Property BFSL_PVW() As String
    <XmlElement(ElementName:="BFSR_OFF")>
    Public Property BFSR_OFF() As String
    <XmlElement(ElementName:="BFSR_ON")>
    Public Property BFSR_ON() As String
    <XmlElement(ElementName:="BFSR_PVW")>
    Public Property BFSR_PVW() As String
    <XmlElement(ElementName:="BFTL_OFF")>
    Public Property BFTL_OFF() As String
    <XmlElement(ElementName:="BFTL_ON")>
    Public Property BFTL_ON() As String
    <XmlElement(ElementName:="BFTL_PVW")>
    Public Property BFTL_PVW() As String
    <XmlElement(ElementName:="BFTR_OFF")>
    Public Property BFTR_OFF() As String
    <XmlElement(ElementName:="BFTR_ON")>
    Public Property BFTR_ON() As String
    <XmlElement(ElementName:="BFTR_PVW")>
    Public Property BFTR_PVW() As String
    <XmlElement(ElementName:="BFVL")>
    Public Property BFVL() As String
    <XmlElement(ElementName:="BFVR")>
    Public Property BFVR() As String
    <XmlElement(ElementName:="COAC")>
    Public Property COAC() As String
    <XmlElement(ElementName:="COMO")>
    Public Property COMO() As String
    <XmlElement(ElementName:="CORT")>
    Public Property CORT() As String
    <XmlElement(ElementName:="COTH")>
    Public Property COTH() As String
    <XmlElement(ElementName:="DEAC")>
    Public Property DEAC() As String
    <XmlElement(ElementName:="DERT")>
    Public Property DERT() As String
    <XmlElement(ElementName:="DETH")>
    Public Property DETH() As String
    <XmlElement(ElementName:="DSPL")>
    Public Property DSPL() As String
    <XmlElement(ElementName:="DYTG")>
    Public Property DYTG() As String
    <XmlElement(ElementName:="EQAC")>
    Public Property EQAC() As String
    <XmlElement(ElementName:="EQHF")>
    Public Property EQHF() As String
    <XmlElement(ElementName:="EQHG")>
    Public Property EQHG() As String
    <XmlElement(ElementName:="EQHM")>
    Public Property EQHM() As String
    <XmlElement(ElementName:="EQLF")>
    Public Property EQLF() As String
    <XmlElement(ElementName:="EQLG")>
    Public Property EQLG() As String
    <XmlElement(ElementName:="EQLM")>
    Public Property EQLM() As String
    <XmlElement(ElementName:="EQMF")>
    Public Property EQMF() As String
    <XmlElement(ElementName:="EQMG")>
    Public Property EQMG() As String
    <XmlElement(ElementName:="EQTY")>
    Public Property EQTY() As String
    <XmlElement(ElementName:="FAMO")>
    Public Property FAMO() As String
    <XmlElement(ElementName:="FATG")>
    Public Property FATG() As String
    <XmlElement(ElementName:="FATL")>
    Public Property FATL() As String
    <XmlElement(ElementName:="FSMO")>
    Public Property FSMO() As String
    <XmlElement(ElementName:="IFGN")>
    Public Property IFGN() As String
    <XmlElement(ElementName:="LPEN")>
    Public Property LPEN() As String
    ''' <summary>
    ''' MASK_AUX, MASK_CH0 and MASK_CH1 are three independent strings, and setting one never affects
    ''' the others.
    ''' </summary>
    <XmlElement(ElementName:="MASK_AUX")>
    Public Property MASK_AUX() As String
    <XmlElement(ElementName:="MASK_CH0")>
    Public Property MASK_CH0() As String
    <XmlElement(ElementName:="MASK_CH1")>
    Public Property MASK_CH1() As String
    <XmlElement(ElementName:="MLCK")>
    Public Property MLCK() As String
    <XmlElement(ElementName:="MODE")>
    Public Property MODE() As String
    <XmlElement(ElementName:="NGAC")>
    Public Property NGAC() As String
    <XmlElement(ElementName:="NGGN")>
    Public Property NGGN() As String
    <XmlElement(ElementName:="NGTH")>
    Public Property NGTH() As String
    ''' <summary>
    ''' PANO_0 and PANO_1 carry a zero-based index in the element name itself. Those exact names
    ''' must be kept for existing XML to keep mapping to them.
    ''' </summary>
    <XmlElement(ElementName:="PANO_0")>
    Public Property PANO_0() As String
    <XmlElement(ElementName:="PANO_1")>
    Public Property PANO_1() As String
    <XmlElement(ElementName:="PHAS1")>
    Public Property PHAS1() As String
    <XmlElement(ElementName:="PRIM1")>
    Public Property PRIM1() As String
    <XmlElement(ElementName:="PSID")>
    Public Property PSID() As String
    <XmlElement(ElementName:="PVMO")>
    Public Property PVMO() As String
    <XmlElement(ElementName:="PVPF")>
    Public Property PVPF() As String
    ''' <summary>
    ''' RCMO_AUXA through RCMO_AUXD, and RCMO_ONSW, RCMO_PGM1 to RCMO_PGM4 and RCMO_SRCI further
    ''' down, have no property without the prefix in this class.
    ''' </summary>
    <XmlElement(ElementName:="RCMO_AUXA")>
    Public Property RCMO_AUXA() As String
    <XmlElement(ElementName:="RCMO_AUXB")>
    Public Property RCMO_AUXB() As String
    <XmlElement(ElementName:="RCMO_AUXC")>
    Public Property RCMO_AUXC() As String
    <XmlElement(ElementName:="RCMO_AUXD")>
    Public Property RCMO_AUXD() As String
    ''' <summary>
    ''' The entries from here through RCMO_BFTR_PVW each match one of the 18 BF triple properties
    ''' above with an RCMO_ prefix added, for example RCMO_BFDL_OFF beside BFDL_OFF. The class
    ''' stores each member of such a pair separately and never copies one value into the other.
    ''' </summary>
    <XmlElement(ElementName:="RCMO_BFDL_OFF")>
    Public Property RCMO_BFDL_OFF() As String
    <XmlElement(ElementName:="RCMO_BFDL_ON")>
    Public Property RCMO_BFDL_ON() As String
    <XmlElement(ElementName:="RCMO_BFDL_PVW")>
    Public Property RCMO_BFDL_PVW() As String
    <XmlElement(ElementName:="RCMO_BFDR_OFF")>
    Public Property RCMO_BFDR_OFF() As String
    <XmlElement(ElementName:="RCMO_BFDR_ON")>
    Public Property RCMO_BFDR_ON() As String
    <XmlElement(ElementName:="RCMO_BFDR_PVW")>
    Public Property RCMO_BFDR_PVW() As String
    <XmlElement(ElementName:="RCMO_BFSL_OFF")>
    Public Property RCMO_BFSL_OFF() As String
    <XmlElement(ElementName:="RCMO_BFSL_ON")>
    Public Property RCMO_BFSL_ON() As String
    <XmlElement(ElementName:="RCMO_BFSL_PVW")>
    Public Property RCMO_BFSL_PVW() As String
    <XmlElement(ElementName:="RCMO_BFSR_OFF")>
    Public Property RCMO_BFSR_OFF() As String
    <XmlElement(ElementName:="RCMO_BFSR_ON")>
    Public Property RCMO_BFSR_ON() As String
    <XmlElement(ElementName:="RCMO_BFSR_PVW")>
    Public Property RCMO_BFSR_PVW() As String
    <XmlElement(ElementName:="RCMO_BFTL_OFF")>
    Public Property RCMO_BFTL_OFF() As String
    <XmlElement(ElementName:="RCMO_BFTL_ON")>
    Public Property RCMO_BFTL_ON() As String
    <XmlElement(ElementName:="RCMO_BFTL_PVW")>
    Public Property RCMO_BFTL_PVW() As String
    <XmlElement(ElementName:="RCMO_BFTR_OFF")>
    Public Property RCMO_BFTR_OFF() As String
    <XmlElement(ElementName:="RCMO_BFTR_ON")>
    Public Property RCMO_BFTR_ON() As String
    <XmlElement(ElementName:="RCMO_BFTR_PVW")>
    Public Property RCMO_BFTR_PVW() As String
    <XmlElement(ElementName:="RCMO_ONSW")>
    Public Property RCMO_ONSW() As String
    ''' <summary>
    ''' The PGM index starts at 1, unlike PANO, which starts at 0, so code that builds element names
    ''' from an index has to use the right base for each.
    ''' </summary>
    <XmlElement(ElementName:="RCMO_PGM1")>
    Public Property RCMO_PGM1() As String
    <XmlElement(ElementName:="RCMO_PGM2")>
    Public Property RCMO_PGM2() As String
    <XmlElement(ElementName:="RCMO_PGM3")>
    Public Property RCMO_PGM3() As String
    <XmlElement(ElementName:="RCMO_PGM4")>
    Public Property RCMO_PGM4() As String
    <XmlElement(ElementName:="RCMO_SRCI")>
    Public Property RCMO_SRCI() As String
    <XmlElement(ElementName:="RDEN")>
    Public Property RDEN() As String
    <XmlElement(ElementName:="RMMO")>
    Public Property RMMO() As String
    <XmlElement(ElementName:="SPOS")>
    Public Property SPOS() As String
    ''' <summary>
    ''' A new setting is added as another String property with its own XmlElement. XML written
    ''' before the setting existed still loads and leaves the new property Nothing. By default,
    ''' XmlSerializer skips elements that match no property here instead of failing.
    ''' </summary>
    <XmlElement(ElementName:="SRCT")>
    Public Property SRCT() As String
End Class
