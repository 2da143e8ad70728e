' Defines XmlSerializer shapes for text lookups. TextoDTO is one entry of language, variable,
' option and text, and each of the five root classes reads a dataroot document whose entries are
' repeated elements named after one family: Audix, ADSA, ADSC, ADSX or ADSXW.
Imports System.Xml.Serialization

Namespace Textos.DTOs
  Public Class TextoDTO
    <XmlElement("Idioma")>
    Public Property Idioma As String
    <XmlElement("Var")>
    Public Property Var As String
    <XmlElement("Opc")>
    Public Property Opc As String
    <XmlElement("Texto")>
    Public Property Texto As String
  End Class

  <XmlRoot("dataroot")>
  Public Class AudixTextosDTO(Of T As TextoDTO)

    ''' <summary>
    ''' Applied to a list, this puts the entries directly under dataroot with no wrapping element.
    ''' </summary>
    <XmlElement("Audix", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)

  End Class

  <XmlRoot("dataroot")>
  Public Class ADSATextosDTO(Of T As TextoDTO)

    <XmlElement("ADSA", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)

  End Class

  <XmlRoot("dataroot")>
  Public Class ADSCTextosDTO(Of T As TextoDTO)

    <XmlElement("ADSC", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)

  End Class

  <XmlRoot("dataroot")>
  Public Class ADSXTextosDTO(Of T As TextoDTO)

    <XmlElement("ADSX", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)

  End Class

  <XmlRoot("dataroot")>
  Public Class ADSXWTextosDTO(Of T As TextoDTO)

    <XmlElement("ADSXW", GetType(TextoDTO))>
    Public Property TextosList As List(Of TextoDTO)

  End Class
End Namespace
