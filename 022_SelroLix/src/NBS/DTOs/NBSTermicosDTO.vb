' Reads an XML document whose dataroot root holds repeated tbl_NBS_Termico rows, each becoming one
' NBSTermicoDTO. XmlSerializer must be created for a closed type such as NBSTermicosDTO(Of
' NBSTermicoDTO). A child element missing from a row leaves its property at zero or Nothing.
Imports System.Xml.Serialization

Namespace NBS.DTOs
<XmlRoot("dataroot")>
Public Class NBSTermicosDTO(Of T As NBSTermicoDTO)
    ''' <summary>
    ''' Rows sit directly under dataroot, with no wrapping list element.
    ''' </summary>
    <XmlElement("tbl_NBS_Termico", GetType(NBSTermicoDTO))>
    Public Property NBSTermicosList As List(Of NBSTermicoDTO)

End Class

Public Class NBSTermicoDTO
    <XmlElement("MODELO")>
    Public Property Modelo As String
    <XmlElement("NW")>
    Public Property Nw As Integer
    <XmlElement("FILAS")>
    Public Property Filas As Integer
    <XmlElement("USO")>
    Public Property Uso As String
    ''' <summary>
    ''' Q is kept as a String, so its text is stored as read and is never parsed as a number.
    ''' </summary>
    <XmlElement("Q")>
    Public Property Q As String
    <XmlElement("CIRCUITOS")>
    Public Property Circuitos As Integer
    ''' <summary>
    ''' Double elements are parsed culture-invariantly, so 1.5 must use a period; a comma or empty
    ''' text makes deserialization fail.
    ''' </summary>
    <XmlElement("B0")>
    Public Property B0 As Double
    <XmlElement("N1")>
    Public Property N1 As Double
    <XmlElement("N2")>
    Public Property N2 As Double
    <XmlElement("C1")>
    Public Property C1 As Double
    <XmlElement("C2")>
    Public Property C2 As Double
    <XmlElement("M1")>
    Public Property M1 As Double
    <XmlElement("M2")>
    Public Property M2 As Double
    <XmlElement("R1")>
    Public Property R1 As Double
    <XmlElement("R2")>
    Public Property R2 As Double
    <XmlElement("N1C1")>
    Public Property N1c1 As Double
    <XmlElement("N1M1")>
    Public Property N1m1 As Double
    <XmlElement("N1R1")>
    Public Property N1r1 As Double
    <XmlElement("C1M1")>
    Public Property C1m1 As Double
    <XmlElement("C1R1")>
    Public Property C1r1 As Double
    <XmlElement("M1R1")>
    Public Property M1r1 As Double
    <XmlElement("Z0")>
    Public Property Z0 As Double
    <XmlElement("N1P1")>
    Public Property N1p1 As Double
    <XmlElement("C1P1")>
    Public Property C1p1 As Double
    <XmlElement("KH")>
    Public Property Kh As Double

End Class
End Namespace
