' Holds one record for XML exchange through System.Xml.Serialization.XmlSerializer, which maps
' each public property to the element named in its attribute. The wire format is therefore fixed
' by those element-name strings, not by the property names.
Namespace AQS.DTOs
Public Class AquarisTermicoDTO

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create instances while
    ''' deserializing, so this must stay even if other constructors are added.
    ''' </summary>
    Public Sub New()


    End Sub

    <Xml.Serialization.XmlElement("MODELO")>
    Public Property Modelo As String
    <Xml.Serialization.XmlElement("USO")>
    Public Property Uso As String
    ''' <summary>
    ''' Integer elements must hold whole-number text, or deserialization fails with an
    ''' InvalidOperationException.
    ''' </summary>
    <Xml.Serialization.XmlElement("BATERIA")>
    Public Property Bateria As Integer
    <Xml.Serialization.XmlElement("Q")>
    Public Property Q As String
    <Xml.Serialization.XmlElement("CIRCUITOS")>
    Public Property Circuitos As Integer
    ''' <summary>
    ''' Doubles are read and written in XML schema format (dot decimal), whatever the current
    ''' culture.
    ''' </summary>
    <Xml.Serialization.XmlElement("B0")>
    Public Property B0 As Double
    <Xml.Serialization.XmlElement("N1")>
    Public Property N1 As Double
    <Xml.Serialization.XmlElement("N2")>
    Public Property N2 As Double
    <Xml.Serialization.XmlElement("C1")>
    Public Property C1 As Double
    <Xml.Serialization.XmlElement("C2")>
    Public Property C2 As Double
    <Xml.Serialization.XmlElement("M1")>
    Public Property M1 As Double
    <Xml.Serialization.XmlElement("M2")>
    Public Property M2 As Double
    <Xml.Serialization.XmlElement("R1")>
    Public Property R1 As Double
    <Xml.Serialization.XmlElement("R2")>
    Public Property R2 As Double
    ''' <summary>
    ''' Element names are case-sensitive, so the attribute string decides the match.
    ''' </summary>
    <Xml.Serialization.XmlElement("N1C1")>
    Public Property N1c1 As Double
    <Xml.Serialization.XmlElement("N1M1")>
    Public Property N1m1 As Double
    <Xml.Serialization.XmlElement("N1R1")>
    Public Property N1r1 As Double
    <Xml.Serialization.XmlElement("C1M1")>
    Public Property C1M1 As Double
    <Xml.Serialization.XmlElement("C1R1")>
    Public Property C1r1 As Double
    <Xml.Serialization.XmlElement("M1R1")>
    Public Property M1r1 As Double
    <Xml.Serialization.XmlElement("VWS")>
    Public Property Vws As Double
    <Xml.Serialization.XmlElement("PB0")>
    Public Property Pb0 As Double
    <Xml.Serialization.XmlElement("PN1")>
    Public Property Pn1 As Double
    <Xml.Serialization.XmlElement("PC1")>
    Public Property Pc1 As Double
    ''' <summary>
    ''' An element absent from the input leaves its property at the default: Nothing for strings, 0
    ''' for numbers.
    ''' </summary>
    <Xml.Serialization.XmlElement("KH")>
    Public Property Kh As Double
End Class
End Namespace
