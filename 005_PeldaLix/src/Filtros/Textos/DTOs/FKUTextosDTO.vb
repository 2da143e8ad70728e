' XML root "dataroot" whose repeated Filtros_FKU elements deserialize into TextoDTO items of
' TextosList.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace Filtros.Textos.DTOs
    <XmlRoot("dataroot")>
    Public Class FKUTextosDTO(Of T As TextoDTO)
        <XmlElement("Filtros_FKU", GetType(TextoDTO))> Public Property TextosList() As List(Of TextoDTO)
    End Class
End Namespace
