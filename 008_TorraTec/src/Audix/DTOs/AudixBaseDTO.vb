' Plain property classes carry Audix data, and three wrapper classes let XmlSerializer read XML
' tables into lists of row objects. Each wrapper expects a root element named dataroot, or
' Deserialize throws, and its list gathers every repeated table element under that root, one row
' object per element. The row's child elements fill the properties named in their XmlElement
' attributes. AudixBaseDTO and its empty subclass AudixDTO carry no XML attributes, so if
' serialized their elements take the property names. No class holds behaviour or shared state;
' values arrive only through property setters.
Imports System.Xml.Serialization

Namespace Audix.DTOs

    ''' <summary>
    ''' Holds every field of one Audix record as an auto-property with no validation: unset strings
    ''' stay Nothing and numbers stay zero.
    ''' </summary>
    Public Class AudixBaseDTO

#Region "Properties"
        Public Property TIPO As String
        Public Property DIFUSOR As String
        Public Property VIAS As String
        Public Property CODIGO_GRID As String
        Public Property AIRE As String
        Public Property COMPUERTA As String
        Public Property L As Integer
        Public Property H As Integer
        Public Property Vstutzen As Double
        Public Property VZU As Integer
        Public Property VAB As Integer
        Public Property APTZU As Integer
        Public Property APTAB As Integer
        Public Property RW As Integer
        Public Property LWA As Integer
        Public Property LWAZU As Integer
        Public Property LWAAB As Integer
        ''' <summary>
        ''' The AT, STR, STRZU and STRAB groups each repeat the same eight F-values from 63 to 8000,
        ''' and each STR group is followed by a matching LWA-prefixed member, so keep all four
        ''' groups in step when adding or removing a value.
        ''' </summary>
        Public Property F63AT As Integer
        Public Property F125AT As Integer
        Public Property F250AT As Integer
        Public Property F500AT As Integer
        Public Property F1000AT As Integer
        Public Property F2000AT As Integer
        Public Property F4000AT As Integer
        Public Property F8000AT As Integer
        Public Property F63STR As Integer
        Public Property F125STR As Integer
        Public Property F250STR As Integer
        Public Property F500STR As Integer
        Public Property F1000STR As Integer
        Public Property F2000STR As Integer
        Public Property F4000STR As Integer
        Public Property F8000STR As Integer
        Public Property LWASTR As Integer
        Public Property F63STRZU As Integer
        Public Property F125STRZU As Integer
        Public Property F250STRZU As Integer
        Public Property F500STRZU As Integer
        Public Property F1000STRZU As Integer
        Public Property F2000STRZU As Integer
        Public Property F4000STRZU As Integer
        Public Property F8000STRZU As Integer
        Public Property LWASTRZU As Integer
        Public Property F63STRAB As Integer
        Public Property F125STRAB As Integer
        Public Property F250STRAB As Integer
        Public Property F500STRAB As Integer
        Public Property F1000STRAB As Integer
        Public Property F2000STRAB As Integer
        Public Property F4000STRAB As Integer
        Public Property F8000STRAB As Integer
        Public Property LWASTRAB As Integer
        ''' <summary>
        ''' PRECIO is Double, so adding prices can show binary rounding, such as 0.1 + 0.2 giving
        ''' 0.30000000000000004.
        ''' </summary>
        Public Property PRECIO As Double
        Public Property PG As Integer
        Public Property DLLVERSION As String
        Public Property CODIGO As String
        Public Property TEXTO As String
        Public Property CODIGO_DIFUSOR As String
        Public Property TEXTO_DIFUSOR As String
        Public Property DC_TEXTO As String

#End Region

    End Class

#Region "DTO"
    '#####################################################################################################
    Public Class AudixDTO
        Inherits AudixBaseDTO


    End Class
#End Region

#Region "Accesos a BD XML Tablas"
    '#####################################################################################################
    ' Acceso BD XML - AudixTLs
    <XmlRoot(ElementName:="dataroot")>
    Public Class AudixTLsDTO(Of T As AudixTLDTO)

#Region "Properties"
        ''' <summary>
        ''' GetType(AudixTLDTO) tells XmlSerializer that each tbl_AUDIX_TLs element under dataroot
        ''' becomes one AudixTLDTO, so three such elements give a list of three rows in document
        ''' order.
        ''' </summary>
        <XmlElement("tbl_AUDIX_TLs", GetType(AudixTLDTO))>
        Public Property AudixTLsList As List(Of AudixTLDTO)

#End Region
    End Class

    '#####################################################################################################
    ' Acceso BD XML - AudixTL
    Public Class AudixTLDTO

#Region "Properties"
        ''' <summary>
        ''' Integer properties are parsed with XmlConvert, so text such as 12.5 or an empty element
        ''' makes Deserialize throw InvalidOperationException instead of rounding, while a missing
        ''' element leaves zero.
        ''' </summary>
        <XmlElement("L")>
        Public Property L As Integer
        <XmlElement("H")>
        Public Property H As Integer
        ''' <summary>
        ''' Double values are read without regard to culture: 0.25 parses as a quarter on any
        ''' machine, while 0,25 fails.
        ''' </summary>
        <XmlElement("F63")>
        Public Property F63 As Double
        <XmlElement("F125")>
        Public Property F125 As Double
        <XmlElement("F250")>
        Public Property F250 As Double
        <XmlElement("F500")>
        Public Property F500 As Double
        <XmlElement("F1000")>
        Public Property F1000 As Double
        <XmlElement("F2000")>
        Public Property F2000 As Double
        <XmlElement("F4000")>
        Public Property F4000 As Double
        <XmlElement("F8000")>
        Public Property F8000 As Double

#End Region

    End Class

    '#####################################################################################################
    ' Acceso BD XML - AudixCoes
    <XmlRoot(ElementName:="dataroot")>
    Public Class AudixCoesDTO(Of T As AudixCoeDTO)

#Region "Properties"
        ''' <summary>
        ''' This follows the same pattern as the TLs wrapper, with each tbl_AUDIX_Coes element
        ''' becoming one AudixCoeDTO.
        ''' </summary>
        <XmlElement("tbl_AUDIX_Coes", GetType(AudixCoeDTO))>
        Public Property AudixCoesList As List(Of AudixCoeDTO)

#End Region
    End Class

    '#####################################################################################################
    ' Acceso BD XML - AudixCoe
    Public Class AudixCoeDTO

#Region "Properties"
        ''' <summary>
        ''' The text columns stay String, so a missing element leaves Nothing, and code that
        ''' compares them must allow for that.
        ''' </summary>
        <XmlElement("DIFUSOR")>
        Public Property DIFUSOR As String
        <XmlElement("NDIFUSOR")>
        Public Property NDIFUSOR As String
        <XmlElement("VIAS")>
        Public Property VIAS As String
        <XmlElement("AIRE")>
        Public Property AIRE As String
        <XmlElement("DK")>
        Public Property DK As String
        ''' <summary>
        ''' A1, B1, B2 and CW use the same culture-invariant Double parsing as the F-values of
        ''' AudixTLDTO.
        ''' </summary>
        <XmlElement("A1")>
        Public Property A1 As Double
        <XmlElement("B1")>
        Public Property B1 As Double
        <XmlElement("B2")>
        Public Property B2 As Double
        <XmlElement("CW")>
        Public Property CW As Double

#End Region

    End Class

    '#####################################################################################################
    ' Acceso BD XML - AudixRuidos
    <XmlRoot(ElementName:="dataroot")>
    Public Class AudixRuidosDTO(Of T As AudixRuidoDTO)

#Region "Properties"
        ''' <summary>
        ''' Each tbl_AUDIX_Ruidos element becomes one AudixRuidoDTO, kept in document order.
        ''' </summary>
        <XmlElement("tbl_AUDIX_Ruidos", GetType(AudixRuidoDTO))>
        Public Property AudixRuidosList As List(Of AudixRuidoDTO)

#End Region
    End Class

#End Region

End Namespace
