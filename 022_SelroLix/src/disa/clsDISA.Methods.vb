' Computes per-unit figures for DISA rows held in DataRow objects: water-side pipe loss, a fitted
' curve chosen by model and mode, and logarithmic values clamped to a floor. Dew-point questions
' are delegated to calGen. ApW gets six coefficients from corAPW, using the row's model text and a
' regimen string, then evaluates a power law in the row's water flow. ApW and PerdidaCargaAgua
' both read either the "C" column set or the other set, selected by their variables argument.
' RowToObject turns a row into an objDisa and adds it to the shared _listDisa collection.
Imports BELVOVIA.Luft.Infrastructure.Aerotermos
Imports BELVOVIA.Luft.Infrastructure.Aerotermos.disa
Imports MathNet.Numerics

Namespace disa
    Partial Public Class clsDISA
        Implements IDISA



        ''' <summary>
        ''' Evaluates (c0·L + c1) · Vw^(c2·L³ + c3·L² + c4·L + c5), so the multiplier is linear and
        ''' the exponent cubic in length. L is the row's LONGITUD, and Vw is Vw_C when variables is
        ''' "C" and Vw_F otherwise. Example: a "DISA-H" row in "C-H" with L = 1000 gives a
        ''' multiplier of 3.897e-4 and an exponent of 1.8137, so Vw = 1000 yields about 108.
        ''' </summary>
        Private Function ApW(l As DataRow, variables As String, regimen As String) As Double
            Dim coeficientes() As Double = corAPW(l, regimen)
            ' Declared Integer, so a fractional flow read from the row is rounded before it is
            ' raised to the power.
            Dim incremento As Integer

            If variables = "C" Then incremento = l.Item("Vw_C") Else incremento = l.Item("Vw_F")

            ' If corAPW matched no branch, all six coefficients are zero. The exponent is then
            ' zero and the result is 0 for any flow.
            Return (coeficientes(0) * l.Item("LONGITUD") + coeficientes(1)) * incremento ^ (coeficientes(2) * l.Item("LONGITUD") ^ 3 + coeficientes(3) * l.Item("LONGITUD") ^ 2 + coeficientes(4) * l.Item("LONGITUD") + coeficientes(5))

        End Function

        ''' <summary>
        ''' Branches are tested top to bottom with substring matches on Modelo, so the first
        ''' matching model text wins. "DISA-300" and "DISA-W" share one set, and "DISA-601" has its
        ''' own. "DISA-H", "DISA-B" and "DISA-360" use the same values per regimen, and within each
        ''' of these, "C-H" and "R-H" give identical coefficients. Any other model or regimen leaves
        ''' the array at zeros.
        ''' </summary>
        Private Function corAPW(l As DataRow, ByVal regimen As String) As Double()
            Dim coeficientes(5) As Double
            ' The parentheses matter. Without them, And would bind before Or, and the regimen test
            ' would apply only to the "DISA-W" check.
            If (l.Item("Modelo").ToString.Contains("DISA-300") Or l.Item("Modelo").ToString.Contains("DISA-W")) And regimen = "C-HT" Then
                coeficientes(0) = 8.45 * 10 ^ -8
                coeficientes(1) = 1.325 * 10 ^ -6
                coeficientes(2) = -2.76168 * 10 ^ -12
                coeficientes(3) = 2.16904 * 10 ^ -8
                coeficientes(4) = -6175100 / 100000000000
                coeficientes(5) = 1.82726
            ElseIf (l.Item("Modelo").ToString.Contains("DISA-300") Or l.Item("Modelo").ToString.Contains("DISA-W")) And regimen = "R-HT" Then
                coeficientes(0) = 251226 / 1000000000000
                coeficientes(1) = 7.17143 * 10 ^ -6
                coeficientes(2) = -3.61494 * 10 ^ -12
                coeficientes(3) = 2.89608 * 10 ^ -8
                coeficientes(4) = -854244 / 10000000000
                coeficientes(5) = 1.86503
            ElseIf (l.Item("Modelo").ToString.Contains("DISA-300") Or l.Item("Modelo").ToString.Contains("DISA-W")) And (regimen = "C-H" Or regimen = "R-H") Then
                coeficientes(0) = (3.3468 * 10 ^ -7)
                coeficientes(1) = (1.056 * 10 ^ -5)
                coeficientes(2) = (-3.6683 * 10 ^ -12)
                coeficientes(3) = (2.9452 * 10 ^ -8)
                coeficientes(4) = (-872180 / 10000000000)
                coeficientes(5) = (1.8684)
            ElseIf l.Item("Modelo").ToString.Contains("DISA-601") And regimen = "C-HT" Then
                coeficientes(0) = 1.68282 * 10 ^ -7
                coeficientes(1) = 5.6131 * 10 ^ -6
                coeficientes(2) = -3.37383 * 10 ^ -12
                coeficientes(3) = 2.68371 * 10 ^ -8
                coeficientes(4) = -7.81541 * 10 ^ -5
                coeficientes(5) = 1.85249
            ElseIf l.Item("Modelo").ToString.Contains("DISA-601") And regimen = "R-HT" Then
                coeficientes(0) = 5.01429 * 10 ^ -7
                coeficientes(1) = 1.76643 * 10 ^ -5
                coeficientes(2) = -3.71503 * 10 ^ -12
                coeficientes(3) = 2.98942 * 10 ^ -8
                coeficientes(4) = -8.88773 * 10 ^ -5
                coeficientes(5) = 1.87164
            ElseIf l.Item("Modelo").ToString.Contains("DISA-601") And (regimen = "C-H" Or regimen = "R-H") Then
                coeficientes(0) = 6.68206 * 10 ^ -7
                coeficientes(1) = 0.0000247476
                coeficientes(2) = -3.56048 * 10 ^ -12
                coeficientes(3) = 2.92769 * 10 ^ -8
                coeficientes(4) = -8.86336 * 10 ^ -5
                coeficientes(5) = 1.87284
            ElseIf l.Item("Modelo").ToString.Contains("DISA-H") And regimen = "R-H" Then
                ' For this family and the two below, c2 is zero, so the exponent computed in ApW
                ' is only quadratic in length.
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -40 * 10 ^ -9
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-H") And regimen = "C-H" Then
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -40 * 10 ^ -9
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-H") And regimen = "R-HT" Then
                coeficientes(0) = 2.66637 * 10 ^ -7
                coeficientes(1) = 2.4827 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-H") And regimen = "C-HT" Then
                coeficientes(0) = 8.58415 * 10 ^ -8
                coeficientes(1) = 1.03306 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-B") And regimen = "R-H" Then
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-B") And regimen = "C-H" Then
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-B") And regimen = "R-HT" Then
                coeficientes(0) = 2.66637 * 10 ^ -7
                coeficientes(1) = 2.4827 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-B") And regimen = "C-HT" Then
                coeficientes(0) = 8.58415 * 10 ^ -8
                coeficientes(1) = 1.03306 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-360") And regimen = "R-H" Then
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-360") And regimen = "C-H" Then
                coeficientes(0) = 3.46975 * 10 ^ -7
                coeficientes(1) = 4.27377 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-360") And regimen = "R-HT" Then
                coeficientes(0) = 2.66637 * 10 ^ -7
                coeficientes(1) = 2.4827 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            ElseIf l.Item("Modelo").ToString.Contains("DISA-360") And regimen = "C-HT" Then
                coeficientes(0) = 8.58415 * 10 ^ -8
                coeficientes(1) = 1.03306 * 10 ^ -5
                coeficientes(2) = 0
                coeficientes(3) = -4 * 10 ^ -8
                coeficientes(4) = 1 * 10 ^ -4
                coeficientes(5) = 1.7537
            End If
            Return coeficientes
        End Function
        ''' <summary>
        ''' Passes straight through to calGen.DewPoint with the air temperature and relative
        ''' humidity unchanged.
        ''' </summary>
        Public Function PuntoRocio(t2 As Double, rh As Double) As Double Implements IDISA.PuntoRocio
            Return calGen.DewPoint(t2, rh)
        End Function


        ''' <summary>
        ''' Passes straight through to calGen.CondensatedRisk, adding the water temperature tw1 to
        ''' the air temperature and humidity.
        ''' </summary>
        Public Function riesgoRocio(t2 As Double, rh As Double, tw1 As Double) As Boolean Implements IDISA.riesgoRocio
            Return calGen.CondensatedRisk(t2, rh, tw1)
        End Function


        ''' <summary>
        ''' Builds the inputs for clsGeneral.PerdidaCargaTuberiaAgua from two rows. The operating
        ''' row l supplies inlet temperature, temperature step and flow. The geometry row k supplies
        ''' inner diameter, fittings and straight pipe sections.
        ''' </summary>
        Private Function PerdidaCargaAgua(l As DataRow, k As DataRow, variables As String) As Double

            Dim TW1, TW2 As Double
            ' Integer, so the row's flow is rounded before the velocity is computed.
            Dim Vw As Integer

            ' With "C", the outlet temperature is the inlet minus the step. Any other value adds
            ' the step instead. The mean of inlet and outlet then comes from calGen.TempMediaAgua.
            If variables = "C" Then
                TW1 = l.Item("Tw_c")
                TW2 = l.Item("Tw_c") - l.Item("SaltoTermicoAgua_c")
                Vw = l.Item("Vw_c")
            Else
                TW1 = l.Item("Tw_f")
                TW2 = l.Item("Tw_f") + l.Item("SaltoTermicoAgua_f")
                Vw = l.Item("Vw_f")
            End If

            Dim TaMedia As Double = calGen.TempMediaAgua(TW1, TW2)
            Dim DiamInt As Double = k.Item("DintAgua")
            ' Divides the flow by 3,600,000 and by the circular bore area πD²/4. For example, Vw =
            ' 1000 and DintAgua = 0.02 give an area of 3.1416e-4 and a velocity of about 0.884. A
            ' DintAgua of zero makes the area zero and the velocity infinite.
            Dim velAgua As Double = Vw / 3600000.0 / (Math.PI * DiamInt ^ 2 / 4.0)
            ' The effective count of fittings is their number scaled by the row's fitting factor.
            Dim nSing As Double = k.Item("NSing") * k.Item("FactSing")
            ' Total straight length is the number of sections times their length, divided by 1000.
            Dim dekTub As Double = k.Item("NTramosRectos") * k.Item("LongTramoRecto") / 1000
            Return calculo.clsGeneral.PerdidaCargaTuberiaAgua(velAgua, DiamInt, TaMedia, dekTub, nSing)

        End Function

        ''' <summary>
        ''' Rounds Lwp01·ln(Ps) + Lwp02 + Lwp03 to the nearest integer (halves go to the even
        ''' neighbour) and never returns less than 15. Example: Lwp01 = 10, Ps = 100, Lwp02 = 5 and
        ''' Lwp03 = -2 give 46.05 + 3 = 49.05, so the result is 49. A Ps of zero makes the logarithm
        ''' negative infinity, which cannot be converted to Integer and raises an OverflowException.
        ''' </summary>
        Private Function LwaH360601(Ps As Integer, k As DataRow) As Integer

            Dim lwa As Integer = Math.Round(k.Item("Lwp01") * Math.Log(Ps) + k.Item("Lwp02") + k.Item("Lwp03"), 0)
            If lwa >= 15 Then Return lwa
            Return 15
        End Function


        ''' <summary>
        ''' Same logarithmic form without the third term, and with a floor of 20, so a computed 17
        ''' is returned as 20.
        ''' </summary>
        Private Function LwaB(Ps As Integer, k As DataRow) As Integer

            Dim lwa As Integer = Math.Round(k.Item("Lwp01") * Math.Log(Ps) + k.Item("Lwp02"), 0)
            If lwa >= 20 Then Return lwa
            Return 20

        End Function
        ''' <summary>
        ''' Same form and floor of 20, but the coefficients come from the coe1 and coe2 columns
        ''' instead of Lwp01 and Lwp02.
        ''' </summary>
        Private Function Lwa300(Ps As Integer, k As DataRow) As Integer

            Dim lwa As Integer = Math.Round(k.Item("coe1") * Math.Log(Ps) + k.Item("coe2"), 0)
            If lwa >= 20 Then Return lwa
            Return 20
        End Function
        ''' <summary>
        ''' Same form and floor of 20, but the logarithm is taken of VZU rather than Ps.
        ''' </summary>
        Private Function LwaW(VZU As Integer, k As DataRow) As Integer

            Dim lwa As Integer = Math.Round(k.Item("Lwp01") * Math.Log(VZU) + k.Item("Lwp02"), 0)
            If lwa >= 20 Then Return lwa
            Return 20

        End Function

        ''' <summary>
        ''' Copies each named column of the row into a new objDisa and appends it to _listDisa. Add
        ''' is the last statement inside the Try, so the row is dropped silently if a column is
        ''' missing or a value cannot be converted to its property's type. No partly filled object
        ''' reaches the list.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim datosDisa As New objDisa
                datosDisa.Modelo = l("Modelo")
                datosDisa.USO = l("USO")
                datosDisa.TUBOS = l("TUBOS")
                datosDisa.RANURAS = l("RANURAS")
                datosDisa.TOBERAS = l("TOBERAS")
                datosDisa.LONGITUD = l("LONGITUD")
                datosDisa.LG = l("LG")
                datosDisa.NW = l("NW")
                datosDisa.CONEXIONES = l("CONEXIONES")
                datosDisa.DIAMETRO = l("DIAMETRO")
                datosDisa.Ps = l("Ps")
                datosDisa.Vls = l("Vls")
                datosDisa.Vmh = l("Vmh")
                datosDisa.VeBo = l("VeBo")
                datosDisa.Lwa = l("Lwa")
                datosDisa.T1_f = l("T1_f")
                datosDisa.T2_f = l("T2_f")
                datosDisa.Tw_f = l("Tw_f")
                datosDisa.Vw_f = l("Vw_f")
                datosDisa.PotenciaTotal_f = l("PotenciaTotal_f")
                datosDisa.PotenciaAire_f = l("PotenciaAire_f")
                datosDisa.PotenciaAgua_f = l("PotenciaAgua_F")
                datosDisa.SaltoTermicoAgua_f = l("SaltoTermicoAgua_f")
                datosDisa.PerdidaCargaAgua_f = l("PerdidaCargaAgua_f")
                datosDisa.T1_c = l("T1_c")
                datosDisa.T2_c = l("T2_c")
                datosDisa.Tw_c = l("Tw_c")
                datosDisa.Vw_c = l("Vw_c")
                datosDisa.PotenciaTotal_c = l("PotenciaTotal_c")
                datosDisa.PotenciaAire_c = l("PotenciaAire_c")
                datosDisa.PotenciaAgua_c = l("PotenciaAgua_C")
                datosDisa.SaltoTermicoAgua_c = l("SaltoTermicoAgua_c")
                datosDisa.PerdidaCargaAgua_c = l("PerdidaCargaAgua_c")
                datosDisa.X = l("X")
                datosDisa.Y = l("Y")
                datosDisa.Lpa = l("Lpa")
                datosDisa.Lsu = l("Lsu")
                datosDisa.VmaxTe = l("VmaxTe")
                datosDisa.VmaxPa = l("VmaxPa")
                datosDisa.VmaxSu = l("VmaxSu")
                datosDisa.TV = l("TV")
                datosDisa.I = l("I")
                datosDisa.Xkr = l("Xkr")
                datosDisa.Xw = l("Xw")
                datosDisa.LAMAS = l("LAMAS")
                datosDisa.DIFUSOR = l("DIFUSOR")
                datosDisa.CONAIREPOS = l("CONAIREPOS")
                datosDisa.CONAIRE = l("CONAIRE")
                datosDisa.CONAGUA = l("CONAGUA")
                datosDisa.REMATE = l("REMATE")
                datosDisa.CARCASA = l("CARCASA")
                datosDisa.OPCIONES = l("OPCIONES")
                datosDisa.TEXTO = l("TEXTO")
                datosDisa.PRECIO = l("PRECIO")
                datosDisa.PG = l("PG")
                _listDisa.Add(datosDisa)
            Catch ex As Exception

            End Try

        End Sub


    End Class


End Namespace
