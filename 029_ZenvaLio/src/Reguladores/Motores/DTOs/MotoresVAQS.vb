' Reads dataroot XML whose tbl_Reguladores_Motores_VAQS children become rows; each row takes its
' fields from MotoresDTO.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVAQSDeserializerDTO(Of T As MotoresVAQSDTO)
    <XmlElement("tbl_Reguladores_Motores_VAQS", GetType(MotoresVAQSDTO))>
    Public Property Motores As List(Of MotoresVAQSDTO)
End Class

Public Class MotoresVAQSDTO
    Inherits MotoresDTO
End Class
End Namespace
