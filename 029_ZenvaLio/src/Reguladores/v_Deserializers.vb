' Maps XML exports whose root is dataroot onto lists of model rows through XmlSerializer. Each
' wrapper class binds one table-named repeated element to a list of its row DTO. The row DTO's
' public properties receive the child element values. Deserializing a document with one of these
' wrapper types yields every matching row in document order.
Imports System.Xml
Imports System.Xml.Serialization

Namespace Reguladores

    ' Define a class to deserialize the XML into
    <XmlRoot("dataroot")>
    Public Class ModelosExcepcionesVRAQDeserializerDTO(Of T As ModelosExcepcionesVRAQDTO)
        ''' <summary>
        ''' Only repeated elements with exactly this name under dataroot become items, and the
        ''' serializer skips elements with other names.
        ''' </summary>
        <XmlElement("tbl_Reguladores_Excepciones_VRAQ", GetType(ModelosExcepcionesVRAQDTO))>
        Public Property ModelosExcepciones As List(Of ModelosExcepcionesVRAQDTO)
    End Class

    ''' <summary>
    ''' With no attributes, each property binds to a child element of the same case-sensitive name,
    ''' and a missing element leaves the default value.
    ''' </summary>
    Public Class ModelosExcepcionesVRAQDTO
        Public Property MODELO As String
        Public Property MOTOR As String
        Public Property TIPO As String
        Public Property B As Integer
        Public Property H As Integer
        Public Property AREA As Double

    End Class

    ' Define a class to deserialize the XML into
    <XmlRoot("dataroot")>
    Public Class ModelosVAQSDeserializerDTO(Of T As ModelosVAQSDTO)
        <XmlElement("tbl_Reguladores_Modelos_VAQS", GetType(ModelosVAQSDTO))>
        Public Property Modelos As List(Of ModelosVAQSDTO)
    End Class

    Public Class ModelosVAQSDTO
        Public Property MODELO As String
        Public Property H As Integer
        Public Property B As Integer
        ''' <summary>
        ''' Decimal here and Double in ModelosExcepcionesVRAQDTO both parse in XML invariant format,
        ''' so values need a dot separator.
        ''' </summary>
        Public Property AREA As Decimal
        Public Property KF As Integer
        Public Property REGLER As Integer

    End Class

    ' Define a class to deserialize the XML into
    <XmlRoot("dataroot")>
    Public Class ModelosVRAQDeserializerDTO(Of T As ModelosVRAQDTO)
        <XmlElement("tbl_Reguladores_Modelos_VRAQ", GetType(ModelosVRAQDTO))>
        Public Property Modelos As List(Of ModelosVRAQDTO)
    End Class

    ''' <summary>
    ''' Differs from ModelosVAQSDTO only in having REGLER_H and REGLER_J instead of REGLER.
    ''' </summary>
    Public Class ModelosVRAQDTO
        Public Property MODELO As String
        Public Property H As Integer
        Public Property B As Integer
        Public Property AREA As Decimal
        Public Property KF As Integer
        Public Property REGLER_H As Integer
        Public Property REGLER_J As Integer

    End Class

End Namespace
