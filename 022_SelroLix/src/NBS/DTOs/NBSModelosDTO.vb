' Maps a dataroot document; its repeated tbl_NBS_Modelos children, with no wrapper, fill the list.
Imports System.Xml.Serialization

Namespace NBS.DTOs
<XmlRoot("dataroot")>
Public Class NBSModelosDTO(Of T As NBSModeloDTO)
    <XmlElement("tbl_NBS_Modelos", GetType(NBSModeloDTO))>
    Public Property NBSModelosList As List(Of NBSModeloDTO)

End Class
End Namespace
