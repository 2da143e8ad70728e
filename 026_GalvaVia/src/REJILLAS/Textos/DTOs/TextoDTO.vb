' Holds one text record for XmlSerializer, with four string properties that each map to a child
' element of the same name.
Namespace REJILLAS.Textos.DTOs
Public Class TextoDTO

    ''' <summary>
    ''' These fields stay Nothing until a setter runs or a matching element is deserialized, because
    ''' no default values are assigned.
    ''' </summary>
    Private _Idioma As String
    Private _Var As String
    Private _Opc As String
    Private _Texto As String

    ''' <summary>
    ''' The element name is set explicitly, so renaming the property keeps the mapping, but an
    ''' element with a different name is skipped on read.
    ''' </summary>
    <Xml.Serialization.XmlElement("Idioma")>
    Public Property Idioma() As String
        Get
            Return _Idioma
        End Get
        Set(ByVal Value As String)
            _Idioma = Value
        End Set
    End Property

    <Xml.Serialization.XmlElement("Var")>
    Public Property Var() As String
        Get
            Return _Var
        End Get
        Set(ByVal Value As String)
            _Var = Value
        End Set
    End Property

    <Xml.Serialization.XmlElement("Opc")>
    Public Property Opc() As String
        Get
            Return _Opc
        End Get
        Set(ByVal Value As String)
            _Opc = Value
        End Set
    End Property

    <Xml.Serialization.XmlElement("Texto")>
    Public Property Texto() As String
        Get
            Return _Texto
        End Get
        Set(ByVal Value As String)
            _Texto = Value
        End Set
    End Property

End Class
End Namespace
