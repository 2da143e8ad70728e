' Binds a dataroot XML document's repeated Rejillas_BSG elements, with no wrapper, to TextosList
' as TextoDTO entries.
Imports System.Xml.Serialization

Namespace REJILLAS.Textos.DTOs

	<XmlRoot("dataroot")> _
	Public Class BSGTextosDTO(Of T As TextoDTO)

#Region "Propiedades de Rejillas_BSG"

		<XmlElement("Rejillas_BSG", GetType(TextoDTO))> _
		Public Property TextosList As List(Of TextoDTO)
#End Region

	End Class

End Namespace
