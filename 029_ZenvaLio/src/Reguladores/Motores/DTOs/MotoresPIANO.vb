' XmlSerializer reads a dataroot document whose tbl_Reguladores_Motores_PIANO children each become
' one MotoresPIANODTO, matched to properties by element name.
Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class MotoresPIANODeserializerDTO(Of T As MotoresPIANODTO)
    <XmlElement("tbl_Reguladores_Motores_PIANO", GetType(MotoresPIANODTO))>
    Public Property Motores As List(Of MotoresPIANODTO)
End Class

Public Class MotoresPIANODTO
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    ''' <summary>
    ''' Decimal, unlike the Integer limits in the sibling row types.
    ''' </summary>
    Public Property vsMin As Decimal

    Public Property vsMax As Decimal

    Public Property Regler As Integer
End Class
End Namespace
