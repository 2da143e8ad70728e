' Describes the dataroot XML layout so XmlSerializer can map each table element to one
' PerdidaInsercionVasDTO, which VASRuidosService then searches.
Imports System.Xml.Serialization
Namespace Reguladores.RuidosVAS
    <XmlRoot("dataroot")>
    Public Class PerdidasInsercionVasDTO(Of T As PerdidaInsercionVasDTO)
        ''' <summary>
        ''' Each repeated tbl_Reguladores_perdidasinsercion_VAS element becomes one list item, and
        ''' the serializer ignores other element names.
        ''' </summary>
        <XmlElement("tbl_Reguladores_perdidasinsercion_VAS", GetType(PerdidaInsercionVasDTO))>
        Public Property PerdidasInsercionVasList As List(Of PerdidaInsercionVasDTO)
    End Class
    Public Class PerdidaInsercionVasDTO

        ''' <summary>
        ''' NW, AIRE and EJECUCION together form the key that buscaPerdidaInsercion matches exactly,
        ''' using ordinal, case-sensitive string comparison.
        ''' </summary>
        <XmlElement("NW")>
        Public Property NW As Integer
        <XmlElement("AIRE")>
        Public Property AIRE As String
        <XmlElement("EJECUCION")>
        Public Property EJECUCION As String
        ''' <summary>
        ''' The IL values are integers, so element text that is not an integer makes deserialization
        ''' throw.
        ''' </summary>
        <XmlElement("IL63")>
        Public Property IL63 As Integer
        <XmlElement("IL125")>
        Public Property IL125 As Integer
        <XmlElement("IL250")>
        Public Property IL250 As Integer
        <XmlElement("IL500")>
        Public Property IL500 As Integer
        <XmlElement("IL1000")>
        Public Property IL1000 As Integer
        <XmlElement("IL2000")>
        Public Property IL2000 As Integer
        <XmlElement("IL4000")>
        Public Property IL4000 As Integer
        <XmlElement("IL8000")>
        Public Property IL8000 As Integer

    End Class

End Namespace
