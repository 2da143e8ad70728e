' Binds a dataroot XML document's repeated Rejillas_DBBRR elements, with no wrapper element, to
' TextosList as TextoDTO entries.
Imports System.Xml.Serialization

Namespace REJILLAS.Textos.DTOs

	<XmlRoot("dataroot")> _
	Public Class DBBRRTextosDTO(Of T As TextoDTO)

#Region "Propiedades de Rejillas_DBBRR"

		<XmlElement("Rejillas_DBBRR", GetType(TextoDTO))> _
		Public Property TextosList As List(Of TextoDTO)
#End Region

	End Class

End Namespace
