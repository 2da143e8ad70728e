' Holds four strings that XmlSerializer reads and writes as child elements, each named exactly
' like its property.
Imports System.Xml.Serialization

Namespace CNVA.DTOs
    Public Class CNVATextoDTO
        <XmlElement("Idioma")>
        Public Property Idioma As String

        <XmlElement("Var")>
        Public Property Var As String

        <XmlElement("Opc")>
        Public Property Opc As String

        <XmlElement("Texto")>
        Public Property Texto As String
    End Class
End Namespace
