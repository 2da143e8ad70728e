' Reads a dataroot document of repeated AireAgua_NBS rows into NBSTextoDTO items, each holding
' four strings; XmlSerializer needs a closed type such as NBSTextosDTO(Of NBSTextoDTO).
Imports System.Xml.Serialization

Namespace NBS.DTOs
<XmlRoot("dataroot")>
Public Class NBSTextosDTO(Of T As NBSTextoDTO)
    <XmlElement("AireAgua_NBS", GetType(NBSTextoDTO))>
    Public Property NBSTextosList As List(Of NBSTextoDTO)

End Class

Public Class NBSTextoDTO
    <XmlElement("Idioma")>
    Public Property Idioma As String

    <XmlElement("Var")>
    Public Property Var As String

    <XmlElement("Opc")>
    Public Property Opc As String

    <XmlElement("Texto")>
    Public Property Texto As String

End Class
End Namespace
