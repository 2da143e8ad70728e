' Two XML root wrappers for text lists, both mapped to a dataroot element. Each collects repeated
' child elements into a list of TextoDTO. They differ only in the child element name:
' Compuertas_SVAFF or Compuertas_SVAFS.
Imports BELVOVIA.Calculators.SoldeVo.Textos.DTOs
Imports System.Xml.Serialization

Namespace Textos.DTOs

<XmlRootAttribute("dataroot")> _
Public Class SVAFFTextosDTO(Of T As TextoDTO)

    Private _TextosList As List(Of TextoDTO)

    ''' <summary>
    ''' XmlElement on a list property makes XmlSerializer read each repeated element directly into
    ''' one list item, with no wrapping element around the list.
    ''' </summary>
    <XmlElementAttribute("Compuertas_SVAFF", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)
        Get
            Return Me._TextosList
        End Get
        Set
            Me._TextosList = value
        End Set
    End Property
End Class


<XmlRootAttribute("dataroot")> _
Public Class SVAFSTextosDTO(Of T As TextoDTO)

    Private _TextosList As List(Of TextoDTO)

    <XmlElementAttribute("Compuertas_SVAFS", GetType(TextoDTO))>
    Public Property TextosList() As List(Of TextoDTO)
        Get
            Return Me._TextosList
        End Get
        Set
            Me._TextosList = value
        End Set
    End Property
End Class
End Namespace
