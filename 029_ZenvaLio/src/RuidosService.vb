' Computes per-band noise power spectra for a regulator model from a coefficient table loaded from
' XML. The constructor loads every coefficient record once through an XML service. Setting Modelo
' selects the matching record into _K, so Modelo must be set before Lw runs. Lw derives an overall
' level from Vs, Apt and Area, spreads it over eight bands from 63 to 8000 using a polynomial
' correction, and writes three spectra (ST, AB, DS) into Lws, which revisaLwa then clamps to
' non-negative values.
Imports System.IO
Imports System.Math
Imports System.Xml.Serialization
Imports BELVOVIA.Calculators.Extensions.Extensions
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Ruidos.DTOs

Public Class RuidosService
    Implements IRuidosService

#Region "Properties"
    ''' <summary>
    ''' Full coefficient table filled by ChargeCoes; ChargeK searches it again on every Modelo
    ''' change.
    ''' </summary>
    Protected _Coes As IEnumerable(Of CoeDrGarvetraDTO)
    ''' <summary>
    ''' Coefficients for the current model. This is Nothing until Modelo is set, and also when no
    ''' record matches, in which case Lw throws on its first _K access.
    ''' </summary>
    Protected _K As CoeDrGarvetraDTO
    Protected _XMLService As IXMLService
    Protected _Modelo As String
    Public Property Modelo As String Implements IRuidosService.Modelo
        Get
            Return _Modelo
        End Get
        Set(value As String)
            _Modelo = value
            ' Each assignment re-runs the lookup, so _K always follows the latest model; the
            ' constructor has already loaded _Coes by then.
            ChargeK(_Modelo)
        End Set
    End Property

    Dim _Area As Double
    Public Property Area As Double Implements IRuidosService.Area
        Get
            Return _Area
        End Get
        Set(value As Double)
            _Area = value
        End Set
    End Property

    Dim _Diametro As Double
    Public Property Diametro As Double Implements IRuidosService.Diametro
        Get
            Return _Diametro
        End Get
        Set(value As Double)
            _Diametro = value
        End Set
    End Property

    Dim _Longitud As Double
    Public Property Longitud As Double Implements IRuidosService.Longitud
        Get
            Return _Longitud
        End Get
        Set(value As Double)
            _Longitud = value
        End Set
    End Property

    Dim _Vs As Double
    Public Property Vs As Double Implements IRuidosService.Vs
        Get
            Return _Vs
        End Get
        Set(value As Double)
            _Vs = value
        End Set
    End Property

    Dim _Apt As Integer
    Public Property Apt As Integer Implements IRuidosService.Apt
        Get
            Return _Apt
        End Get
        Set(value As Integer)
            _Apt = value
        End Set
    End Property

    Dim _Lws As List(Of LwaDTO)
    Public Property Lws As List(Of LwaDTO) Implements IRuidosService.Lws
        Get
            Return _Lws
        End Get
        Set(value As List(Of LwaDTO))
            _Lws = value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New()
        _XMLService = New XMLService()
        ' Loading during construction lets Modelo be set immediately on a new instance.
        ChargeCoes("ZenvaLio.CoeficientesRuidoDrGarvetra.xml")
    End Sub
#End Region

#Region "Methods"
    Public Sub ChargeCoes(ByVal CoesXMLFile As String)
        Using oStreamReader As New StreamReader(_XMLService.loadXML(CoesXMLFile))
            Dim oXMLSerializer As New XmlSerializer(GetType(CoesDrGarvetraDTO(Of CoeDrGarvetraDTO)))
            ' Only the enumerable side of the wrapper is kept; its array setter stored the
            ' deserialized items there.
            _Coes = CType(oXMLSerializer.Deserialize(oStreamReader), CoesDrGarvetraDTO(Of CoeDrGarvetraDTO)).CoesDrGarvetraList
        End Using
    End Sub
    Public Sub ChargeK(ByVal modelo As String)
        ' The match is exact and case-sensitive, and the first record wins if several share a
        ' MODELO. A record whose MODELO is Nothing makes Equals throw.
        _K = _Coes.Where(Function(x) x.MODELO.Equals(modelo)).FirstOrDefault
    End Sub

#End Region

#Region "Sacando los niveles de ruido"
    Sub Lw() Implements IRuidosService.Lw
        ' Models whose name is a substring of "VAQS,VRAQ" use Area directly. Any other model uses
        ' pi times Diametro times Longitud over 1,000,000; for example, 200 and 500 give about
        ' 0.314. Because Contains is a substring test, a model named VRA also takes the first
        ' branch.
        Dim Areamm2 As Double = If("VAQS,VRAQ".Contains(_Modelo), Area, (PI * Diametro * Longitud) / 1000000)
        ' n is 2·Apt over 1.2·Vs²; for Vs 5 and Apt 60, n = 120 / 30 = 4. A Vs of zero divides by
        ' zero.
        Dim n As Double = 2 * Apt / (1.2 * Vs ^ 2)
        ' The overall level uses the Area property, not Areamm2, for every model; an Area of zero
        ' makes the log negative infinity.
        Dim Lwa As Double = _K.V1 * Log10(Vs) + _K.V2 * Log10(n + 1) + _K.V3 * Log10(Area) + _K.V0
        ' k scales each band frequency before the polynomial; for Vs 5 and n 4, 4^0.3 ≈ 1.516, so
        ' k ≈ 0.132.
        Dim k As Double = 1 / (Vs * n ^ 0.3)
        ' Each band value is the negated fifth-degree polynomial in log10(k·f) with K0 to K5,
        ' where f is the band frequency. The ^ operator binds tighter than *, so each power
        ' applies to the log alone.
        Dim DS63 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 63) + _K.K2 * Log10(k * 63) ^ 2 + _K.K3 * Log10(k * 63) ^ 3 + _K.K4 * Log10(k * 63) ^ 4 + _K.K5 * Log10(k * 63) ^ 5)
        Dim DS125 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 125) + _K.K2 * Log10(k * 125) ^ 2 + _K.K3 * Log10(k * 125) ^ 3 + _K.K4 * Log10(k * 125) ^ 4 + _K.K5 * Log10(k * 125) ^ 5)
        Dim DS250 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 250) + _K.K2 * Log10(k * 250) ^ 2 + _K.K3 * Log10(k * 250) ^ 3 + _K.K4 * Log10(k * 250) ^ 4 + _K.K5 * Log10(k * 250) ^ 5)
        Dim DS500 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 500) + _K.K2 * Log10(k * 500) ^ 2 + _K.K3 * Log10(k * 500) ^ 3 + _K.K4 * Log10(k * 500) ^ 4 + _K.K5 * Log10(k * 500) ^ 5)
        Dim DS1000 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 1000) + _K.K2 * Log10(k * 1000) ^ 2 + _K.K3 * Log10(k * 1000) ^ 3 + _K.K4 * Log10(k * 1000) ^ 4 + _K.K5 * Log10(k * 1000) ^ 5)
        Dim DS2000 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 2000) + _K.K2 * Log10(k * 2000) ^ 2 + _K.K3 * Log10(k * 2000) ^ 3 + _K.K4 * Log10(k * 2000) ^ 4 + _K.K5 * Log10(k * 2000) ^ 5)
        Dim DS4000 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 4000) + _K.K2 * Log10(k * 4000) ^ 2 + _K.K3 * Log10(k * 4000) ^ 3 + _K.K4 * Log10(k * 4000) ^ 4 + _K.K5 * Log10(k * 4000) ^ 5)
        Dim DS8000 As Double = -1 * (_K.K0 + _K.K1 * Log10(k * 8000) + _K.K2 * Log10(k * 8000) ^ 2 + _K.K3 * Log10(k * 8000) ^ 3 + _K.K4 * Log10(k * 8000) ^ 4 + _K.K5 * Log10(k * 8000) ^ 5)

        ' Corr is minus the decibel sum of the eight band offsets, so Lwa plus each offset plus
        ' Corr recombines exactly to Lwa. If all offsets were 0, Corr would be -10·log10(8) ≈
        ' -9.03.
        Dim Corr As Double = -10 * Log10(10 ^ (DS63 / 10) + 10 ^ (DS125 / 10) + 10 ^ (DS250 / 10) + 10 ^ (DS500 / 10) + 10 ^ (DS1000 / 10) + 10 ^ (DS2000 / 10) + 10 ^ (DS4000 / 10) + 10 ^ (DS8000 / 10))

        Dim ST63 As Double = Lwa + DS63 + Corr
        Dim ST125 As Double = Lwa + DS125 + Corr
        Dim ST250 As Double = Lwa + DS250 + Corr
        Dim ST500 As Double = Lwa + DS500 + Corr
        Dim ST1000 As Double = Lwa + DS1000 + Corr
        Dim ST2000 As Double = Lwa + DS2000 + Corr
        Dim ST4000 As Double = Lwa + DS4000 + Corr
        Dim ST8000 As Double = Lwa + DS8000 + Corr

        ' Each ST band is shifted by 10·log10(Areamm2/Area), which is zero in the VAQS/VRAQ branch
        ' because the two areas are equal. The band's CARCASA coefficient is then subtracted and
        ' the result scaled by 0.9.
        Dim AB63 As Double = (ST63 + 10 * Log10(Areamm2 / Area) - _K.CARCASA63) * 0.9
        Dim AB125 As Double = (ST125 + 10 * Log10(Areamm2 / Area) - _K.CARCASA125) * 0.9
        Dim AB250 As Double = (ST250 + 10 * Log10(Areamm2 / Area) - _K.CARCASA250) * 0.9
        Dim AB500 As Double = (ST500 + 10 * Log10(Areamm2 / Area) - _K.CARCASA500) * 0.9
        Dim AB1000 As Double = (ST1000 + 10 * Log10(Areamm2 / Area) - _K.CARCASA1000) * 0.9
        Dim AB2000 As Double = (ST2000 + 10 * Log10(Areamm2 / Area) - _K.CARCASA2000) * 0.9
        Dim AB4000 As Double = (ST4000 + 10 * Log10(Areamm2 / Area) - _K.CARCASA4000) * 0.9
        Dim AB8000 As Double = (ST8000 + 10 * Log10(Areamm2 / Area) - _K.CARCASA8000) * 0.9

        ' Dividing by 0.9 undoes the AB scaling before the band's DS coefficient is subtracted and
        ' 0.8 applied; for example, AB 45 gives (50 − coefficient) · 0.8.
        Dim tp63 As Double = (AB63 / 0.9 - _K.DS63) * 0.8
        Dim tp125 As Double = (AB125 / 0.9 - _K.DS125) * 0.8
        Dim tp250 As Double = (AB250 / 0.9 - _K.DS250) * 0.8
        Dim tp500 As Double = (AB500 / 0.9 - _K.DS500) * 0.8
        Dim tp1000 As Double = (AB1000 / 0.9 - _K.DS1000) * 0.8
        Dim tp2000 As Double = (AB2000 / 0.9 - _K.DS2000) * 0.8
        Dim tp4000 As Double = (AB4000 / 0.9 - _K.DS4000) * 0.8
        Dim tp8000 As Double = (AB8000 / 0.9 - _K.DS8000) * 0.8

        ' Replaces Lws with a new list in the order ST, AB, DS, each entry carrying all eight
        ' bands.
        Lws = New List(Of Global.ZenvaLio.Reguladores.Ruidos.DTOs.LwaDTO) From {
            New Global.ZenvaLio.Reguladores.Ruidos.DTOs.LwaDTO With {.Id = "ST", .F63 = ST63, .F125 = ST125, .F250 = ST250, .F500 = ST500, .F1000 = ST1000, .F2000 = ST2000, .F4000 = ST4000, .F8000 = ST8000},
            New Global.ZenvaLio.Reguladores.Ruidos.DTOs.LwaDTO With {.Id = "AB", .F63 = AB63, .F125 = AB125, .F250 = AB250, .F500 = AB500, .F1000 = AB1000, .F2000 = AB2000, .F4000 = AB4000, .F8000 = AB8000},
            New Global.ZenvaLio.Reguladores.Ruidos.DTOs.LwaDTO With {.Id = "DS", .F63 = tp63, .F125 = tp125, .F250 = tp250, .F500 = tp500, .F1000 = tp1000, .F2000 = tp2000, .F4000 = tp4000, .F8000 = tp8000}
        }
        ' Clamping runs only after all three spectra are built, so AB and DS derive from the
        ' unclamped ST values.
        revisaLwa()
    End Sub


    ''' <summary>
    ''' Each band that is not above zero, NaN included, is overwritten with 0 in place on the stored
    ''' DTOs.
    ''' </summary>
    Sub revisaLwa()
        For Each l In Lws
            l.F63 = If(l.F63 > 0, l.F63, 0)
            l.F125 = If(l.F125 > 0, l.F125, 0)
            l.F250 = If(l.F250 > 0, l.F250, 0)
            l.F500 = If(l.F500 > 0, l.F500, 0)
            l.F1000 = If(l.F1000 > 0, l.F1000, 0)
            l.F2000 = If(l.F2000 > 0, l.F2000, 0)
            l.F4000 = If(l.F4000 > 0, l.F4000, 0)
            l.F8000 = If(l.F8000 > 0, l.F8000, 0)
        Next
    End Sub

#End Region

End Class
