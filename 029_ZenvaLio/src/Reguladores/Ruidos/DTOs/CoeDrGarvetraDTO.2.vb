' XML-serializable records for noise coefficients: a generic wrapper holding a list, and one
' record per model whose fields map to XML attributes. The wrapper keeps the list as an
' IEnumerable for code and exposes an array twin for XmlSerializer, which cannot serialize
' interface-typed members. Reads materialize the sequence, and writes store the array as the
' enumerable.
Imports System.Linq
Imports System.Xml.Serialization

Namespace Reguladores.Ruidos.DTOs
<Serializable()>
Public Class CoesDrGarvetraDTO(Of TValue)

    <XmlIgnore()>
    Public Property CoesDrGarvetraList As IEnumerable(Of TValue)

    <XmlElement("CoesDrGarvetraList")>
    Public Property CoesDrGarvetraListItems As TValue()
        Get
            ' Each read calls ToArray, so every read builds a new array; a Nothing list yields
            ' Nothing rather than an empty array.
            Return If(CoesDrGarvetraList Is Nothing, Nothing, CoesDrGarvetraList.ToArray())
        End Get
        Set(value As TValue())
            ' The array itself becomes the enumerable, so later changes to that array show through
            ' CoesDrGarvetraList.
            CoesDrGarvetraList = value
        End Set
    End Property

End Class

<Serializable()>
Public Class CoeDrGarvetraDTO

    ''' <summary>
    ''' Every field maps to an XML attribute, so each record is a single element whose attributes
    ''' carry ID, MODELO and the coefficients.
    ''' </summary>
    <XmlAttribute()>
    Public Property ID As Integer

    <XmlAttribute()>
    Public Property MODELO As String

    ''' <summary>
    ''' The CARCASA and DS groups each hold one value per band from 63 to 8000, matching the eight
    ''' bands RuidosService.Lw computes.
    ''' </summary>
    <XmlAttribute()>
    Public Property CARCASA63 As Double

    <XmlAttribute()>
    Public Property CARCASA125 As Double

    <XmlAttribute()>
    Public Property CARCASA250 As Double

    <XmlAttribute()>
    Public Property CARCASA500 As Double

    <XmlAttribute()>
    Public Property CARCASA1000 As Double

    <XmlAttribute()>
    Public Property CARCASA2000 As Double

    <XmlAttribute()>
    Public Property CARCASA4000 As Double

    <XmlAttribute()>
    Public Property CARCASA8000 As Double

    <XmlAttribute()>
    Public Property DS63 As Double

    <XmlAttribute()>
    Public Property DS125 As Double

    <XmlAttribute()>
    Public Property DS250 As Double

    <XmlAttribute()>
    Public Property DS500 As Double

    <XmlAttribute()>
    Public Property DS1000 As Double

    <XmlAttribute()>
    Public Property DS2000 As Double

    <XmlAttribute()>
    Public Property DS4000 As Double

    <XmlAttribute()>
    Public Property DS8000 As Double

    ''' <summary>
    ''' RuidosService.Lw uses K0 to K5 as polynomial coefficients in its per-band correction, and V0
    ''' to V3 for its overall level.
    ''' </summary>
    <XmlAttribute()>
    Public Property K0 As Double

    <XmlAttribute()>
    Public Property K1 As Double

    <XmlAttribute()>
    Public Property K2 As Double

    <XmlAttribute()>
    Public Property K3 As Double

    <XmlAttribute()>
    Public Property K4 As Double

    <XmlAttribute()>
    Public Property K5 As Double

    <XmlAttribute()>
    Public Property V0 As Double

    <XmlAttribute()>
    Public Property V1 As Double

    <XmlAttribute()>
    Public Property V2 As Double

    <XmlAttribute()>
    Public Property V3 As Double

End Class
End Namespace
