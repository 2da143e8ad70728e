' Reads, with XmlSerializer, a "dataroot" XML document whose repeated table elements each become
' one ModelosPIANODTO in the Modelos list.
Imports System.Xml.Serialization

Namespace Reguladores
<XmlRoot("dataroot")>
Public Class ModelosPIANODeserializerDTO(Of T As ModelosPIANODTO)

    ''' <summary>
    ''' With no wrapper element, each matching element sits directly under dataroot and adds one
    ''' list item.
    ''' </summary>
    <XmlElement("tbl_Reguladores_Modelos_PIANO", GetType(ModelosPIANODTO))>
    Public Property Modelos As List(Of ModelosPIANODTO)

End Class

''' <summary>
''' Each property is filled from the child element of the same name.
''' </summary>
Public Class ModelosPIANODTO
    Public Property MODELO As String
    Public Property B As Integer
    Public Property H As Integer
    Public Property NW As Integer
    Public Property AREA As Decimal
    Public Property REGLER As Integer
End Class
End Namespace
