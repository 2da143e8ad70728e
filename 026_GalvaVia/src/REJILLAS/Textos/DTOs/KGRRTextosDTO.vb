' Binds a dataroot XML document's repeated Rejillas_KGRR elements, with no wrapper, to TextosList
' as TextoDTO entries.
Imports System.Xml.Serialization

Namespace REJILLAS.Textos.DTOs

	<XmlRoot("dataroot")> _
	Public Class KGRRTextosDTO(Of T As TextoDTO)

#Region "Propiedades de Rejillas_KGRR"

		<XmlElement("Rejillas_KGRR", GetType(TextoDTO))> _
		Public Property TextosList As List(Of TextoDTO)
#End Region

	End Class

End Namespace
