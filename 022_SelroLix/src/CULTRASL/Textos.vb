' Maps an XML document rooted at dataroot, through XmlSerializer attributes, into a list of text
' entries, each holding Idioma, Var, Opc and Texto strings.
Imports System.Xml.Serialization

Namespace CULTRASL
<XmlRoot(ElementName:="dataroot")>
Public Class CULTRASLTextosDTO(Of T As CULTRASLTextoDTO)

    ''' <summary>
    ''' Repeated AireAgua_CULTRASL elements directly under the root fill this list in document
    ''' order, with no wrapper element.
    ''' </summary>
    <XmlElement(ElementName:="AireAgua_CULTRASL", Type:=GetType(CULTRASLTextoDTO))>
    Public Property CULTRASLTextosList As List(Of CULTRASLTextoDTO)

End Class

Public Class CULTRASLTextoDTO
    ''' <summary>
    ''' XmlSerializer matches element names case-sensitively, and a missing child element leaves the
    ''' property Nothing.
    ''' </summary>
    <XmlElement(ElementName:="Idioma")>
    Public Property Idioma As String

    <XmlElement(ElementName:="Var")>
    Public Property Var As String

    <XmlElement(ElementName:="Opc")>
    Public Property Opc As String

    <XmlElement(ElementName:="Texto")>
    Public Property Texto As String

End Class

End Namespace
