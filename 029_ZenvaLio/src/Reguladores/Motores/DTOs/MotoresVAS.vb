' Deserializes dataroot XML, turning each tbl_Reguladores_Motores_VAS child into a MotoresVASDTO
' in the Motores list.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVASDeserializerDTO(Of T As MotoresVASDTO)
    <XmlElement("tbl_Reguladores_Motores_VAS", GetType(MotoresVASDTO))>
    Public Property Motores As List(Of MotoresVASDTO)
End Class

Public Class MotoresVASDTO
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    ''' <summary>
    ''' Integer, so a value with a fractional part in the XML makes deserialization fail.
    ''' </summary>
    Public Property vsMin As Integer

    Public Property vsMax As Integer

    Public Property Regler As Integer
End Class
End Namespace
