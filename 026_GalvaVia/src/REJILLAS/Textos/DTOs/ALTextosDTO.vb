' Binds a dataroot XML document's repeated Rejillas_AL elements, with no wrapper, to TextosList as
' TextoDTO entries.
Imports System.Xml.Serialization

Namespace REJILLAS.Textos.DTOs

	<XmlRoot("dataroot")> _
	Public Class ALTextosDTO(Of T As TextoDTO)

#Region "Propiedades de Rejillas_AL"

		<XmlElement("Rejillas_AL", GetType(TextoDTO))> _
		Public Property TextosList As List(Of TextoDTO)

#End Region

	End Class

End Namespace
