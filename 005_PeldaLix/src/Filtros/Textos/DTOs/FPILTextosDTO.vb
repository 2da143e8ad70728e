' XML root "dataroot" whose repeated Filtros_FPIL elements deserialize into TextoDTO items of
' TextosList.
Imports System.Collections.Generic
Imports System.Xml.Serialization

Namespace Filtros.Textos.DTOs
    <XmlRoot("dataroot")>
    Public Class FPILTextosDTO(Of T As TextoDTO)
        <XmlElement("Filtros_FPIL", GetType(TextoDTO))> Public Property TextosList() As List(Of TextoDTO)


    End Class
End Namespace
