' Fills a result DataRow with heating or cooling figures (air-side power, water-side power, water
' temperature rise and water pressure loss) from a coefficient DataRow and temperatures and flows
' held in class fields. The heating routines use potenciaB and the cooling routines use
' potencia360. Each routine either uses the fixed flow in miVw_C or miVw_F, or, when that field is
' zero, scans water flows for the first one whose temperature rise is at or below the rise already
' stored in the row. So the row must hold the requested rise before the call. buscaCoe360 and
' buscaVel360 pick the coefficient and velocity rows by filtering the Coef360 and Velo360 tables.
Imports BELVOVIA.Calculators.Extensions
Imports Belvovia.Luft.Infrastructure
Imports SelroLix.Models
Imports SelroLix.Models.DTOs

Namespace disa
Partial Public Class clsDISA 
    Implements IDISA
    
    
#Region "calor"

    ''' <summary>
    ''' wLimT gives the flow scan bounds: element 0 is the start, and the scan runs to element 1
    ''' plus one.
    ''' </summary>
    Private Sub Calor2TubosB(ByRef l As DataRow, c As DataRow, wLimT() As Integer)

        ' Air-side power is the air flow times AireD times the drop between the class temperatures
        ' miT1_C and miT2_C.
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
        

        If miVw_C <> 0 Then
            l("VW_C") = miVw_C
            ' The coefficient power is scaled linearly by length: LONGITUD 1300 gives
            ' (1300-225)/1075 = 1, and 762.5 gives 0.5.
            l("PotenciaAgua_C") = (potenciaB(l, c, "CALOR") * (l("LONGITUD") - 225)) / 1075
            ' VB's / always yields a Double, so a flow such as 180/3600 = 0.05 is not truncated to
            ' zero.
            l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000.0) / (AguaCE * (miVw_C / 3600) * AguaD)
        Else
            ' caudal de agua 
            Dim pENTRADA As Double = l("SaltoTermicoAgua_C")
            Dim pNUEVA As Double = 0
            ' If no flow meets the target, the loop ends after wLimT(1)+1 and the row keeps that
            ' last flow and its results.
            For wvwc As Integer = wLimT(0) To wLimT(1) + 1
                l("VW_C") = wvwc
                l("PotenciaAgua_C") = (potenciaB(l, c, "CALOR") * (l("LONGITUD") - 225)) / 1075
                l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000.0) / (AguaCE * (wvwc / 3600) * AguaD)
                pNUEVA = Math.Abs(l("PotenciaAgua_C") / 1000.0) / (AguaCE * (wvwc / 3600) * AguaD)
                ' The first flow whose rise is at or below the requested one is accepted.
                If pNUEVA <= pENTRADA Then
                    Exit For
                End If
            Next
        End If
        ' Totals are built from the already rounded parts, so PotenciaTotal equals the sum of the
        ' shown air and water values.
        l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)
        l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
        l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)
        l("PerdidaCargaAgua_c") = Math.Round(Me.PerdidaCargaAgua(l, c, "C"), 1)

    End Sub

    ''' <summary>
    ''' Same as Calor2TubosB but with a fixed scan range of 40 to 241, and it does not write VW_C
    ''' when the fixed flow is used.
    ''' </summary>
    Private Sub CalorB(ByRef l As DataRow, c As DataRow)

        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)

        'caudal en litros/hora
        If miVw_C <> 0 Then
            l("PotenciaAgua_C") = (potenciaB(l, c, "CALOR") * (l("LONGITUD") - 225)) / 1075
            l("SaltoTermicoAgua_c") = Math.Abs(l("PotenciaAgua_C") / 1000.0) / (AguaCE * (miVw_C / 3600) * AguaD)
        Else
            'buscar caudal minimo
            Dim pENTRADA As Double = l("SaltoTermicoAgua_C")
            Dim pNUEVA As Double = 0
            For wvwc As Integer = 40 To 241
                l("VW_C") = wvwc
                l("PotenciaAgua_C") = (potenciaB(l, c, "CALOR") * (l("LONGITUD") - 225)) / 1075
                ' Only the candidate rise is computed here, and the stored SaltoTermicoAgua value
                ' is not changed inside the loop.
                pNUEVA = Math.Abs(l("PotenciaAgua_C") / 1000.0) / (AguaCE * (wvwc / 3600) * AguaD)
                If pNUEVA <= pENTRADA Then
                    Exit For
                End If
            Next
        End If
        ' DataRow column lookup falls back to a case-insensitive match, so "_c" and "_C" names
        ' reach the same columns when only one spelling exists.
        l("PotenciaAire_c") = Math.Round(l("PotenciaAire_c"), 0)
        l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
        l("PotenciaTotal_c") = l("PotenciaAire_c") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_c") = Math.Round(l("SaltoTermicoAgua_c"), 1)
        l("PerdidaCargaAgua_C") = Math.Round(Me.PerdidaCargaAgua(l, c, "C"), 1)

    End Sub

    Private Function potenciaB(l As DataRow, c As DataRow, uso As String) As Double
        ' The air flow is rescaled by 40 over the row's newToberas, so a row with 40 gives the air
        ' flow unchanged and one with 80 halves it.
        Dim mpn_cal As Double = l("Vls") * (40 / c("newToberas"))
        ' Any uso other than "FRIO" reads the heating (_C) columns.
        Dim mCaudalAgua As Double = If(uso = "FRIO", l("Vw_F"), l("Vw_C"))
        Dim wt2 As Double = If(uso = "FRIO", l("T2_F"), l("T2_C"))
        Dim wtw As Double = If(uso = "FRIO", l("Tw_F"), l("Tw_C"))
        ' Each of the five terms is a cubic in the scaled air flow, and together they supply the
        ' coefficients of a quartic in water flow.
        Dim mTermino1 As Double = (((((c("G403") * mpn_cal ^ 3) + c("G402") * mpn_cal ^ 2) + c("G401") * mpn_cal) + c("G400")))
        Dim mTermino2 As Double = ((((c("G303") * mpn_cal ^ 3) + c("G302") * mpn_cal ^ 2) + c("G301") * mpn_cal) + c("G300"))
        Dim mTermino3 As Double = ((((c("G203") * mpn_cal ^ 3) + c("G202") * mpn_cal ^ 2) + c("G201") * mpn_cal) + c("G200"))
        Dim mTermino4 As Double = ((((c("G103") * mpn_cal ^ 3) + c("G102") * mpn_cal ^ 2) + c("G101") * mpn_cal) + c("G100"))
        Dim mTermino5 As Double = ((((c("G003") * mpn_cal ^ 3) + c("G002") * mpn_cal ^ 2) + c("G001") * mpn_cal) + c("G000"))
        Dim mDivisor As Integer = 10
        ' The quartic is divided by 10, multiplied by the difference between the air outlet
        ' temperature and the water temperature and by c("RND"), then negated.
        potenciaB = ((mTermino1 * mCaudalAgua ^ 4 + mTermino2 * mCaudalAgua ^ 3 + mTermino3 * mCaudalAgua ^ 2 + mTermino4 * mCaudalAgua + mTermino5) / mDivisor * (wt2 - wtw)) * c("RND") * -1

    End Function

    ''' <summary>
    ''' Filter values are concatenated straight into a DataTable.Select expression over
    ''' Coef360.Tables(1); text fields are quoted while LONGITUD and DIAMETRO are compared as
    ''' numbers.
    ''' </summary>
    Private Function buscaCoe360(linACT As DataRow, Optional USO As String = "FRIO") As DataRow

        Dim modeloDISA As String = "DISA-360"
        Dim mfiltro As String
        mfiltro = "Modelo ='" & modeloDISA & "' AND " &
                            "USO ='" & USO & "' AND " &
                            "TOBERAS ='" & linACT("TOBERAS") & "'" &
                        " AND nBocas ='" & linACT("CONEXIONES") & "'" &
                        " AND LONGITUD =" & linACT("LONGITUD") & " AND DIAMETRO =" & linACT("DIAMETRO")

        Dim drFILTRADAS As DataRow() = Coef360.Tables(1).Select(mfiltro)

        ' Only a unique match is returned; zero or several matches give Nothing, so callers must
        ' handle Nothing.
        If drFILTRADAS.Length = 1 Then
            buscaCoe360 = drFILTRADAS(0)
        Else
            buscaCoe360 = Nothing
        End If

    End Function

    ''' <summary>
    ''' Matches on model, ceiling type, nozzle count and length in Velo360.Tables(1), returning
    ''' Nothing unless exactly one row fits.
    ''' </summary>
    Private Function buscaVel360(linACT As DataRow, Techo As String) As DataRow
        Dim blnUSAZ = linACT("OPCIONES").ToString.Contains("-Z")
        Dim mfiltro As String
        mfiltro = "Modelo ='DISA-360' AND " &
                            "TECHO='" & Techo & "' AND " &
                            "TOBERAS ='" & linACT("TOBERAS") & "'" &
                        " AND LONGITUD =" & linACT("LONGITUD")

        Dim drFILTRADAS As DataRow() = Velo360.Tables(1).Select(mfiltro)

        If drFILTRADAS.Length = 1 Then
            buscaVel360 = drFILTRADAS(0)
        Else
            buscaVel360 = Nothing
        End If
    End Function

    Private Sub Frio360(ByRef l As DataRow, c As DataRow)

        'potencia por aire
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)


        'caudal en litros/hora
        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia360(l, c, "FRIO")
            l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000.0) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            'buscar caudal minimo
            Dim pENTRADA As Double = l("SaltoTermicoAgua_f")
            Dim pNUEVA As Double = 0

            ' Cooling flows are scanned from 50 up to 401 inclusive.
            For wvwf As Integer = 50 To 401
                l("VW_f") = wvwf
                l("PotenciaAgua_F") = potencia360(l, c, "FRIO")
                pNUEVA = Math.Abs(l("PotenciaAgua_F") / 1000.0) / (AguaCE * (wvwf / 3600) * AguaD)
                If pNUEVA <= pENTRADA Then
                    Exit For
                End If
            Next


        End If
        ' Cooling powers are negated after rounding, so the reported values come out with the
        ' opposite sign to the computed ones.
        l("PotenciaAire_f") = -1 * (Math.Round(l("PotenciaAire_f"), 0))
        l("PotenciaAgua_F") = -1 * (Math.Round(l("PotenciaAgua_F"), 0))
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        ' perdida de carga
        l("PerdidaCargaAgua_f") = Math.Round(Me.PerdidaCargaAgua(l, c, "F"), 1)
    End Sub

    ''' <summary>
    ''' Its body repeats Frio360 step for step, so the two must be changed together to keep results
    ''' in step.
    ''' </summary>
    Private Sub Frio2Tubos360(ByRef l As DataRow, c As DataRow)

        'potencia por aire
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)


        'caudal en litros/hora
        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia360(l, c, "FRIO")
            l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000.0) / (AguaCE * (miVw_F / 3600) * AguaD)
        Else
            'buscar caudal minimo
            Dim pENTRADA As Double = l("SaltoTermicoAgua_f")
            Dim pNUEVA As Double = 0

            For wvwf As Integer = 50 To 401
                l("VW_f") = wvwf
                l("PotenciaAgua_F") = potencia360(l, c, "FRIO")
                pNUEVA = Math.Abs(l("PotenciaAgua_F") / 1000.0) / (AguaCE * (wvwf / 3600) * AguaD)
                If pNUEVA <= pENTRADA Then
                    Exit For
                End If
            Next


        End If
        l("PotenciaAire_f") = -1 * (Math.Round(l("PotenciaAire_f"), 0))
        l("PotenciaAgua_F") = -1 * (Math.Round(l("PotenciaAgua_F"), 0))
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
        ' perdida de carga
        l("PerdidaCargaAgua_f") = Math.Round(Me.PerdidaCargaAgua(l, c, "F"), 1)
    End Sub

#End Region

End Class
End Namespace
