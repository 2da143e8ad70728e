' Binds a dataroot XML document's repeated Rejillas_IBR elements, with no wrapper, to TextosList
' as TextoDTO entries.
Imports System.Xml.Serialization

Namespace REJILLAS.Textos.DTOs

	<XmlRoot("dataroot")> _
	Public Class IBRTextosDTO(Of T As TextoDTO)

#Region "Propiedades de Rejillas_IBR"

		<XmlElement("Rejillas_IBR", GetType(TextoDTO))> _
		Public Property TextosList As List(Of TextoDTO)
#End Region

	End Class

End Namespace
