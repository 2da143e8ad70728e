' Serves as the target of XmlSerializer for one curve record; XmlElement binds each property to an
' upper-case element name, and the match is case-sensitive, so a renamed element leaves its
' property at the default of 0, 0.0 or Nothing.
Imports System.Xml.Serialization

Namespace NBS.DTOs
Public Class NBSCurvaDTO
    <XmlElement("MODELO")>
    Public Property Modelo As String
    ''' <summary>
    ''' The element text must be a whole number, because the serializer parses it as Integer.
    ''' </summary>
    <XmlElement("NW")>
    Public Property Nw As Integer
    <XmlElement("BATERIA")>
    Public Property Bateria As String
    <XmlElement("FILTRO")>
    Public Property Filtro As String
    ''' <summary>
    ''' Doubles are read and written culture-invariantly, with a decimal point, whatever the thread
    ''' culture is.
    ''' </summary>
    <XmlElement("VELOCIDAD")>
    Public Property Velocidad As Double
    <XmlElement("MP4")>
    Public Property Mp4 As Double
    <XmlElement("MP3")>
    Public Property Mp3 As Double
    <XmlElement("MP2")>
    Public Property Mp2 As Double
    <XmlElement("MP1")>
    Public Property Mp1 As Double
    <XmlElement("MP0")>
    Public Property Mp0 As Double
    <XmlElement("MW3")>
    Public Property Mw3 As Double
    <XmlElement("MW2")>
    Public Property Mw2 As Double
    <XmlElement("MW1")>
    Public Property Mw1 As Double
    <XmlElement("MW0")>
    Public Property Mw0 As Double
    <XmlElement("VLMIN")>
    Public Property VlMin As Double
    <XmlElement("VLMAX")>
    Public Property VlMax As Double
    <XmlElement("PSMIN")>
    Public Property PsMin As Double
    <XmlElement("PSMAX")>
    Public Property PsMax As Double
    <XmlElement("VLMUMAX")>
    Public Property VlMUMax As Double
    <XmlElement("PSMUMAX")>
    Public Property PsMUMax As Double
End Class
End Namespace
