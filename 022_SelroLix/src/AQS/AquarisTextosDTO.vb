' Defines the XmlSerializer shape for a dataroot document of text records, each holding Idioma,
' Var, Opc and Texto.
Imports System.Xml.Serialization

Namespace AQS
<XmlRoot("dataroot")>
Public Class AquarisTextosDTO(Of T As AquarisTextoDTO)
    ''' <summary>
    ''' Each AireAgua_AQS child of dataroot becomes one list item, with no wrapping list element
    ''' around them.
    ''' </summary>
    <XmlElement("AireAgua_AQS", GetType(AquarisTextoDTO))>
    Public Property AquarisTextosList As List(Of AquarisTextoDTO)


End Class

Public Class AquarisTextoDTO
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
