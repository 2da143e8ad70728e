' XmlSerializer shape for the acoustic table: a "dataroot" root whose repeated "D601_ACUSTICOS"
' elements each become one D601AcusticoDTO keyed by NL.
Imports System.Xml.Serialization

Namespace D601.DTOs
<XmlRoot("dataroot")>
Public Class D601AcusticosDTO(Of T As D601AcusticoDTO)
	<XmlElement("D601_ACUSTICOS", GetType(D601AcusticoDTO))>
	Public Property D601AcusticosList As List(Of D601AcusticoDTO)
End Class

Public Class D601AcusticoDTO
	''' <summary>
	''' Element names are matched case-sensitively, so "m1" and "m2" must stay lowercase in the XML.
	''' Text that cannot parse as Integer or Double makes deserialization throw.
	''' </summary>
	<XmlElement("NL")> Public Property NL As String
	<XmlElement("NBOCAS")> Public Property Nbocas As Integer
	<XmlElement("DBOCA")> Public Property Dboca As Integer
	<XmlElement("L1")> Public Property L1 As Double
	<XmlElement("L2")> Public Property L2 As Double
	<XmlElement("m1")> Public Property m1 As Double
	<XmlElement("m2")> Public Property m2 As Double
	<XmlElement("DELTABOCA")> Public Property DeltaBoca As Double
	<XmlElement("DELTANBOCAS")> Public Property DeltaNbocas As Double
	<XmlElement("DELTADBOCAS")> Public Property DeltaDbocas As Double

End Class
End Namespace
