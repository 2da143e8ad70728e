' Maps an XML document rooted at dataroot, whose rows are repeated tbl_Rejillas_Impulsion_DBBRR
' elements, onto objects through System.Xml.Serialization. The outer class holds the rows as a
' list, and each row carries a TIPO string and five Double columns bound to elements of the same
' name.
Imports System.Xml.Serialization

Namespace REJILLAS.DTOs
<XmlRoot("dataroot")>
Public Class CoesDBBRRImpulsionDTO(Of T As CoeDBBRRImpulsionDTO)

    Private _CoesDBBRRImpulsionList As List(Of CoeDBBRRImpulsionDTO)
    ''' <summary>
    ''' XmlElement on a list puts each row as a sibling element directly under dataroot, with no
    ''' wrapping element; the field stays Nothing until it is set or filled by deserialization.
    ''' </summary>
    <XmlElement(GetType(CoeDBBRRImpulsionDTO), ElementName:="tbl_Rejillas_Impulsion_DBBRR")>
    Public Property CoesDBBRRImpulsionList As List(Of CoeDBBRRImpulsionDTO)
        Get
            Return _CoesDBBRRImpulsionList
        End Get
        Set(value As List(Of CoeDBBRRImpulsionDTO))
            _CoesDBBRRImpulsionList = value
        End Set
    End Property
End Class
Public Class CoeDBBRRImpulsionDTO

    Private _TIPO As String
    <XmlElement(ElementName:="TIPO")>
    Public Property TIPO As String
        Get
            Return _TIPO
        End Get
        Set(value As String)
            _TIPO = value
        End Set
    End Property

    ''' <summary>
    ''' Doubles are read with XML number rules, so decimals use a period, a missing element leaves
    ''' 0, and an empty or non-numeric element makes deserialization throw.
    ''' </summary>
    Private _RANURAS As Double
    <XmlElement(ElementName:="RANURAS")>
    Public Property RANURAS As Double
        Get
            Return _RANURAS
        End Get
        Set(value As Double)
            _RANURAS = value
        End Set
    End Property

    Private _E As Double
    <XmlElement(ElementName:="E")>
    Public Property E As Double
        Get
            Return _E
        End Get
        Set(value As Double)
            _E = value
        End Set
    End Property

    Private _B As Double
    <XmlElement(ElementName:="B")>
    Public Property B As Double
        Get
            Return _B
        End Get
        Set(value As Double)
            _B = value
        End Set
    End Property

    Private _V As Double
    <XmlElement(ElementName:="V")>
    Public Property V As Double
        Get
            Return _V
        End Get
        Set(value As Double)
            _V = value
        End Set
    End Property

    Private _K As Double
    <XmlElement(ElementName:="K")>
    Public Property K As Double
        Get
            Return _K
        End Get
        Set(value As Double)
            _K = value
        End Set
    End Property

End Class
End Namespace
