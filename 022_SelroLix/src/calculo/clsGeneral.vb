Imports System.Data

Namespace calculo
''' <summary>
''' Shared helpers for acoustics, airflow, pipe losses and condensation. The instance members keep
''' no state.
''' </summary>
Public Class clsGeneral

    ''' <summary>
    ''' A-weighting corrections in dB for the octave bands from 63 Hz to 8 kHz. DBA adds each one to
    ''' its band level.
    ''' </summary>
    Public Const fp63 As Double = -26.2
    Public Const fp125 As Double = -16.1
    Public Const fp250 As Double = -8.6
    Public Const fp500 As Double = -3.2
    Public Const fp1000 As Double = 0
    Public Const fp2000 As Double = 1.2
    Public Const fp4000 As Double = 1
    Public Const fp8000 As Double = -1.1

    ''' <summary>
    ''' Energetic sum of the eight octave band levels, rounded to whole dB. Eight bands of 60 dB
    ''' give 69. Any exception leaves the result at its default 0.
    ''' </summary>
    Public Function DB(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double,
      ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double,
      ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Try
            DB = Math.Round(10 *
          Math.Log10(
              Math.Pow(10, f63 / 10) +
              Math.Pow(10, f125 / 10) +
              Math.Pow(10, f250 / 10) +
              Math.Pow(10, f500 / 10) +
              Math.Pow(10, f1000 / 10) +
              Math.Pow(10, f2000 / 10) +
              Math.Pow(10, f4000 / 10) +
              Math.Pow(10, f8000 / 10)
            ), 0
          )
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same sum, but the A-weighting correction is added to each band first.
    ''' </summary>
    Public Function DBA(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double,
      ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double,
      ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Try
            DBA = Math.Round(10 *
        Math.Log10(
          Math.Pow(10, (f63 + fp63) / 10) +
          Math.Pow(10, (f125 + fp125) / 10) +
          Math.Pow(10, (f250 + fp250) / 10) +
          Math.Pow(10, (f500 + fp500) / 10) +
          Math.Pow(10, (f1000 + fp1000) / 10) +
          Math.Pow(10, (f2000 + fp2000) / 10) +
          Math.Pow(10, (f4000 + fp4000) / 10) +
          Math.Pow(10, (f8000 + fp8000) / 10)
        ), 0)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Temperatura media del agua entre la entrada y la salida de la batería (°C). 45 y 40 dan
    ''' 42.5.
    ''' </summary>
    Public Function TempMediaAgua(ByVal tw1 As Double, ByVal tw2 As Double) As Double
        Return (tw1 + tw2) / 2
    End Function

    ''' <summary>
    ''' Calcula la perdidida de carga en una tuberia de agua.
    ''' Calculo hecho a partir de la norma UNE100 150:2006
    ''' </summary>
    ''' <param name="VelocidadAgua"></param>
    ''' <param name="dh"></param>
    ''' <param name="TempAgua"></param>
    ''' <param name="longitud">longitud de la tuveria en metros</param>
    ''' <param name="PerdidaCargaExtra">perdida de carga extra debido a los codos de la tuveria</param>
    ''' <returns>Perdida de carga en la tuberia en Kpa</returns>
    ''' <remarks></remarks>
    Friend Shared Function PerdidaCargaTuberiaAgua(ByVal VelocidadAgua As Double,
                                                   ByVal dh As Double,
                                                   ByVal TempAgua As Double,
                                                   ByVal longitud As Double,
                                                   ByVal PerdidaCargaExtra As Double) As Double
        ' Darcy-Weisbach loss: K·L/dh plus the extra coefficient, times ρv²/2, divided by 1000 to
        ' give kPa. With ρ 1000, v 1 m/s and K·L/dh 10 the result is 5 kPa. Zero velocity makes Re
        ' 0 and the result NaN.
        Dim Viscosidad, Densidad, Re, K As Double
        K = 0
        Viscosidad = ViscosidadAgua(TempAgua) 'Viscosidad del agua
        Densidad = DensidadAgua(TempAgua) 'Densidad del agua
        Re = Reynolds(VelocidadAgua, dh, Viscosidad, Densidad) 'Reynolds
        ' Laminar friction factor below Re 2300, a smooth-pipe turbulent fit above it.
        If Re < 2300 Then
            K = 64 / Re
        Else
            K = 0.3164 / (Re ^ 0.25) 'Alberson
        End If
        Return (K * (longitud / dh) + PerdidaCargaExtra) * (Densidad / 2000) * (VelocidadAgua ^ 2)
    End Function
    ''' <summary>
    ''' Viscosidad del agua en función de la temperatura
    ''' </summary>
    ''' <param name="TempAgua">Temperatura del agua (en ºC)</param>
    ''' <returns>Viscosidad (N·s/m²)</returns>
    ''' <remarks></remarks>
    Friend Shared Function ViscosidadAgua(ByVal TempAgua As Double) As Double
        ' Polynomial fit in °C. At 0 °C it gives 0.001786 N·s/m².
        Dim x As Double
        x = TempAgua
        Return (17.86225 - 0.61018 * x + 1.4451 * 10 ^ -2 * x ^ 2 - 2.1935 * 10 ^ -4 * x ^ 3 + 1.80699 * 10 ^ -6 * x ^ 4 - 6.0071 * 10 ^ -9 * x ^ 5) / 10000
    End Function
    ''' <summary>
    ''' Densidad del agua en función de la temperatura
    ''' </summary>
    ''' <param name="TempAgua">Temperatura del agua (en ºC)</param>
    ''' <returns>Densidad (kg/m³)</returns>
    ''' <remarks></remarks>
    Friend Shared Function DensidadAgua(ByVal TempAgua As Double) As Double
        ' At 0 °C this gives 999.845 kg/m³.
        Dim x As Double
        x = TempAgua
        Return 999.845 + 4.905657 * 10 ^ -2 * x - 7.4228 * 10 ^ -3 * x ^ 2 + 4.04304 * 10 ^ -5 * x ^ 3 - 1.26151 * 10 ^ -7 * x ^ 4
    End Function
    ''' <summary>
    ''' Viscosidad dinámica del agua en función de la viscosidad y la densidad
    ''' </summary>
    ''' <param name="Viscosidad">Viscosidad (N·s/m²)</param>
    ''' <param name="Densidad">Densidad (kg/m³)</param>
    ''' <returns>Viscosidad dinámica (m²/s)</returns>
    ''' <remarks></remarks>
    Friend Shared Function ViscosidadDinAgua(ByVal Viscosidad As Double, ByVal Densidad As Double) As Double
        Return Viscosidad / Densidad
    End Function
    ''' <summary>
    ''' Calcula el número de Reynolds de un fluido
    ''' </summary>
    ''' <param name="VelocidadFluido">Velocidad del fluido (en m/s)</param>
    ''' <param name="dh">Diámetro hidráulico de la canalización (en m)</param>
    ''' <param name="Viscosidad">Viscosidad (N·s/m²)</param>
    ''' <param name="Densidad">Densidad (kg/m³)</param>
    ''' <returns>Número de Reynolds (sin unidades)</returns>
    ''' <remarks></remarks>
    Friend Shared Function Reynolds(ByVal VelocidadFluido As Double, ByVal dh As Double, ByVal Viscosidad As Double, ByVal Densidad As Double) As Double
        ' Kinematic viscosity μ/ρ, so Re = v·dh·ρ/μ.
        Dim Vd As Double
        Vd = ViscosidadDinAgua(Viscosidad, Densidad)
        Return VelocidadFluido * dh / Vd
    End Function

    Public Function DewPoint(t2 As Double, rh As Double) As Double
        DewPoint = Math.Round(Psychrometric.DewPointTemperature(New Temperature(t2, TemperatureUnit.Celsius), rh).Celsius, 2)
    End Function

    ''' <summary>
    ''' Keeps a 1 K margin over the dew point, which is first rounded to 2 decimals. A dew point of
    ''' 12.00 °C flags any tw1 below 13.00 °C.
    ''' </summary>
    Public Function CondensatedRisk(t2 As Double, rh As Double, tw1 As Double) As Boolean
        Dim tDewPoint As Double
        tDewPoint = DewPoint(t2, rh) + 1
        If tw1 < tDewPoint Then Return True Else Return False
    End Function
End Class
End Namespace
