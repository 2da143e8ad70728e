' Deserializes dataroot XML, turning each tbl_Reguladores_Motores_VRAPPS child into a
' MotoresVRAPPSDTO.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVRAPPSDeserializerDTO(Of T As MotoresVRAPPSDTO)
    <XmlElement("tbl_Reguladores_Motores_VRAPPS", GetType(MotoresVRAPPSDTO))>
    Public Property Motores As List(Of MotoresVRAPPSDTO)
End Class

''' <summary>
''' Has the same fields and Integer vsMin and vsMax as the VARS, VAS and VLV row types.
''' </summary>
Public Class MotoresVRAPPSDTO
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    Public Property vsMin As Integer

    Public Property vsMax As Integer

    Public Property Regler As Integer
End Class
End Namespace
