' Computes sound power levels in eight octave bands from 63 Hz to 8000 Hz for a chosen model,
' using per-model coefficient records. The constructor deserializes all records from an XML
' resource into _Coes, and setting Modelo copies the matching record into _K. A caller then sets
' Vs, Apt and Area, calls Lw and reads Lws, which normally holds three rows: ST, AB and DS. Lw
' depends on _K, so Modelo must be assigned after the coefficients are loaded and before Lw runs.
' revisaLwa then floors every band at zero.
Imports System.IO
Imports QuaviLia.Clapetas.Ruidos.DTOs
Imports QuaviLia.Clapetas.Ruidos.XMLServices

Public Class RuidosService
    Implements IRuidosService

    ''' <summary>
    ''' Holds every coefficient record read from the XML, and each ChargeCoes call replaces it
    ''' wholesale.
    ''' </summary>
    Protected _Coes As IEnumerable(Of CoeDrGarvetraDTO)
    ''' <summary>
    ''' Holds the record for the current model as chosen by ChargeK, or Nothing when no record
    ''' matched, which sends Lw into its catch branch.
    ''' </summary>
    Protected _K As CoeDrGarvetraDTO
    ''' <summary>
    ''' The resource loader is created in the constructor and read only by ChargeCoes.
    ''' </summary>
    Protected _XMLService As IXMLService

    Property Modelo As String Implements IRuidosService.Modelo
        Get
            Return _Modelo
        End Get
        Set(ByVal value As String)
            _Modelo = value
            ' Each assignment repeats the lookup, so it only finds a record once _Coes is loaded,
            ' which the constructor guarantees for instances built with New.
            ChargeK(_Modelo)
        End Set
    End Property

    Protected _Modelo As String

    Property Area As Double Implements IRuidosService.Area
        Get
            Return _Area
        End Get
        Set(ByVal value As Double)
            ' Area, Vs and Apt are stored without checks and reach the Lw formulas unchanged.
            _Area = value
        End Set
    End Property

    Private _Area As Double

    Property Vs As Double Implements IRuidosService.Vs
        Get
            Return _Vs
        End Get
        Set(ByVal value As Double)
            _Vs = value
        End Set
    End Property

    Private _Vs As Double

    Property Apt As Double Implements IRuidosService.Apt
        Get
            Return _Apt
        End Get
        Set(ByVal value As Double)
            _Apt = value
        End Set
    End Property

    Private _Apt As Double

    Property Lws As List(Of LwaDTO) Implements IRuidosService.Lws
        Get
            Return _Lws
        End Get
        Set(ByVal value As List(Of LwaDTO))
            _Lws = value
        End Set
    End Property

    Private _Lws As List(Of LwaDTO)

    Public Sub New()
        _XMLService = New XMLService()
        ' Loads the coefficients before any property can be set, so the Modelo setter always has a
        ' list to search.
        ChargeCoes("QuaviLia.CoeficientesRuidoDrGarvetra.xml")
    End Sub

    Public Sub ChargeCoes(CoesXMLFile As String)

        ' Disposing the reader at End Using also closes the resource stream it wraps.
        Using stream As StreamReader = New StreamReader(_XMLService.loadXML(CoesXMLFile))

            Dim mySerializer As New System.Xml.Serialization.XmlSerializer(GetType(CoesDrGarvetraDTO(Of CoeDrGarvetraDTO)))
            Dim MyObject As CoesDrGarvetraDTO(Of CoeDrGarvetraDTO) = CType(mySerializer.Deserialize(stream), CoesDrGarvetraDTO(Of CoeDrGarvetraDTO))
            ' Only the list is replaced here, so _K keeps the record chosen earlier until Modelo
            ' is assigned again.
            _Coes = MyObject.CoesDrGarvetraList

        End Using

    End Sub

    Public Sub ChargeK(modelo As String)

        ' String Equals is an exact, case-sensitive match; with duplicate MODELO values the first
        ' record in file order wins, and no match leaves _K as Nothing.
        _K = _Coes.Where(Function(x) x.MODELO.Equals(modelo)).FirstOrDefault

    End Sub

    Sub Lw() Implements IRuidosService.Lw
        ' Any exception, including one caused by _K being Nothing, lands in the catch branch,
        ' which leaves a single all-zero ST row, so readers of Lws must not assume three rows.
        Try
            Dim Delta_Pt As Double
            Dim lp As Double
            Dim lwmMore As Double
            Dim NrMore As Double
            Dim kos As Double

            Dim lwa63 As Double
            Dim lwa125 As Double
            Dim lwa250 As Double
            Dim lwa500 As Double
            Dim lwa1000 As Double
            Dim lwa2000 As Double
            Dim lwa4000 As Double
            Dim lwa8000 As Double

            Dim lwaCarc_ST_63 As Double
            Dim lwaCarc_ST_125 As Double
            Dim lwaCarc_ST_250 As Double
            Dim lwaCarc_ST_500 As Double
            Dim lwaCarc_ST_1000 As Double
            Dim lwaCarc_ST_2000 As Double
            Dim lwaCarc_ST_4000 As Double
            Dim lwaCarc_ST_8000 As Double

            Dim lwaCarc_ST_A_63 As Double
            Dim lwaCarc_ST_A_125 As Double
            Dim lwaCarc_ST_A_250 As Double
            Dim lwaCarc_ST_A_500 As Double
            Dim lwaCarc_ST_A_1000 As Double
            Dim lwaCarc_ST_A_2000 As Double
            Dim lwaCarc_ST_A_4000 As Double
            Dim lwaCarc_ST_A_8000 As Double

            Dim lwaDS_63 As Double
            Dim lwaDS_125 As Double
            Dim lwaDS_250 As Double
            Dim lwaDS_500 As Double
            Dim lwaDS_1000 As Double
            Dim lwaDS_2000 As Double
            Dim lwaDS_4000 As Double
            Dim lwaDS_8000 As Double

            '*************************************************************************
            '* Berechnung des Schallleistungspegels Lwa
            '*************************************************************************
            Delta_Pt = (2.0 * Apt) / (1.2 * Vs ^ 2.0)

            ' Delta_Pt on the line above is 2·Apt/(1.2·Vs²); for example, Apt 60 and Vs 10 give
            ' 120/120 = 1.0, so the second term here uses Log10(2) ≈ 0.301. lp is a linear fit in
            ' the logs of Vs, Delta_Pt+1 and Area plus the offset V0. Because these are Double
            ' operations, bad inputs yield infinities or NaN rather than exceptions.
            lp = _K.V1 * Math.Log10(Vs) + _K.V2 * Math.Log10(Delta_Pt + 1.0) + _K.V3 * Math.Log10(Area) + _K.V0

            '1)Schallleistungspegel Aufbau Lwa ("ST"/Strömungsgeräusch) in Anlehnung an ISO5136/5136

            lwmMore = 1.0 / (Vs * Delta_Pt ^ 0.3)
            ' lwmMore on the line above is 1/(Vs·Delta_Pt^0.3); with Vs 10 and Delta_Pt 1 it is
            ' 0.1, so at 63 Hz the polynomial argument is Log10(6.3) ≈ 0.799.
            NrMore = 63.0

            ' kos is a fifth-degree polynomial in x = Log10(lwmMore·NrMore) with coefficients K0
            ' to K5. Each band below repeats it with its own NrMore, and the negated result
            ' becomes that band's relative offset.
            kos = _K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0
            lwa63 = -1.0 * kos 'K63"

            NrMore = 125.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa125 = -1.0 * kos 'K125"

            NrMore = 250.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa250 = -1.0 * kos 'K250"

            NrMore = 500.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa500 = -1.0 * kos 'K500"

            NrMore = 1000.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa1000 = -1.0 * kos 'K1000"

            NrMore = 2000.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa2000 = -1.0 * kos 'K2000"

            NrMore = 4000.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa4000 = -1.0 * kos 'K4000"

            NrMore = 8000.0
            kos = (_K.K0 + _K.K1 * Math.Log10(lwmMore * NrMore) + _K.K2 * Math.Log10(lwmMore * NrMore) ^ 2.0 + _K.K3 * Math.Log10(lwmMore * NrMore) ^ 3.0 + _K.K4 * Math.Log10(lwmMore * NrMore) ^ 4.0 + _K.K5 * Math.Log10(lwmMore * NrMore) ^ 5.0)
            lwa8000 = -1.0 * kos 'K8000"

            ' This is minus the energy sum of the eight offsets. Adding it to every band rescales
            ' the offsets so their energy sum is exactly 0 dB, which makes the eight ST levels add
            ' up energetically to lp.
            Dim Summenformel As Double = -10.0 * Math.Log10(10.0 ^ (lwa63 / 10.0) + 10.0 ^ (lwa125 / 10.0) + 10.0 ^ (lwa250 / 10.0) + 10.0 ^ (lwa500 / 10.0) + 10.0 ^ (lwa1000 / 10.0) + 10.0 ^ (lwa2000 / 10.0) + 10.0 ^ (lwa4000 / 10.0) + 10.0 ^ (lwa8000 / 10.0))

            ' Each ST band is lp plus its rescaled offset. If all eight offsets were equal, every
            ' band would sit 10·Log10(8) ≈ 9.03 dB below lp.
            lwaCarc_ST_63 = lp + lwa63 + Summenformel 'LwaCrAcOUS_K63
            lwaCarc_ST_125 = lp + lwa125 + Summenformel 'LwaCrAcOUS_K125
            lwaCarc_ST_250 = lp + lwa250 + Summenformel 'LwaCrAcOUS_K250
            lwaCarc_ST_500 = lp + lwa500 + Summenformel 'LwaCrAcOUS_K500
            lwaCarc_ST_1000 = lp + lwa1000 + Summenformel 'LwaCrAcOUS_K1000
            lwaCarc_ST_2000 = lp + lwa2000 + Summenformel 'LwaCrAcOUS_K2000
            lwaCarc_ST_4000 = lp + lwa4000 + Summenformel 'LwaCrAcOUS_K4000
            lwaCarc_ST_8000 = lp + lwa8000 + Summenformel 'LwaCrAcOUS_K8000

            '**********************************************************************************************************
            '* Warmluft-Schwingtür
            '***************************************************
            lwaCarc_ST_A_63 = (lwaCarc_ST_63 + 10.0 * Math.Log10(Area) - _K.CARCASA63) * (0.9)
            ' AB bands take the ST band, add 10·Log10(Area), subtract that band's CARCASA value
            ' and scale the result by 0.9; an Area of 0.25, for instance, adds about -6.02 dB
            ' before scaling.
            lwaCarc_ST_A_125 = (lwaCarc_ST_125 + 10.0 * Math.Log10(Area) - _K.CARCASA125) * (0.9)
            lwaCarc_ST_A_250 = (lwaCarc_ST_250 + 10.0 * Math.Log10(Area) - _K.CARCASA250) * (0.9)
            lwaCarc_ST_A_500 = (lwaCarc_ST_500 + 10.0 * Math.Log10(Area) - _K.CARCASA500) * (0.9)
            lwaCarc_ST_A_1000 = (lwaCarc_ST_1000 + 10.0 * Math.Log10(Area) - _K.CARCASA1000) * (0.9)
            lwaCarc_ST_A_2000 = (lwaCarc_ST_2000 + 10.0 * Math.Log10(Area) - _K.CARCASA2000) * (0.9)
            lwaCarc_ST_A_4000 = (lwaCarc_ST_4000 + 10.0 * Math.Log10(Area) - _K.CARCASA4000) * (0.9)
            lwaCarc_ST_A_8000 = (lwaCarc_ST_8000 + 10.0 * Math.Log10(Area) - _K.CARCASA8000) * (0.9)
            '**********************************************************************************************************
            '* Schallleistungspegel Ausblasplatte DLm ("DS")
            '***************************************************

            lwaDS_63 = ((lwaCarc_ST_A_63 / (0.9)) - _K.DS63) * (0.8)
            ' Dividing by 0.9 cancels the AB scaling, so each DS band is (ST + 10·Log10(Area) −
            ' CARCASA − DS)·0.8 at its frequency. DS is derived from AB, so these steps must
            ' follow the AB block.
            lwaDS_125 = ((lwaCarc_ST_A_125 / (0.9)) - _K.DS125) * (0.8)
            lwaDS_250 = ((lwaCarc_ST_A_250 / (0.9)) - _K.DS250) * (0.8)
            lwaDS_500 = ((lwaCarc_ST_A_500 / (0.9)) - _K.DS500) * (0.8)
            lwaDS_1000 = ((lwaCarc_ST_A_1000 / (0.9)) - _K.DS1000) * (0.8)
            lwaDS_2000 = ((lwaCarc_ST_A_2000 / (0.9)) - _K.DS2000) * (0.8)
            lwaDS_4000 = ((lwaCarc_ST_A_4000 / (0.9)) - _K.DS4000) * (0.8)
            lwaDS_8000 = ((lwaCarc_ST_A_8000 / (0.9)) - _K.DS8000) * (0.8)

            ' Lws receives a new list rather than being updated in place, so a reference a caller
            ' kept to the previous list or its rows does not see the new values.
            Lws = New List(Of LwaDTO) From {New LwaDTO With {.Id = "ST", .F63 = lwaCarc_ST_63, .F125 = lwaCarc_ST_125, .F250 = lwaCarc_ST_250, .F500 = lwaCarc_ST_500, .F1000 = lwaCarc_ST_1000, .F2000 = lwaCarc_ST_2000, .F4000 = lwaCarc_ST_4000, .F8000 = lwaCarc_ST_8000},
                                            New LwaDTO With {.Id = "AB", .F63 = lwaCarc_ST_A_63, .F125 = lwaCarc_ST_A_125, .F250 = lwaCarc_ST_A_250, .F500 = lwaCarc_ST_A_500, .F1000 = lwaCarc_ST_A_1000, .F2000 = lwaCarc_ST_A_2000, .F4000 = lwaCarc_ST_A_4000, .F8000 = lwaCarc_ST_A_8000},
                                            New LwaDTO With {.Id = "DS", .F63 = lwaDS_63, .F125 = lwaDS_125, .F250 = lwaDS_250, .F500 = lwaDS_500, .F1000 = lwaDS_1000, .F2000 = lwaDS_2000, .F4000 = lwaDS_4000, .F8000 = lwaDS_8000}}
            ' Flooring runs after all three rows are built, so DS is computed from the unfloored
            ' AB values.
            revisaLwa()
        Catch ex As Exception
            ' The fallback row is never passed through revisaLwa, and the AB and DS rows are
            ' absent.
            Lws = New List(Of LwaDTO) From {New LwaDTO With {.Id = "ST", .F63 = 0, .F125 = 0, .F250 = 0, .F500 = 0, .F1000 = 0, .F2000 = 0, .F4000 = 0, .F8000 = 0}}
        End Try
    End Sub

    ''' <summary>
    ''' This method reads Lws directly, so calling it before any Lw run has assigned the list throws
    ''' on Nothing.
    ''' </summary>
    Public Sub revisaLwa()
        For Each lwa As LwaDTO In Lws
            ' NaN fails the > 0 test, so NaN results, such as those from a Vs of zero, also become
            ' 0, while positive levels pass through unchanged.
            lwa.F63 = If(lwa.F63 > 0, lwa.F63, 0)
            lwa.F125 = If(lwa.F125 > 0, lwa.F125, 0)
            lwa.F250 = If(lwa.F250 > 0, lwa.F250, 0)
            lwa.F500 = If(lwa.F500 > 0, lwa.F500, 0)
            lwa.F1000 = If(lwa.F1000 > 0, lwa.F1000, 0)
            lwa.F2000 = If(lwa.F2000 > 0, lwa.F2000, 0)
            lwa.F4000 = If(lwa.F4000 > 0, lwa.F4000, 0)
            lwa.F8000 = If(lwa.F8000 > 0, lwa.F8000, 0)
        Next
    End Sub

End Class
