' Reads dataroot XML whose tbl_Reguladores_Motores_VRAQ children each become a MotoresVRAQDTO
' built from MotoresDTO's fields.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVRAQDeserializerDTO(Of T As MotoresVRAQDTO)
    <XmlElement("tbl_Reguladores_Motores_VRAQ", GetType(MotoresVRAQDTO))>
    Public Property Motores As List(Of MotoresVRAQDTO)
End Class

Public Class MotoresVRAQDTO
    Inherits MotoresDTO
End Class
End Namespace
