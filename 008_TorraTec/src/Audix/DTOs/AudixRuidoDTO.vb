' Holds one record for XML serialization: five text fields, a numeric V, eight values for the
' bands F63 to F8000 in the same order that General.DB and DBA take them, and LWAr.
Namespace Audix.DTOs
  Public Class AudixRuidoDTO
    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create instances.
    ''' </summary>
    Public Sub New()
    End Sub
    <Xml.Serialization.XmlElement("DIFUSOR")>
    Public Property DIFUSOR As String
    <Xml.Serialization.XmlElement("NDIFUSOR")>
    Public Property NDIFUSOR As String
    <Xml.Serialization.XmlElement("VIAS")>
    Public Property VIAS As String
    <Xml.Serialization.XmlElement("AIRE")>
    Public Property AIRE As String
    <Xml.Serialization.XmlElement("DK")>
    Public Property DK As String

    <Xml.Serialization.XmlElement("V")>
    Public Property V As Double
    ''' <summary>
    ''' Element names drop the trailing r of these properties, so the XML reads F63 … LWA.
    ''' </summary>
    <Xml.Serialization.XmlElement("F63")>
    Public Property F63r As Double
    <Xml.Serialization.XmlElement("F125")>
    Public Property F125r As Double
    <Xml.Serialization.XmlElement("F250")>
    Public Property F250r As Double
    <Xml.Serialization.XmlElement("F500")>
    Public Property F500r As Double
    <Xml.Serialization.XmlElement("F1000")>
    Public Property F1000r As Double
    <Xml.Serialization.XmlElement("F2000")>
    Public Property F2000r As Double
    <Xml.Serialization.XmlElement("F4000")>
    Public Property F4000r As Double
    <Xml.Serialization.XmlElement("F8000")>
    Public Property F8000r As Double
    <Xml.Serialization.XmlElement("LWA")>
    Public Property LWAr As Double
  End Class
End Namespace
