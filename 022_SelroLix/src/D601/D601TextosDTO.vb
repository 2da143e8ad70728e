' XmlSerializer shape for text rows: a "dataroot" root holding repeated "AireAgua_D601" elements,
' each read into Idioma, Var, Opc and Texto strings.
Imports System.Xml.Serialization

Namespace D601
<XmlRoot("dataroot")>
Public Class D601TextosDTO(Of T As D601TextoDTO)
	<XmlElement("AireAgua_D601", GetType(D601TextoDTO))>
	Public Property D601TextosList As List(Of D601TextoDTO)
End Class

Public Class D601TextoDTO
	<XmlElement("Idioma")>
	Public Property Idioma As String
	<XmlElement("Var")>
	Public Property Var As String
	<XmlElement("Opc")>
	Public Property Opc As String
	<XmlElement("Texto")>
	Public Property Texto As String
End Class
End Namespace
