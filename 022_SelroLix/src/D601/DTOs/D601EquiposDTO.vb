' XmlSerializer shape for the equipment table: a "dataroot" root whose repeated "D601_EQUIPOS"
' elements each become one row keyed by NL.
Imports System.Xml.Serialization

Namespace D601.DTOs
<XmlRoot("dataroot")>
Public Class D601EquiposDTO(Of T As D601EquipoDTO)
	<XmlElement("D601_EQUIPOS", GetType(D601EquipoDTO))>
	Public Property D601EquiposList As List(Of D601EquipoDTO)
End Class

Public Class D601EquipoDTO

	<XmlElement("NL")> Public Property NL As String
	''' <summary>
	''' LONGITUD, LB and N must hold integer text and APASO and AEFF decimal text, or
	''' deserialization throws.
	''' </summary>
	<XmlElement("LONGITUD")> Public Property Longitud As Integer
	<XmlElement("LB")> Public Property LB As Integer
	<XmlElement("N")> Public Property N As Integer
	<XmlElement("APASO")> Public Property Apaso As Double
	<XmlElement("AEFF")> Public Property AEFF As Double

End Class
End Namespace
