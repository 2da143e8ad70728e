' XmlSerializer shape for the battery table: a "dataroot" root whose repeated "D601_BATERIAS"
' elements each become one D601BateriaDTO.
Imports System.Xml.Serialization

Namespace D601.DTOs
<XmlRoot("dataroot")>
Public Class D601BateriasDTO(Of T As D601BateriaDTO)
	<XmlElement("D601_BATERIAS", GetType(D601BateriaDTO))>
	Public Property D601BateriasList As List(Of D601BateriaDTO)
End Class

Public Class D601BateriaDTO
	''' <summary>
	''' Each row holds an Integer TUBOS, a MODO string, and Double values m_NTU, n_NTU and cor0
	''' through cor5. A value that does not parse as its type makes deserialization throw.
	''' </summary>
	<XmlElement("TUBOS")> Public Property TUBOS As Integer
	<XmlElement("MODO")> Public Property MODO As String
	<XmlElement("m_NTU")> Public Property m_NTU As Double
	<XmlElement("n_NTU")> Public Property n_NTU As Double
	<XmlElement("cor0")> Public Property cor0 As Double
	<XmlElement("cor1")> Public Property cor1 As Double
	<XmlElement("cor2")> Public Property cor2 As Double
	<XmlElement("cor3")> Public Property cor3 As Double
	<XmlElement("cor4")> Public Property cor4 As Double
	<XmlElement("cor5")> Public Property cor5 As Double

End Class
End Namespace
