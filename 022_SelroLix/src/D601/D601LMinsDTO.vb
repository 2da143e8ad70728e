' Maps an XML document with a dataroot root whose repeated D601_LMIN children deserialize into
' D601LminDTO rows of five strings and an integer LMIN.
Imports System.Xml.Serialization

Namespace D601
<XmlRoot("dataroot")>
Public Class D601LminsDTO(Of T As D601LminDTO)
    ''' <summary>
    ''' Because XmlElement is placed on the list, each D601_LMIN element sits directly under
    ''' dataroot with no wrapping element.
    ''' </summary>
    <XmlElement("D601_LMIN", GetType(D601LminDTO))>
    Public Property D601LminList As List(Of D601LminDTO)
End Class

Public Class D601LminDTO
    <XmlElement("NL")>
    Public Property NL As String
    <XmlElement("Tobera")>
    Public Property Tobera As String
    <XmlElement("Instalacion")>
    Public Property Instalacion As String
    <XmlElement("Remate")>
    Public Property Remate As String
    <XmlElement("Ejecucion")>
    Public Property Ejecucion As String
    <XmlElement("LMIN")>
    Public Property LMIN As Integer
End Class
End Namespace
