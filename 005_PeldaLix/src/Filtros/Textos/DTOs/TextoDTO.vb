' Holds one text record read from XML, with Idioma, Var, Opc and Texto each mapped to a child
' element of the same name. The properties only store and return strings without checks, so an
' element absent from the XML leaves its property Nothing after deserialization, and the root DTO
' classes collect these records in their lists.
Imports System
Imports System.Xml.Serialization

Namespace Filtros.Textos.DTOs
    Public Class TextoDTO
        Private _Idioma As String
        <XmlElement("Idioma")> Public Property Idioma() As String
            Get
                Return _Idioma
            End Get
            Set(ByVal value As String)
                _Idioma = value
            End Set
        End Property

        Private _Var As String
        <XmlElement("Var")> Public Property Var() As String
            Get
                Return _Var
            End Get
            Set(ByVal value As String)
                _Var = value
            End Set
        End Property

        Private _Opc As String
        <XmlElement("Opc")> Public Property Opc() As String
            Get
                Return _Opc
            End Get
            Set(ByVal value As String)
                _Opc = value
            End Set
        End Property

        Private _Texto As String
        <XmlElement("Texto")> Public Property Texto() As String
            Get
                Return _Texto
            End Get
            Set(ByVal value As String)
                _Texto = value
            End Set
        End Property

    End Class

End Namespace
