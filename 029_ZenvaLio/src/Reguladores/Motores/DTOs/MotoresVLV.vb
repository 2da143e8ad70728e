' Deserializes dataroot XML, turning each tbl_Reguladores_Motores_VLV child into a MotoresVLVDTO.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVLVDeserializerDTO(Of T As MotoresVLVDTO)
    <XmlElement("tbl_Reguladores_Motores_VLV", GetType(MotoresVLVDTO))>
    Public Property Motores As List(Of MotoresVLVDTO)
End Class

Public Class MotoresVLVDTO
    ''' <summary>
    ''' Element names are matched case-sensitively, so child elements must be spelled exactly Id,
    ''' Texto, Tipo, vsMin and so on.
    ''' </summary>
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    Public Property vsMin As Integer

    Public Property vsMax As Integer

    Public Property Regler As Integer
End Class
End Namespace
