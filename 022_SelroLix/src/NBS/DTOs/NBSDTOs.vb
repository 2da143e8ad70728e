' Maps an XML document with a "dataroot" root element to typed objects through XmlSerializer. One
' root class holds repeated water-flow rows, each read into a flat record of model, battery, use,
' speed and flow values. A second root class holds repeated curve rows of a type defined
' elsewhere.
Imports System.Xml.Serialization

Namespace NBS.DTOs


    <XmlRoot("dataroot")>
    Public Class NBSCaudalesAguaDTO(Of T As NBSCaudalAguaDTO)

        Private _NBSCaudalesAguaList As List(Of NBSCaudalAguaDTO)
        ''' <summary>
        ''' Because XmlElement is applied to a list, each item is read or written as a repeated
        ''' "tbl_NBS_CaudalAgua" sibling directly under the root, with no wrapping element around
        ''' the collection.
        ''' </summary>
        <XmlElement("tbl_NBS_CaudalAgua", GetType(NBSCaudalAguaDTO))>
        Public Property NBSCaudalesAguaList() As List(Of NBSCaudalAguaDTO)
            Get
                Return _NBSCaudalesAguaList
            End Get
            Set(ByVal value As List(Of NBSCaudalAguaDTO))
                _NBSCaudalesAguaList = value
            End Set
        End Property
        Public Sub New()

        End Sub
    End Class

    ''' <summary>
    ''' Child element names are matched exactly. Integer and double elements must hold XML-format
    ''' numbers, otherwise deserialization fails.
    ''' </summary>
    Public Class NBSCaudalAguaDTO
        <XmlElement("MODELO")>
        Public Property Modelo() As String
        <XmlElement("NW")>
        Public Property Nw() As Integer
        <XmlElement("BATERIA")>
        Public Property Bateria() As String
        <XmlElement("USO")>
        Public Property Uso() As String
        <XmlElement("VELOCIDAD")>
        Public Property Velocidad() As Double
        <XmlElement("VWS")>
        Public Property VwS() As Double
        <XmlElement("VWMIN")>
        Public Property VwMin() As Double
        <XmlElement("VWMAX")>
        Public Property VWMax() As Double
        Public Sub New()

        End Sub
    End Class

    <XmlRoot("dataroot")>
    Public Class NBSCurvasDTO(Of T As NBSCurvaDTO)

        Private _NBSDatosCurvasList As List(Of NBSCurvaDTO)
        ''' <summary>
        ''' Same repeated-sibling layout as the water-flow list, here using "tbl_NBS_Curvas"
        ''' elements.
        ''' </summary>
        <XmlElement("tbl_NBS_Curvas", GetType(NBSCurvaDTO))>
        Public Property NBSDatosCurvasList() As List(Of NBSCurvaDTO)
            Get
                Return _NBSDatosCurvasList
            End Get
            Set(ByVal value As List(Of NBSCurvaDTO))
                _NBSDatosCurvasList = value
            End Set
        End Property

        Public Sub New()

        End Sub
    End Class

End Namespace
