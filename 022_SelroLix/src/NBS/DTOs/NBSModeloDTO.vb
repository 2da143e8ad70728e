' Maps one XML record onto properties through XmlSerializer, with names matched case-sensitively,
' so BSD reads only from Bsd and HSD only from Hsd.
Imports System.Xml.Serialization

Namespace NBS.DTOs
Public Class NBSModeloDTO
    <XmlElement("MODELO")>
    Public Property Modelo As String
    <XmlElement("NW")>
    Public Property Nw As Integer
    <XmlElement("Bsd")>
    Public Property BSD As Integer
    <XmlElement("Hsd")>
    Public Property HSD As Integer
    <XmlElement("BATERIA")>
    Public Property Bateria As String
    <XmlElement("FILTRO")>
    Public Property Filtro As String


End Class
End Namespace
