Namespace calculo
''' <summary>
''' Cálculos comunes de las unidades de agua (convectores, fan coils, cassettes, unidades de
''' conducto): potencia de la batería a partir de sus coeficientes, caudal o salto de agua, estado
''' del aire a la salida y ruido a otra velocidad. Temperaturas en °C, caudal de aire en m³/h,
''' caudal de agua en l/h, potencias en W.
''' </summary>
Public Class clsBateriaAgua

    ''' <summary>Capacidad calorífica del agua en Wh/(l·K): Q [W] = 1.163 · Vw [l/h] · ΔT [K].</summary>
    Public Const CeAgua As Double = 1.163
    ''' <summary>Calor específico del aire (J/(kg·K)) y calor de vaporización del agua (J/kg).</summary>
    Public Const CeAire As Double = 1006
    Public Const CalorVaporizacion As Double = 2501000

    ''' <summary>
    ''' Regresión de la batería en n (caudal de aire m³/h), c (caudal de agua l/h), m (diferencia
    ''' entre la temperatura de entrada del agua y la del aire, K) y r (humedad relativa %):
    ''' Q = B0 + N1·n + N2·n² + C1·c + C2·c² + M1·m + M2·m² + R1·r + R2·r² + N1C1·n·c + N1M1·n·m
    ''' + N1R1·n·r + C1M1·c·m + C1R1·c·r + M1R1·m·r. t es una fila de coeficientes (AquarisTermicoDTO,
    ''' CTTTermicoDTO, NBSTermicoDTO) con esos nombres.
    ''' </summary>
    Public Shared Function Regresion(t As Object, n As Double, c As Double, m As Double, r As Double) As Double
        Return t.B0 + t.N1 * n + t.N2 * n ^ 2 + t.C1 * c + t.C2 * c ^ 2 + t.M1 * m + t.M2 * m ^ 2 +
               t.R1 * r + t.R2 * r ^ 2 + t.N1c1 * n * c + t.N1m1 * n * m + t.N1r1 * n * r +
               If(TypeOf t Is CTT.DTOs.CTTTermicoDTO, t.M1C1, t.C1M1) * c * m + t.C1r1 * c * r + t.M1r1 * m * r
    End Function

    ''' <summary>
    ''' Resuelve la batería. potencia(c) da los W que cede (o absorbe) con un caudal de agua c.
    ''' porCaudal: el caudal vw es dato y se obtiene tw2; si no, tw2 es dato y se busca el caudal
    ''' (bisección entre 1 y 50000 l/h). calor: el agua se enfría al pasar (calefacción); si no,
    ''' se calienta (refrigeración). Devuelve la potencia; 0 si no hay solución.
    ''' </summary>
    Public Shared Function Resuelve(potencia As Func(Of Double, Double), tw1 As Double, ByRef tw2 As Double, ByRef vw As Double, porCaudal As Boolean, calor As Boolean) As Double
        If porCaudal Then
            If vw <= 0 Then Return 0
            Dim q As Double = Math.Max(potencia(vw), 0)
            Dim salto As Double = q / (CeAgua * vw)
            tw2 = If(calor, tw1 - salto, tw1 + salto)
            Return q
        End If
        Dim dt As Double = Math.Abs(tw1 - tw2)
        If dt <= 0 Then Return 0
        Dim a As Double = 1, b As Double = 50000
        Dim f = Function(x As Double) potencia(x) - CeAgua * x * dt
        If f(a) < 0 Then Return 0
        If f(b) > 0 Then Return 0
        For i As Integer = 1 To 60
            Dim mid As Double = (a + b) / 2
            If f(mid) > 0 Then a = mid Else b = mid
        Next
        vw = (a + b) / 2
        Return CeAgua * vw * dt
    End Function

    ''' <summary>
    ''' Estado del aire a la salida: temperatura a partir de la potencia sensible y humedad relativa
    ''' a partir de la total (la diferencia es calor latente). qs y qt son positivos en frío; en
    ''' calor qs es la potencia cedida y qt = qs.
    ''' </summary>
    Public Shared Sub AireSalida(tr As Double, hr As Double, qs As Double, qt As Double, vaire As Double, altitud As Double, frio As Boolean,
                                 ByRef tl2 As Double, ByRef hr2 As Double)
        Dim alt As New Length(altitud, LengthUnit.m)
        Dim pt As Pressure = Psychrometric.TotalPressure(alt)
        Dim x1 As Double = Psychrometric.AbsoluteHumidity(Psychrometric.PartialPressure(New Temperature(tr, TemperatureUnit.Celsius), Math.Min(Math.Max(hr, 0), 100)), pt)
        Dim masa As Double = vaire / 3600 * Psychrometric.Density(New Temperature(tr, TemperatureUnit.Celsius), Math.Min(Math.Max(hr, 0), 100), alt)
        If masa <= 0 Then
            tl2 = tr : hr2 = hr : Exit Sub
        End If
        tl2 = tr + If(frio, -1, 1) * qs / (masa * CeAire)
        Dim x2 As Double = x1 - If(frio, Math.Max(qt - qs, 0), 0) / (masa * CalorVaporizacion)
        hr2 = Psychrometric.RelativeHumidity(Psychrometric.PartialPressure(x2, pt), Psychrometric.SaturationPartialPressure(New Temperature(tl2, TemperatureUnit.Celsius)))
        If hr2 > 100 Then hr2 = 100
    End Sub

    ''' <summary>
    ''' Calor latente que condensa en una batería fría cuya superficie está a ts, con el aire de la
    ''' sala a tr y hr, que sale a tr - qs/(m·cp). Se usa el factor de contacto: la humedad baja en
    ''' la misma proporción que la temperatura hacia el punto de saturación de la superficie. 0 si
    ''' ts está por encima del punto de rocío.
    ''' </summary>
    Public Shared Function Latente(tr As Double, hr As Double, qs As Double, vaire As Double, ts As Double, altitud As Double) As Double
        If vaire <= 0 OrElse ts >= tr Then Return 0
        Dim alt As New Length(altitud, LengthUnit.m)
        Dim pt As Pressure = Psychrometric.TotalPressure(alt)
        Dim hrx As Double = Math.Min(Math.Max(hr, 0), 100)
        Dim x1 As Double = Psychrometric.AbsoluteHumidity(Psychrometric.PartialPressure(New Temperature(tr, TemperatureUnit.Celsius), hrx), pt)
        Dim xs As Double = Psychrometric.AbsoluteHumidity(Psychrometric.SaturationPartialPressure(New Temperature(ts, TemperatureUnit.Celsius)), pt)
        If xs >= x1 Then Return 0
        Dim masa As Double = vaire / 3600 * Psychrometric.Density(New Temperature(tr, TemperatureUnit.Celsius), hrx, alt)
        Dim tsa As Double = tr - qs / (masa * CeAire)
        Dim factor As Double = Math.Min(Math.Max((tr - tsa) / (tr - ts), 0), 1)
        Return masa * (x1 - xs) * factor * CalorVaporizacion
    End Function

    ''' <summary>
    ''' Potencia sensible de una corriente de aire que entra a ta y sale a tr (aire primario):
    ''' ρ·cp·V·(tr − ta), positiva cuando el aire llega más frío que la sala.
    ''' </summary>
    Public Shared Function PotenciaAire(vaire As Double, ta As Double, tr As Double) As Double
        Return 1.2 * CeAire * vaire / 3600 * (tr - ta)
    End Function

    ''' <summary>
    ''' Espectro escalado por la ley de los ventiladores: +50·log10(V/Vref) dB en cada banda.
    ''' </summary>
    Public Shared Function Escala(banda As Double, v As Double, vref As Double) As Integer
        If v <= 0 OrElse vref <= 0 Then Return 0
        Return CInt(Math.Round(banda + 50 * Math.Log10(v / vref)))
    End Function

    ''' <summary>Interpolación lineal entre (x1, y1) y (x2, y2); con x1 = x2 devuelve y1.</summary>
    Public Shared Function Interpola(x As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double) As Double
        If x2 = x1 Then Return y1
        Return y1 + (y2 - y1) * (x - x1) / (x2 - x1)
    End Function

    ''' <summary>Polinomio c(0) + c(1)·x + c(2)·x² + ...</summary>
    Public Shared Function Poli(x As Double, ParamArray c() As Double) As Double
        Dim y As Double = 0
        For i As Integer = c.Length - 1 To 0 Step -1
            y = y * x + c(i)
        Next
        Return y
    End Function
End Class
End Namespace
