' Reads dataroot XML into MotoresVRARDTO rows and defines MotoresParamsDTO, which pairs Base,
' Altura and NW with comparator strings and holds a Modelos list of T.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresVRARDeserializerDTO(Of T As MotoresVRARDTO)
    <XmlElement("tbl_Reguladores_Motores_VRAR", GetType(MotoresVRARDTO))>
    Public Property Motores As List(Of MotoresVRARDTO)
End Class

Public Class MotoresParamsDTO(Of T)
    Public Property Ejecucion As String

    Public Property Base As Integer

    Public Property Altura As Integer

    ''' <summary>
    ''' NW, ComparadorNW and Modelos are what this adds beyond ExcepcionesParamsDTO.
    ''' </summary>
    Public Property NW As Integer

    Public Property ComparadorBase As String

    Public Property ComparadorAltura As String

    Public Property ComparadorNW As String

    Public Property Vs As Double

    Public Property Modelos As List(Of T)
End Class

Public Class MotoresVRARDTO
    Inherits MotoresDTO
End Class
End Namespace
