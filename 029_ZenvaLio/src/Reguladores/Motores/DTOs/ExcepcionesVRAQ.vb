Imports System.Xml.Serialization

Namespace Reguladores.Motores.DTOs
<XmlRoot("dataroot")>
Public Class ExcepcionesVRAQDeserializerDTO(Of T As ExcepcionesVRAQDTO)
    ''' <summary>
    ''' Each tbl_Reguladores_Excepciones_VRAQ element directly under dataroot becomes one list item.
    ''' </summary>
    <XmlElement("tbl_Reguladores_Excepciones_VRAQ", GetType(ExcepcionesVRAQDTO))>
    Public Property Excepciones As List(Of ExcepcionesVRAQDTO)
End Class

''' <summary>
''' The exception row of ModelosExcepcionesVRAQDTO with the lowest air speed at which it applies.
''' </summary>
Public Class ExcepcionesVRAQDTO
    Inherits ZenvaLio.Reguladores.ModelosExcepcionesVRAQDTO

    Public Property vsMin As Double
End Class
End Namespace
