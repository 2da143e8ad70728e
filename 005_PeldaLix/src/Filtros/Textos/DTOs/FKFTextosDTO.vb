' XML root "dataroot" whose repeated Filtros_FKF elements deserialize into TextoDTO items of
' TextosList.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace Filtros.Textos.DTOs
    <XmlRoot("dataroot")>
    Public Class FKFTextosDTO(Of T As TextoDTO)
        <XmlElement("Filtros_FKF", GetType(TextoDTO))> Public Property TextosList() As List(Of TextoDTO)

    End Class
End Namespace
