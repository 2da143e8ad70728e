' One text entry as mapped from XML: four string properties, Idioma, Var, Opc and Texto, each
' bound by XmlElement to a child element of the same name.
Namespace Textos.DTOs
Public Class TextoDTO

    Private _Idioma As String

    Private _Var As String

    Private _Opc As String

    Private _Texto As String


    ''' <summary>
    ''' The element names are given explicitly, so renaming a property does not change which XML
    ''' element it reads.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Idioma")>
    Public Property Idioma As String
        Get
            Return Me._Idioma
        End Get
        Set(value As String)
            Me._Idioma = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Var")>
    Public Property Var As String
        Get
            Return Me._Var
        End Get
        Set(value As String)
            Me._Var = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Opc")>
    Public Property Opc As String
        Get
            Return Me._Opc
        End Get
        Set
            Me._Opc = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Texto")>
    Public Property Texto As String
        Get
            Return Me._Texto
        End Get
        Set
            Me._Texto = value
        End Set
    End Property
End Class


End Namespace
