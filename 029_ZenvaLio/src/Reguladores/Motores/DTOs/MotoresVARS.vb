' Reads dataroot XML into a list, with one MotoresVARSDTO per tbl_Reguladores_Motores_VARS child
' element.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVARSDeserializerDTO(Of T As MotoresVARSDTO)
    ''' <summary>
    ''' Without XmlArray the rows sit directly under dataroot, and XmlSerializer skips elements with
    ''' other names.
    ''' </summary>
    <XmlElement("tbl_Reguladores_Motores_VARS", GetType(MotoresVARSDTO))>
    Public Property Motores As List(Of MotoresVARSDTO)
End Class

Public Class MotoresVARSDTO
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    Public Property vsMin As Integer

    Public Property vsMax As Integer

    Public Property Regler As Integer
End Class
End Namespace
