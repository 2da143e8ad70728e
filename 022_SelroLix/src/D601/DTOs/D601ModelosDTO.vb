' XmlSerializer shape for the model table: a "dataroot" root whose repeated "D601_MODELOS"
' elements each become a D601ModeloDTO with Modelo, NL, Ranuras, Tobera, Longitud, Bocas and
' Diametro.
Imports System.Xml
Imports System.Xml.Serialization
Namespace D601.DTOs
<XmlRoot("dataroot")>
Public Class D601ModelosDTO(Of T As D601ModeloDTO)
	<XmlElement("D601_MODELOS", GetType(D601ModeloDTO))>
	Public Property D601ModelosList As List(Of D601ModeloDTO)
End Class

Public Class D601ModeloDTO
	<XmlElement("Modelo")>
	Public Property Modelo As String
	<XmlElement("NL")>
	Public Property NL As String
	<XmlElement("Ranuras")>
	Public Property Ranuras As Integer
	<XmlElement("Tobera")>
	Public Property Tobera As String
	<XmlElement("Longitud")>
	Public Property Longitud As Integer
	<XmlElement("Bocas")>
	Public Property Bocas As Integer
	<XmlElement("Diametro")>
	Public Property Diametro As Integer
End Class

''' <summary>
''' Has no serialization attributes and is not referenced by D601ModelosDTO, so it is separate from
''' the XML shape. It holds model criteria plus two comparator strings for Longitud and Diametro.
''' </summary>
Public Class D601ModelosParamsDTO
	Public Property Modelo As String
	Public Property Ranuras As Integer
	Public Property Tobera As String
	Public Property NL As String
	Public Property Bocas As Integer
	Public Property Diametro As Integer
	Public Property ComparadorLongitud As String
	Public Property ComparadorDiametro As String
End Class
End Namespace
