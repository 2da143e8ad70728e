' Deserializes a dataroot XML document into RuidoPianoDTO rows, one for each
' tbl_Reguladores_ruidos_PIANO element, and fills each property from the child element whose name
' matches exactly, including the one-letter p and v.
Imports System.Xml.Serialization

Namespace Reguladores.RuidosPIANO
<XmlRoot("dataroot")>
Public Class RuidosPianoDTO (Of T As RuidoPianoDTO)
    <XmlElement("tbl_Reguladores_ruidos_PIANO",
                 GetType(RuidoPianoDTO))>
    Public Property RuidosPianoList() As List(Of RuidoPianoDTO)


End Class

Public Class RuidoPianoDTO

    <XmlElement("NW")>
    Public Property NW As Integer

    <XmlElement("AIRE")>
    Public Property AIRE As String

    <XmlElement("RUIDO")>
    Public Property RUIDO As String

    <XmlElement("p")>
    Public Property p As Integer

    ''' <summary>
    ''' v is the only Double here, so only it accepts fractional text. The Integer fields make
    ''' deserialization throw on text such as 2.5 or on an empty element.
    ''' </summary>
    <XmlElement("v")>
    Public Property v As Double

    <XmlElement("O63")>
    Public Property O63 As Integer

    <XmlElement("O125")>
    Public Property O125 As Integer

    <XmlElement("O250")>
    Public Property O250 As Integer

    <XmlElement("O500")>
    Public Property O500 As Integer

    <XmlElement("O1000")>
    Public Property O1000 As Integer

    <XmlElement("O2000")>
    Public Property O2000 As Integer

    <XmlElement("O4000")>
    Public Property O4000 As Integer

    <XmlElement("O8000")>
    Public Property O8000 As Integer

    <XmlElement("LWA")>
    Public Property LWA As Integer

End Class
End Namespace
