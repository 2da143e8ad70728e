' Maps XML documents with a dataroot root element onto lists of TextoDTO records. The four classes
' differ only in the name of their repeated child elements, so an XmlSerializer built for one
' class fills its list only from children with that name. Each instance holds its own list, and
' the classes share no state.
Imports System.Xml.Serialization

Namespace Filtros.Textos.DTOs


    <XmlRootAttribute("dataroot")>
    Public Class FDAVTextosDTO(Of T As TextoDTO)
        Private _TextosList As List(Of TextoDTO)


        ''' <summary>
        ''' There is no wrapper element, so each list item is written as its own Filtros_FDAV
        ''' element directly under dataroot; for example, three items become three sibling elements.
        ''' </summary>
        <Xml.Serialization.XmlElementAttribute("Filtros_FDAV", GetType(TextoDTO))>
        Property TextosList() As List(Of TextoDTO)
            Get
                Return _TextosList
            End Get
            Set(value As List(Of TextoDTO))
                _TextosList = value
            End Set
        End Property

    End Class

    <XmlRootAttribute("dataroot")>
    Public Class FDBBTextosDTO(Of T As TextoDTO)
        Private _TextosList As List(Of TextoDTO)


        <Xml.Serialization.XmlElementAttribute("Filtros_FDBB", GetType(TextoDTO))>
        Property TextosList() As List(Of TextoDTO)
            Get
                Return _TextosList
            End Get
            Set(value As List(Of TextoDTO))
                _TextosList = value
            End Set
        End Property

    End Class


    <XmlRootAttribute("dataroot")>
    Public Class FDQJTextosDTO(Of T As TextoDTO)
        Private _TextosList As List(Of TextoDTO)


        ''' <summary>
        ''' Only the element name differs from the other classes: items here appear as Filtros_FDQJ.
        ''' </summary>
        <XmlElementAttribute("Filtros_FDQJ", GetType(TextoDTO))>
        Property TextosList() As List(Of TextoDTO)
            Get
                Return _TextosList
            End Get
            Set(value As List(Of TextoDTO))
                _TextosList = value
            End Set
        End Property

    End Class

    <XmlRootAttribute("dataroot")>
    Public Class FILTextosDTO(Of T As TextoDTO)
        Private _TextosList As List(Of TextoDTO)


        ''' <summary>
        ''' Child elements with names other than Filtros_FIL are not mapped into this list.
        ''' </summary>
        <XmlElementAttribute("Filtros_FIL", GetType(TextoDTO))>
        Property TextosList() As List(Of TextoDTO)
            Get
                Return _TextosList
            End Get
            Set(value As List(Of TextoDTO))
                _TextosList = value
            End Set
        End Property

    End Class

End Namespace
