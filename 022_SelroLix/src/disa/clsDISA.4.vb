' Computes heating, cooling and sound figures for DISA model rows. Each result is written back
' into the DataRow l, using coefficients from a matched row c and the class's shared temperature,
' flow and density fields. Water-side power is found in one of two ways: at the fixed flow in
' miVw_C or miVw_F, or by stepping the flow upward until the water temperature rise falls to the
' target held in the row. Efficiency fits are clamped, heating power is scaled by a length table,
' and two sound levels are added logarithmically. The 601 lookups return a row only when the
' filter matches exactly one.
Imports SelroLix.dao
Imports Belvovia.Luft.Infrastructure.Constants
Imports System.Linq
Imports SelroLix.calculo


Namespace disa
Partial Public Class clsDISA
    Implements IDISA

#Region "Atributos Globales"

#End Region

#Region "Calor"
    ''' <summary>
    ''' Fills the heating columns of l. The pressure drop and the rounding run only after VW_C has
    ''' been settled, so ApW receives the row with its final flow.
    ''' </summary>
    Private Sub CalorFrio300(ByRef l As DataRow, c As DataRow, ByVal wLimT() As Integer)
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
        Dim VIndu As Double
        ' Induced air beyond the primary flow: with Vls 100 and Indu 3, VIndu is 200.
        VIndu = l("Vls") * (Indu(l, c) - 1)
        If miVw_C <> 0 Then
            ' Written before eBatCalorFrio300 is called, because that function reads Vw_C from
            ' this same row.
            l("VW_C") = miVw_C
            'AGUA
            Dim ebat As Double
            ebat = eBatCalorFrio300(l, c, VIndu)
            l("PotenciaAgua_C") = VIndu * ebat * AireD * (miTw_C - miT2_C) * AireCE

            Dim factor As Double
            ' Cubic in the water flow; its result weights the power-per-length correction on the
            ' next step.
            factor = -3.34815 / 10 ^ 12 * miVw_C ^ 3 + 3.2666 / 10 ^ 9 * (miVw_C ^ 2) - 1.13656 / 10 ^ 6 * miVw_C + 273275 / 10 ^ 9

            ' The power is divided by the effective length (LONGITUD-110)/1000. For LONGITUD 1800
            ' that length is 1.69, so with power 1000 the multiplier is 1 + factor*1000/1.69 -
            ' 0.008.
            l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + factor * 1 * (l("PotenciaAgua_C") / ((l("LONGITUD") - 110) / 1000)) - 0.008)

            ' CalorFrioPotencia300 only holds factors for lengths 900 to 3000 in steps of 300.
            l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia300(l("LONGITUD"), l("PotenciaAgua_C")), 0)

            'SABER CUANDO ES CTE 
            If l("Modelo").ToString.Contains("DISA-W") Then
                ' Applied after rounding, so DISA-W rows can carry a fractional water power.
                l("PotenciaAgua_C") = l("PotenciaAgua_C") * 1.03
            End If

            ' Rise is the power in kW divided by AguaCE * (flow/3600) * AguaD, where the 3600
            ' turns a per-hour flow into per-second.
            l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
        Else
            Dim potdeseada As Double
            ' Read before the loop, because every pass overwrites SaltoTermicoAgua_C with the rise
            ' it just computed.
            potdeseada = l("SaltoTermicoAgua_C")
            Dim ebat As Double
            Dim factor As Double
            ' Runs up to wLimT(1)+1. If no flow meets the target, the row keeps the values from
            ' the last pass.
            For wcur As Integer = wLimT(0) To wLimT(1) + 1
                l("VW_C") = wcur
                ' VW_C was set just above, so the efficiency uses the trial flow.
                ebat = eBatCalorFrio300(l, c, VIndu)
                l("PotenciaAgua_C") = VIndu * ebat * AireD * (miTw_C - miT2_C) * AireCE
                factor = -3.34815 / 10 ^ 12 * wcur ^ 3 + 3.2666 / 10 ^ 9 * (wcur ^ 2) - 1.13656 / 10 ^ 6 * wcur + 273275 / 10 ^ 9

                l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + factor * 1 * (l("PotenciaAgua_C") / ((l("LONGITUD") - 110) / 1000)) - 0.008)
                l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia300(l("LONGITUD"), l("PotenciaAgua_C")), 0)
                If l("Modelo").ToString().Contains("DISA-W") Then
                    l("PotenciaAgua_C") = l("PotenciaAgua_C") * 1.03
                End If
                l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (wcur / 3600) * AguaD)
                ' The first trial flow whose rise is at or below the requested value is kept.
                If l("SaltoTermicoAgua_C") <= potdeseada Then
                    Exit For
                End If
            Next
        End If
        'PERDIDA CARGA AGUA
        l("PerdidaCargaAgua_C") = ApW(l, "C", "C-H")

        ' Only the air power is rounded here; the water power was rounded inside the branch above.
        l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)
        l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")

        l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)
        l("PerdidaCargaAgua_C") = Math.Round(l("PerdidaCargaAgua_C"), 1)
    End Sub


#End Region

#Region "Eficiencias"
    Private Function Indu(ByRef l As DataRow, c As DataRow) As Double
        ' Natural log of miPsTemp, so it must be positive for a finite result.
        Return c("Indu01") * (c("Indu02") * Math.Log(miPsTemp) + c("Indu03"))
    End Function

    Private Function eBatFrio300(l As DataRow, c As DataRow, vBate As Double) As Double
        ' Coefficients are ordered from highest order first, EBAT13 down to EBAT10.
        Dim coefP() As Double = New Double(3) {c("EBAT13"), c("EBAT12"), c("EBAT11"), c("EBAT10")}
        Dim coefL1() As Double = New Double(2) {c("EBAT22"), c("EBAT21"), c("EBAT20")}

        Dim Px As New clsPoli(coefP)
        Dim l1x As New clsPoli(coefL1)

        ' Efficiency is P(v) * Vw_F ^ L1(v), with v = vBate*3.6.
        Dim x As Double = Px.Evaluate(vBate * 3.6) * l("Vw_F") ^ l1x.Evaluate(vBate * 3.6)
        ' Clamped to [0.05, 1]: a raw 1.4 becomes 1, and a raw 0.01 becomes 0.05.
        If x > 1 Then x = 1
        If x < 0.05 Then x = 0.05
        Return x
    End Function

    ''' <summary>
    ''' Same fit and clamp as eBatFrio300, but it reads the heating flow Vw_C.
    ''' </summary>
    Private Function eBatCalorFrio300(l As DataRow, c As DataRow, vBate As Double) As Double
        Dim coefP() As Double = New Double(3) {c("EBAT13"), c("EBAT12"), c("EBAT11"), c("EBAT10")}
        Dim coefL1() As Double = New Double(2) {c("EBAT22"), c("EBAT21"), c("EBAT20")}

        Dim Px As New clsPoli(coefP)
        Dim l1x As New clsPoli(coefL1)

        Dim x As Double = Px.Evaluate(vBate * 3.6) * l("Vw_C") ^ l1x.Evaluate(vBate * 3.6)
        If x > 1 Then x = 1
        If x < 0.05 Then x = 0.05
        Return x
    End Function
#End Region

#Region "Sonido"
    ''' <summary>
    ''' Adds the two levels as energies, not decibels.
    ''' </summary>
    Private Function GetLw1(l As DataRow, c As DataRow) As Double
        Dim longm As Double
        longm = l("Longitud") / 1000
        Dim Lw_C As Double
        Lw_C = GetLWc(l, c)
        Dim Lw_t As Double
        Lw_t = GetLWt(l, c)
        Dim Lw_C_dB As Double
        Lw_C_dB = 10 ^ (Lw_C / 10)
        Dim Lw_t_dB As Double
        ' Length correction of 3 dB per 1.62 m beyond 1.8 m: it is zero at 1800 and adds exactly 3
        ' dB at 3420.
        Lw_t_dB = (Lw_t + ((longm - 1.8) / 1.62) * 3) / 10
        Lw_t_dB = 10 ^ (Lw_t_dB)
        ' Two 50 dB levels combine to about 53 dB.
        Return 10 * Math.Log10(Lw_C_dB + Lw_t_dB)
    End Function

    Private Function GetLWc(l As DataRow, c As DataRow) As Double
        Dim vaire As Double
        vaire = VelocidadAire(l)
        Return c("Lwc01") * Math.Log(vaire) + c("Lwc02")
    End Function
    Private Function GetLWt(l As DataRow, c As DataRow) As Double
        Dim Vas As Double
        Vas = saca1800(l)
        ' (Vls*Vas)/Vls equals Vas for any nonzero Vls.
        Return c("Lwt01") * ((l("Vls") * Vas) / l("Vls")) + c("Lwt02")
    End Function


    Private Function VelocidadAire(l As DataRow) As Double
        Dim numerador As Double
        ' Flow per connection. With Vmh 360, two connections and diameter 200, this gives 180/3600
        ' = 0.05 over an area of 0.0314, so about 1.59.
        numerador = CDbl(l("Vmh")) / l("CONEXIONES")

        Dim radio As Double
        radio = l("Diametro") / 1000 / 2
        Dim Area As Double
        Area = Math.PI * radio ^ 2
        Return numerador / 3600 / Area

    End Function
    Private Function saca1800(l As DataRow) As Double
        Dim lreal As Integer
        lreal = l("Longitud")
        ' Temporarily sets the length to 1800 so that buscaCoe300 returns the 1800 row's nToberas.
        l("Longitud") = 1800
        Dim dato As DataRow
        dato = buscaCoe300(l)
        Dim nToberas As Integer
        nToberas = dato("nToberas")
        ' Restored because l is the caller's row, and later steps read its length.
        l("Longitud") = lreal
        Return 0.03 * nToberas * Math.Sqrt(miPs)
    End Function


    ''' <summary>
    ''' Hashtable keyed by length; for length 1800 and p 1000 it returns 958.
    ''' </summary>
    Private Function CalorFrioPotencia300(l As Integer, p As Double) As Double
        Dim dic As New Hashtable
        dic.Add(900, 0.953)
        dic.Add(1200, 0.955)
        dic.Add(1500, 0.956)
        dic.Add(1800, 0.958)
        dic.Add(2100, 0.96)
        dic.Add(2400, 0.962)
        dic.Add(2700, 0.963)
        dic.Add(3000, 0.964)

        Return p * dic(l)
    End Function
    ''' <summary>
    ''' Same lengths as CalorFrioPotencia300, but with lower factors (0.771 to 0.815).
    ''' </summary>
    Private Function CalorPotencia300(l As Integer, p As Double) As Double
        '900	1200	1500	1800	2100	2400	2700	3000
        Dim dic As New Hashtable
        dic.Add(900, 0.771)
        dic.Add(1200, 0.781)
        dic.Add(1500, 0.786)
        dic.Add(1800, 0.791)
        dic.Add(2100, 0.797)
        dic.Add(2400, 0.805)
        dic.Add(2700, 0.81)
        dic.Add(3000, 0.815)


        Return p * dic(l)
    End Function

#End Region

#Region "Frio 601"
    Private Function buscaCoe601(ByVal linACT As DataRow, Optional tipoUso As String = "FRIO") As DataRow
        Dim nombreModelo As String = "DISA-601"
        Dim sqlSN As String
        ' CONEXIONES is matched against nBocas, and TOBERAS is compared as a string.
        sqlSN = "Modelo ='" & nombreModelo & "' AND USO ='" & tipoUso & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" & " AND LONGITUD =" & linACT("LONGITUD") & " AND nBocas =" & linACT("CONEXIONES") & " AND DIAMETRO =" & linACT("DIAMETRO")

        Dim filForm() As DataRow = Coef601.Tables(1).Select(sqlSN)

        ' Zero matches or several matches both yield Nothing.
        If filForm.Length = 1 Then
            Return filForm(0)
        End If
        Return Nothing
    End Function

    Private Function buscaVel601(ByVal linACT As DataRow, ByVal Techo As String) As DataRow
        Dim sqlSN As String
        sqlSN = "Modelo ='DISA-601' AND TECHO='" & Techo & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" & " AND LONGITUD =" & linACT("LONGITUD")

        ' Filtered by Techo, toberas and length only; usage, connections and diameter are not part
        ' of this filter.
        Dim filForm() As DataRow = Velo601.Tables(1).Select(sqlSN)

        If filForm.Length = 1 Then
            Return filForm(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' PROCESO DE CÁLCULO ALGORITMO DE INCREMENTAL 
    ''' NO PASAR LA VELOCIDAD OPTIMA
    ''' </summary>
    Private Sub Frio601(ByRef l As DataRow, c As DataRow)
        ' Cooling air power; its sign is flipped during the final rounding.
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)


        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
            l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            Dim potdeseada As Double
            ' The target stays in SaltoTermicoAgua_f, because the search writes each rise into
            ' CurrecteOI rather than into the row.
            potdeseada = l("SaltoTermicoAgua_f")
            Dim CurrecteOI As Double
            CurrecteOI = 0
            ' Stops at the first flow whose rise is at or below the target. Otherwise
            ' it runs through 401 and the row keeps the last flow's results.
            For wcur As Integer = 50 To 401
                l("VW_f") = wcur
                l("PotenciaAgua_F") = potencia601(l, c, "FRIO")

                CurrecteOI = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (wcur / 3600) * AguaD)
                If CurrecteOI <= potdeseada Then
                    Exit For
                End If
            Next
        End If


        'PERDIDA CARGA AGUA
        l("PerdidaCargaAgua_f") = ApW(l, "R", "R-HT")


        ' Cooling results are rounded and then negated, so 1234.6 is stored as -1235 and the total
        ' is negative.
        l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
        l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")

        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        l("PerdidaCargaAgua_f") = Math.Round(l("PerdidaCargaAgua_f"), 1)
    End Sub

    ''' <summary>
    ''' Implica dos tubos
    ''' </summary>
    Private Sub Frio2Tubos601(ByRef l As DataRow, c As DataRow)
        ' Follows Frio601, but adds a flow-dependent cubic correction and passes "R-H" instead of
        ' "R-HT" to ApW.
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)
        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
            Dim factor As Double
            factor = -3.40741 / 10 ^ 13 * miVw_F ^ 3 + 4.2333 / 10 ^ 10 * (miVw_F ^ 2) - 3.13278 / 10 ^ 7 * miVw_F + 127948 / 10 ^ 9
            ' The -1 reverses the sign of the correction term compared with CalorFrio300.
            l("PotenciaAgua_F") = l("PotenciaAgua_F") * (1 + factor * -1 * (l("PotenciaAgua_F") / ((l("LONGITUD") - 110) / 1000)) - 0.008)
            l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            Dim potdeseada As Double
            potdeseada = l("SaltoTermicoAgua_f")
            Dim CurrecteOI As Double

            Dim factor As Double
            For wcur As Integer = 50 To 401
                l("VW_f") = wcur
                l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
                factor = -3.40741 / 10 ^ 13 * wcur ^ 3 + 4.2333 / 10 ^ 10 * (wcur ^ 2) - 3.13278 / 10 ^ 7 * wcur + 127948 / 10 ^ 9
                ' The correction is applied at each trial flow before the rise test, so the
                ' stopping flow reflects the corrected power.
                l("PotenciaAgua_F") = l("PotenciaAgua_F") * (1 + factor * -1 * (l("PotenciaAgua_F") / ((l("LONGITUD") - 110) / 1000)) - 0.008)
                CurrecteOI = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (wcur / 3600) * AguaD)
                If CurrecteOI <= potdeseada Then
                    Exit For
                End If
            Next
        End If 'miVw_F <> 0 Then
        l("PerdidaCargaAgua_f") = ApW(l, "R", "R-H")

        l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
        l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")

        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        l("PerdidaCargaAgua_f") = Math.Round(l("PerdidaCargaAgua_f"), 1)
    End Sub

#End Region

End Class
End Namespace
