' Reads an XML document whose dataroot root holds repeated tbl_NBS_Ruidos rows, each becoming one
' NBSRuidoDTO; XmlSerializer must target a closed type such as NBSRuidosDTO(Of NBSRuidoDTO).
Imports System.Xml.Serialization

Namespace NBS.DTOs
<XmlRoot("dataroot")>
Public Class NBSRuidosDTO(Of T As NBSRuidoDTO)
    ''' <summary>
    ''' Because XmlElement sits on the list, rows appear directly under dataroot with no wrapping
    ''' element.
    ''' </summary>
    <XmlElement("tbl_NBS_Ruidos", GetType(NBSRuidoDTO))>
    Public Property NBSDatosRuidosList As List(Of NBSRuidoDTO)

End Class

Public Class NBSRuidoDTO
    <XmlElement("MODELO")>
    Public Property Modelo As String
    <XmlElement("NW")>
    Public Property Nw As Integer
    <XmlElement("VELOCIDAD")>
    Public Property Velocidad As Integer
    ''' <summary>
    ''' Empty or non-integer text in any Integer element makes deserialization throw.
    ''' </summary>
    <XmlElement("F63")>
    Public Property F63 As Integer
    <XmlElement("F125")>
    Public Property F125 As Integer
    <XmlElement("F250")>
    Public Property F250 As Integer
    <XmlElement("F500")>
    Public Property F500 As Integer
    <XmlElement("F1000")>
    Public Property F1000 As Integer
    <XmlElement("F2000")>
    Public Property F2000 As Integer
    <XmlElement("F4000")>
    Public Property F4000 As Integer
    <XmlElement("F8000")>
    Public Property F8000 As Integer
    <XmlElement("LWA")>
    Public Property LWA As Integer

End Class
End Namespace
