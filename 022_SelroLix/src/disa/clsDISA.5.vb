' Computes heating and cooling outputs for DISA units into a result row l, using a coefficient row
' c: air power, water power, total power, water temperature rise and water pressure drop. Each
' routine first takes air power from air flow and the set air temperature difference. It then
' either evaluates water power at a given water flow, or steps an integer water flow upward until
' the computed rise falls to the target already stored in the row. The 601 water power comes from
' potencia601. buscaCoeH and buscaVelH pick the single matching coefficient or velocity row for an
' H unit.
Imports System.Math
Imports Belvovia.Calculators.Extensions
Imports Belvovia.Luft.Infrastructure.StringExtensions

Namespace disa
Partial Public Class clsDISA
    Implements IDISA

#Region "Codigo Coeficiente"

#Region "Codigo 601"

    ''' <summary>
    ''' Heating with correction. Water power is adjusted by a cubic in flow and a length term, then
    ''' scaled by CalorFrioPotencia601. wLimT(0) and wLimT(1) bound the flow search, which runs one
    ''' step past wLimT(1); if no flow meets the target, the row keeps the values from that last
    ''' step.
    ''' </summary>
    Private Sub CalorFrio601(ByRef l As DataRow, c As DataRow, wLimT As Integer())
        l("PotenciaAire_C") = (l("Vls") * AireD) * (miT1_C - miT2_C)

        ' With a fixed flow, VW_C is written first because potencia601 reads the flow from the
        ' row, not from miVw_C.
        If miVw_C <> Nothing Then
            l("VW_C") = miVw_C
            l("PotenciaAgua_C") = potencia601(l, c, "CALOR")
            Dim z As Double = -0.000000000000340741 * (miVw_C ^ 3) + 0.000000000423330 * (miVw_C ^ 2) - 0.000000313278 * miVw_C + 0.000127948
            ' z is a cubic in flow and is multiplied by power divided by (LONGITUD - 110) / 1000,
            ' then 0.008 is subtracted; for example, LONGITUD 1210 gives a divisor of 1.1.
            l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + z * (1 * ((l("PotenciaAgua_C")) / ((l("LONGITUD") - 110) / 1000))) - 0.008)


            ' The length is converted to Integer so it matches the Integer keys of the factor
            ' table, and CInt rounds the power to a whole number before scaling.
            l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia601(CInt(CDbl(l("LONGITUD"))), CInt(l("PotenciaAgua_C"))), 0)



            ' Rise = power in kW / (AguaCE × flow per second × AguaD), and the flow is per hour,
            ' hence /3600. For example, 3600 W at flow 360 gives 3.6 / (AguaCE × 0.1 × AguaD).
            l("SaltoTermicoAgua_C") = Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
        Else
            ' The target rise is saved in dtotcal before the loop overwrites SaltoTermicoAgua_C on
            ' every step.
            Dim dtotcal As Double = l("SaltoTermicoAgua_C"), dtotact As Double = 0
            For x As Integer = wLimT(0) To wLimT(1) + 1
                l("VW_C") = x
                l("PotenciaAgua_C") = potencia601(l, c, "CALOR")

                Dim z As Double = -0.000000000000340741 * (x ^ 3) + 0.000000000423330 * (x ^ 2) - 0.000000313278 * x + 0.000127948
                l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + z * (1 * ((l("PotenciaAgua_C")) / ((l("LONGITUD") - 110) / 1000))) - 0.008)


                l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia601(CInt(CDbl(l("LONGITUD"))), CInt(l("PotenciaAgua_C"))), 0)


                l("SaltoTermicoAgua_C") = Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (x / 3600) * AguaD)
                dtotact = Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (x / 3600) * AguaD)
                If dtotact <= dtotcal Then
                    ' The first flow whose rise is at or below the target is taken. Flows that
                    ' overshoot the target never stop the search.
                    Exit For
                End If
            Next
        End If

        ' By this point VW_C holds the final flow, either the fixed one or the last one tried in
        ' the search, and ApW receives that row.
        l("PerdidaCargaAgua_C") = ApW(l, "C", "C-H")
        l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)
        ' Adds the rounded air power to the water power, which was already rounded at the
        ' length-scaling step.
        l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)
        l("PerdidaCargaAgua_C") = Math.Round(l("PerdidaCargaAgua_C"), 1)
    End Sub

    ''' <summary>
    ''' Heating without the flow correction or length factor, with a search range of 40 to 241 and
    ''' pressure-drop argument "C-HT". In fixed mode it does not write VW_C, so potencia601 uses the
    ''' flow the row already holds.
    ''' </summary>
    Private Sub Calor601(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_C") = (l("Vls") * AireD) * (miT1_C - miT2_C)

        If miVw_C <> Nothing Then


            l("PotenciaAgua_C") = potencia601(l, c, "CALOR")

            l("SaltoTermicoAgua_c") = Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
        Else
            Dim dtotcal As Double = l("SaltoTermicoAgua_C"), dtotact As Double = 0
            For x As Integer = 40 To 241
                l("VW_C") = x
                l("PotenciaAgua_C") = potencia601(l, c, "CALOR")
                dtotact = Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (x / 3600) * AguaD)
                If dtotact <= dtotcal Then
                    Exit For
                End If
            Next
        End If


        l("PerdidaCargaAgua_c") = ApW(l, "C", "C-HT")

        l("PotenciaAire_c") = Math.Round(l("PotenciaAire_c"), 0)
        l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
        l("PotenciaTotal_c") = l("PotenciaAire_c") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_c") = Math.Round(l("SaltoTermicoAgua_c"), 1)
        l("PerdidaCargaAgua_c") = Math.Round(l("PerdidaCargaAgua_c"), 1)
    End Sub

    ''' <summary>
    ''' uso "FRIO" selects the cooling columns Vw_F, T2_F and Tw_F, and any other value selects the
    ''' heating ones.
    ''' </summary>
    Private Function potencia601(l As DataRow, c As DataRow, uso As String) As Double
        Dim vls As Double = l("Vls")
        Dim x As Double = If(uso = "FRIO", l("Vw_F"), l("Vw_C"))
        Dim y, z As Double
        y = If(uso = "FRIO", l("T2_F"), l("T2_C"))
        z = If(uso = "FRIO", l("Tw_F"), l("Tw_C"))

        Dim g4, g3, g2, g1, g0 As Double
        ' Each g value is a cubic in air flow Vls with coefficients from c, and the five g values
        ' become the coefficients of a quartic in water flow.
        g4 = (c("G403") * (vls ^ 3)) + (c("G402") * (vls ^ 2)) + (c("G401") * vls) + c("G400")
        g3 = (c("G303") * (vls ^ 3)) + (c("G302") * (vls ^ 2)) + (c("G301") * vls) + c("G300")
        g2 = (c("G203") * (vls ^ 3)) + (c("G202") * (vls ^ 2)) + (c("G201") * vls) + c("G200")
        g1 = (c("G103") * (vls ^ 3)) + (c("G102") * (vls ^ 2)) + (c("G101") * vls) + c("G100")
        g0 = (c("G003") * (vls ^ 3)) + (c("G002") * (vls ^ 2)) + (c("G001") * vls) + c("G000")
        Dim Potencia As Double, factor_por As Integer
        factor_por = 10
        ' For example, a quartic of 500 gives 50 after division by 10; with T2 20 and Tw 45 this
        ' becomes 50 × -25 = -1250. With RND 1 the result is then negated to 1250.
        Potencia = (((g4 * (x ^ 4)) + (g3 * (x ^ 3)) + (g2 * (x ^ 2)) + (g1 * (x)) + g0) / factor_por) * (y - z)
        Potencia = Potencia * c("RND")
        Return Potencia * -1
    End Function

    ''' <summary>
    ''' Power is scaled by a factor chosen by exact length, and the table holds only the eight
    ''' lengths 900 to 3000 in steps of 300. For example, length 1500 and 2000 W give 2000 × 0.963 =
    ''' 1926.
    ''' </summary>
    Private Function CalorFrioPotencia601(l As Integer, p As Double) As Double
        'Cacula la potencia total para disa 
        Dim tb = New Hashtable()
        tb.Add(900, 0.958)
        tb.Add(1200, 0.961)
        tb.Add(1500, 0.963)
        tb.Add(1800, 0.965)
        tb.Add(2100, 0.967)
        tb.Add(2400, 0.969)
        tb.Add(2700, 0.971)
        tb.Add(3000, 0.972)

        Return p * tb(l)
    End Function


#End Region

#Region "Codigo H"

    ''' <summary>
    ''' Builds a Select filter on CoefH's second table from model, use, nozzles, length, connections
    ''' and diameter. Text fields are quoted and numeric ones are not; the row is returned only on
    ''' exactly one match, so zero or several matches give Nothing.
    ''' </summary>
    Private Function buscaCoeH(linACT As DataRow, Optional USO As String = "FRIO") As DataRow
        Dim sModelo As String = "DISA-H"

        Dim strBusqueda As String = "Modelo ='" & sModelo & "' AND USO ='" & USO & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" &
                                    " AND LONGITUD =" & linACT("LONGITUD") & " AND nBocas ='" & linACT("CONEXIONES") & "'" &
                                    " AND DIAMETRO =" & linACT("DIAMETRO")
        Dim adrTemp() As DataRow = Me.CoefH.Tables(1).Select(strBusqueda)

        If adrTemp.Length = 1 Then
            buscaCoeH = adrTemp(0)
        Else
            buscaCoeH = Nothing
        End If
    End Function
    Private Function buscaVelH(linACT As DataRow, Techo As String) As DataRow
        ' REJILLA is "SI" when the options text contains "-Z". Like buscaCoeH, a result is
        ' returned only for a unique match.
        Dim nRejilla As String = If(linACT("OPCIONES").ToString().Contains("-Z"), "SI", "NO")
        Dim strBusqueda As String = "Modelo ='DISA-H' AND TECHO='" & Techo & "' AND REJILLA ='" & nRejilla & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" &
                                    " AND LONGITUD =" & linACT("LONGITUD")
        Dim adrTemp() As DataRow = Me.VeloH.Tables(1).Select(strBusqueda)

        If adrTemp.Length = 1 Then
            buscaVelH = adrTemp(0)
        Else
            buscaVelH = Nothing
        End If
    End Function

    ''' <summary>
    ''' Cooling with potenciaH over a search range of 50 to 401, following the same fixed-or-search
    ''' pattern as the heating routines.
    ''' </summary>
    Private Sub FrioH(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_f") = (l("Vls") * AireD) * (miT1_F - miT2_F)

        If miVw_F <> Nothing Then
            l("PotenciaAgua_F") = potenciaH(l, c, "FRIO")
            l("SaltoTermicoAgua_f") = Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            Dim dtotcal As Double = l("SaltoTermicoAgua_f"), dtotact As Double = 0
            For x As Integer = 50 To 401
                l("VW_f") = x
                l("PotenciaAgua_F") = potenciaH(l, c, "FRIO")
                dtotact = Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (x / 3600) * AguaD)
                If dtotact <= dtotcal Then
                    Exit For
                End If
            Next
        End If
        ' Powers are rounded and then negated, so the stored cooling values carry the opposite
        ' sign to the computed ones.
        l("PotenciaAire_f") = -1 * (Math.Round(l("PotenciaAire_f"), 0))
        l("PotenciaAgua_F") = -1 * (Math.Round(l("PotenciaAgua_F"), 0))
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        l("PerdidaCargaAgua_F") = Math.Round(PerdidaCargaAgua(l, c, "F"), 1)
    End Sub
    ''' <summary>
    ''' Runs the same steps as FrioH, line for line.
    ''' </summary>
    Private Sub Frio2TubosH(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_f") = (l("Vls") * AireD) * (miT1_F - miT2_F)

        If miVw_F <> Nothing Then
            l("PotenciaAgua_F") = potenciaH(l, c, "FRIO")
            l("SaltoTermicoAgua_f") = Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            Dim dtotcal As Double = l("SaltoTermicoAgua_f"), dtotact As Double = 0
            For x As Integer = 50 To 401
                l("VW_f") = x
                l("PotenciaAgua_F") = potenciaH(l, c, "FRIO")
                dtotact = Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (x / 3600) * AguaD)
                If dtotact <= dtotcal Then
                    Exit For
                End If
            Next
        End If
        l("PotenciaAire_f") = -1 * (Math.Round(l("PotenciaAire_f"), 0))
        l("PotenciaAgua_F") = -1 * (Math.Round(l("PotenciaAgua_F"), 0))
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        l("PerdidaCargaAgua_F") = Math.Round(PerdidaCargaAgua(l, c, "F"), 1)
    End Sub
#End Region


#End Region
End Class
End Namespace
