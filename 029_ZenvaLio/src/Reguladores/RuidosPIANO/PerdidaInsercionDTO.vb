' Reads an XML document whose root is dataroot into a list of rows: XmlSerializer turns each
' tbl_Reguladores_perdidasinsercion_PIANO element into one PerdidaInsercionDTO and fills each
' property from the child element with the same exact name.
Imports System.Xml.Serialization

Namespace Reguladores.RuidosPIANO
<XmlRoot("dataroot")>
Public Class PerdidasInsercionDTO (Of T As PerdidaInsercionDTO)
    ''' <summary>
    ''' There is no XmlArray wrapper, so the rows sit directly under dataroot and each repeated
    ''' element becomes one list entry in document order.
    ''' </summary>
    <XmlElement("tbl_Reguladores_perdidasinsercion_PIANO",
                GetType(PerdidaInsercionDTO))>
    Public Property PerdidasInsercionPianoList() As List(Of PerdidaInsercionDTO)


End Class

Public Class PerdidaInsercionDTO

    <XmlElement("NW")>
    Public Property NW As Integer

    <XmlElement("AIRE")>
    Public Property AIRE As String

    <XmlElement("EJECUCION")>
    Public Property EJECUCION As String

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
