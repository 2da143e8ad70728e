Imports BELVOVIA.Calculators.Extensions
Imports System.Math
Imports System.Exception

Namespace calculo
''' <summary>
''' Moist-air relations. Temperatures are in °C, relative humidity in percent, pressures in Pa, and
''' humidities in kg of vapour per kg of dry air.
''' </summary>
Public Class Psychrometric
    Friend Shared ErrorParametro As String = "Error en parámetro."
    ''' <summary>
    ''' Presión total u presión barométrica
    ''' </summary>
    ''' <param name="altitude">Altitud sobre el nivel del mar (en metros)</param>
    ''' <returns>Presión total o presión barométrica (en pascales)</returns>
    ''' <remarks></remarks>
    Public Shared Function TotalPressure(ByVal altitude As Length) As Pressure
        ' Barometric formula: 101325 Pa at 0 m and about 89.9 kPa at 1000 m. Above about 44331 m
        ' the base turns negative and the result is NaN.
        Dim z As Double = altitude.m
        Dim pt As Double = 101325 * (1 - 2.25577 * 10 ^ -5 * z) ^ 5.2559
        Return New Pressure(pt, PressureUnit.Pa)
    End Function
    ''' <summary>
    ''' Logaritmo neperiano de la presión de saturación al 100 % de hunedad relativa del vapor.
    ''' </summary>
    ''' <param name="temperature">Temperatura seca (ºC)</param>
    ''' <returns> Logaritmo neperiano de la presión de saturación del vapor.</returns>
    ''' <remarks></remarks>
    Public Shared Function LnPressure(ByVal temperature As Temperature) As Double
        Dim ln As Double
        Dim c(12) As Double
        c(0) = -5.6745359 * 10 ^ 3
        c(1) = +6.3925247
        c(2) = -9.677843 * 10 ^ -3
        c(3) = +6.2215701 * 10 ^ -7
        c(4) = +2.0747825 * 10 ^ -9
        c(5) = -9.484024 * 10 ^ -13
        c(6) = +4.1635019
        c(7) = -5.8002206 * 10 ^ 3
        c(8) = +1.3914993
        c(9) = -4.8640239 * 10 ^ -2
        c(10) = +4.1764768 * 10 ^ -5
        c(11) = -1.4452093 * 10 ^ -8
        c(12) = +6.5459673
        Dim temp As Double = temperature.Celsius
        Dim tempK As Double = temperature.Kelvins
        ' Separate coefficient sets are used below 0 °C and from 0 °C up. Both take the
        ' temperature in K.
        If temp < 0 Then
            ln = c(0) / tempK + c(1) + c(2) * tempK + c(3) * tempK ^ 2 _
            + c(4) * tempK ^ 3 + c(5) * tempK ^ 4 + c(6) * Log(tempK)
        Else
            ln = c(7) / tempK + c(8) + c(9) * tempK + c(10) * tempK ^ 2 _
            + c(11) * tempK ^ 3 + c(12) * Log(tempK)
        End If
        Return ln
    End Function
    ''' <summary>
    ''' Presión de saturación al 100 % de humedad relativa del vapor.
    ''' </summary>
    ''' <param name="temperature">Temperatura seca (ºC)</param>
    ''' <returns> Presión de saturación del vapor.</returns>
    ''' <remarks></remarks>
    Public Shared Function SaturationPartialPressure(ByVal temperature As Temperature) As Pressure
        ' Result is in Pa, about 2339 Pa at 20 °C.
        Dim ps As Double = 2.71828 ^ LnPressure(temperature)
        Return New Pressure(ps, PressureUnit.Pa)
    End Function
    ''' <summary>
    ''' Presión parcial del vapor en el aire húmedo
    ''' </summary>
    ''' <param name="dryTemp">Temperatura seca (ºC)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <returns> presión parcial del vapor </returns>
    ''' <remarks></remarks>
    Public Shared Function PartialPressure(ByVal dryTemp As Temperature, ByVal relativeHumidity As Double) As Pressure
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(ErrorParametro))
        End If
        Dim ss As Double = SaturationPartialPressure(dryTemp).Pa
        ' Relative humidity is in percent. 50 % at 20 °C gives about 1169 Pa.
        Dim ps As Double = relativeHumidity * (ss / 100)
        Return New Pressure(ps, PressureUnit.Pa)
    End Function
    ''' <summary>
    ''' Presión parcial del vapor en el aire húmedo
    ''' </summary>
    ''' <param name="absoluteHumidity">Humedad absoluta(Kg vapor/Kg aire seco)</param>
    ''' <param name="totalPressure">Presión total o barométrica (Pa)</param>
    ''' <returns> presión parcial del vapor </returns>
    ''' <remarks></remarks>
    Public Shared Function PartialPressure(ByVal absoluteHumidity As Double, ByVal totalPressure As Pressure) As Pressure
        Dim w As Double = absoluteHumidity
        ' Inverse of AbsoluteHumidity at the same total pressure.
        Dim ps As Double = (w * totalPressure.Pa) / (w + 0.62198)
        Return New Pressure(ps, PressureUnit.Pa)
    End Function
    ''' <summary>
    ''' Humedad absoluta
    ''' </summary>
    ''' <param name="partialPressure">Presión parcial del vapor en el aire húmedo (Pa)</param>
    ''' <param name="totalPressure">Presión total o barométrica (Pa)</param>
    ''' <returns>Humedad absoluta (Kg vapor/Kg aire seco)</returns>
    ''' <remarks></remarks>
    Public Shared Function AbsoluteHumidity(ByVal partialPressure As Pressure, ByVal totalPressure As Pressure) As Double
        ' 0.62198 is the ratio of the molar masses of water and dry air. 1169 Pa at 101325 Pa
        ' gives 0.00726 kg/kg. A partial pressure equal to the total pressure divides by zero.
        Dim w = (0.62198 * partialPressure.Pa) / (totalPressure.Pa - partialPressure.Pa)
        Return w
    End Function
    ''' <summary>
    ''' Humedad absoluta de saturación
    ''' </summary>
    ''' <param name="wetTemperature">Temperatura húmeda (ºC)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <returns> humedad absoluta de saturación del vapor </returns>
    ''' <remarks></remarks>
    Public Shared Function SaturationAbsoluteHumidity(ByVal wetTemperature As Temperature, ByVal altitude As Length) As Double
        ' Saturation is taken at the temperature passed in, so any temperature gives the
        ' saturation humidity at that temperature.
        Dim pvs As Pressure = SaturationPartialPressure(wetTemperature)
        Dim pt As Pressure = TotalPressure(altitude)
        Dim saturationHumidity As Double = AbsoluteHumidity(pvs, pt)
        Return saturationHumidity
    End Function
    ''' <summary>
    ''' Humedad relativa
    ''' </summary>
    ''' <param name="partialPressure">Presión parcial del vapor en el aire húmedo (Pa)</param>
    ''' <param name="saturationPartialPressure">Presión de saturación (Pa)</param>
    ''' <returns> Humedad relativa del vapor(%) </returns>
    ''' <remarks></remarks>
    Public Shared Function RelativeHumidity(ByVal partialPressure As Pressure, ByVal saturationPartialPressure As Pressure) As Double
        Dim ps As Double = partialPressure.Pa
        Dim pss As Double = saturationPartialPressure.Pa
        ' Not clamped: a partial pressure above saturation gives more than 100.
        Dim retu As Double = (ps / pss) * 100
        Return retu
    End Function
    ''' <summary>
    ''' Temperatura de bombilla húmeda(Tw)
    ''' </summary>
    ''' <param name="dryTemperature">temperatura seca(T)(ºC)</param>
    ''' <param name="relativeHumidity">Humedad Relativa(Hr)(%)</param>
    ''' <param name="altitude">Altitud(H)(m)</param>
    ''' <returns>Temperatura de bombilla húmeda(°C)</returns>
    ''' <remarks></remarks>
    Public Shared Function WetBulbTemperature(ByVal dryTemperature As Temperature, ByVal relativeHumidity As Double, ByVal altitude As Length) As Temperature

        Dim hr As Double = relativeHumidity

        If hr < 0 OrElse hr > 100 Then
            Throw (New Exception(ErrorParametro))
        End If

        ' Searches for the temperature where the trial value meets the energy-balance result Tk.
        ' It first steps down from the dry bulb in 1 K steps, then restarts 0.5 K above the coarse
        ' result and steps in 0.05 K. Each stage stops after 1000 passes.
        Dim iter As Integer = 0
        Dim pt As Pressure = TotalPressure(altitude)
        Dim ah As Double = AbsoluteHumidity(PartialPressure(dryTemperature, hr), pt)
        Dim tw As Double = dryTemperature.Celsius
        Dim t As Double = tw
        Dim Tk As Double = 0
        Dim AhW As Double = 0

        Do
            Tk = 273.15 + tw
            AhW = AbsoluteHumidity(SaturationPartialPressure(New Temperature(tw, TemperatureUnit.Celsius)), pt)
            ' At 100 % humidity ah equals AhW at the dry bulb, so Tk equals the dry bulb on the
            ' first pass.
            Tk = (t * (1 + 1.805 * ah) + 2501 * (ah - AhW)) / (1 + 4.186 * ah - 2.381 * AhW)
            tw -= 1
            iter += 1
        Loop While (tw + 1 > Tk) AndAlso (iter < 1000)

        tw = Tk + 0.5
        iter = 0

        Do
            Tk = 273.15 + tw
            AhW = AbsoluteHumidity(SaturationPartialPressure(New Temperature(tw, TemperatureUnit.Celsius)), pt)
            Tk = (t * (1 + 1.805 * ah) + 2501 * (ah - AhW)) / (1 + 4.186 * ah - 2.381 * AhW)
            tw -= 0.05
            iter += 1

        Loop While tw + 0.05 > Tk AndAlso iter < 1000

        ' Returns the last balance value, not the last trial temperature.
        Return New Temperature(Tk, TemperatureUnit.Celsius)
    End Function
    ''' <summary>
    ''' Temperatura seca, ya que, dada una entalpía concreta, hay infinitos punto que
    ''' la solucionan.
    ''' </summary>
    ''' <param name="enthalpy">Entalpía en el punto de medición (kJ/kg de aire seco)</param>
    ''' <param name="absoluteHumidity">Humedad absoluta (kg vapor/kg aire seco)</param>
    ''' <returns>Temperatura seca (ºC)</returns>
    ''' <remarks></remarks>
    Public Shared Function DryBulbTemperature(ByVal enthalpy As Double, ByVal absoluteHumidity As Double) As Temperature
        Dim t As Double
        ' Inverse of the enthalpy formula for a given humidity. 38.42 kJ/kg with 0.00726 kg/kg
        ' gives 20 °C.
        t = (enthalpy - 2501 * absoluteHumidity) /
            (1 + 1.805 * absoluteHumidity)
        Return New Temperature(t, TemperatureUnit.Celsius)
    End Function
    ''' <summary>
    ''' Temperatura del Punto de Rocío
    ''' </summary>
    ''' <param name="dryTemperature">Temperatura seca (T).(ºC)</param>
    ''' <param name="relativeHumidity">Humedad Relativa (Hr)(%)</param>
    ''' <returns>Temperatura del Punto de Rocío(ºC)</returns>
    ''' <remarks></remarks>
    Public Shared Function DewPointTemperature(ByVal dryTemperature As Temperature, ByVal relativeHumidity As Double) As Temperature
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(ErrorParametro))
        End If
        Dim ddp As Double
        Dim pD As Double = PartialPressure(dryTemperature, relativeHumidity).Pa 'Pascals
        ' Empirical inverse of the saturation curve, with pD in Pa. 1169 Pa gives about 9.3 °C.
        ' Zero humidity makes Log10(0) negative infinity and the result NaN.
        ddp = (35.85 * Log10(pD) - 2148.496) / (Log10(pD) - 10.2858) - 273.15
        Return New Temperature(ddp, TemperatureUnit.Celsius)
    End Function
    ''' <summary>
    ''' Entalpía de vapor húmedo
    ''' </summary>
    ''' <param name="dryTemperature">Temperatura seca (ºC)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <returns>Entalpía de vapor(kJ/Kg Ai Seco)</returns>
    ''' <remarks></remarks>
    Public Shared Function Enthalpy(ByVal dryTemperature As Temperature, ByVal relativeHumidity As Double, ByVal altitude As Length) As Double
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(ErrorParametro))
        End If
        Dim ps As Pressure = PartialPressure(dryTemperature, relativeHumidity)
        Dim pt As Pressure = TotalPressure(altitude)
        Dim ah As Double = AbsoluteHumidity(ps, pt)
        Dim t As Double = dryTemperature.Celsius
        Dim eht As Double
        ' Enthalpy of dry air plus vapour, per kg of dry air. 20 °C and 50 % at sea level give
        ' about 38.4 kJ/kg.
        eht = t + (ah * (2501 + 1.805 * t))
        Return eht
    End Function
    ''' <summary>
    ''' Volumen específico
    ''' </summary>
    ''' <param name="dryTemperature">Temperatura seca (ºC)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <returns>Volumen específico(m³/Ai)</returns>
    ''' <remarks></remarks>
    Public Shared Function SpecificVolume(ByVal dryTemperature As Temperature, ByVal relativeHumidity As Double, ByVal altitude As Length) As Double
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(ErrorParametro))
        End If
        Dim pt As Pressure = TotalPressure(altitude)
        Dim ps As Pressure = PartialPressure(dryTemperature, relativeHumidity)
        Dim vs As Double
        ' Gas constant of dry air over the dry-air partial pressure, so the volume is per kg of
        ' dry air. 20 °C and 50 % at sea level give about 0.840 m³/kg.
        vs = 287.055 * (dryTemperature.Celsius + 273.15) / (pt.Pa - ps.Pa)
        Return vs
    End Function
    ''' <summary>
    ''' Densidad del aire húmedo
    ''' </summary>
    ''' <param name="dryTemperature">Temperatura seca (ºC)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <returns>Valor en kg/m3</returns>
    ''' <remarks></remarks>
    Public Shared Function Density(ByVal dryTemperature As Temperature, ByVal relativeHumidity As Double, ByVal altitude As Length) As Double
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(ErrorParametro))
        End If
        Dim vs As Double = SpecificVolume(dryTemperature, relativeHumidity, altitude)
        ' Reciprocal of the specific volume, so the result is kg of dry air per m³: about 1.19 at
        ' the same state.
        Dim densidad As Double = 1 / vs
        Return densidad
    End Function
    ''' <summary>
    ''' Altitud
    ''' </summary>
    ''' <param name="totalPressure">Presión total (Pa)</param>
    ''' <returns> Altitud (m)</returns>
    ''' <remarks></remarks>
    Public Shared Function Altitude(ByVal totalPressure As Pressure) As Length
        Dim pt0 As Double = 101325
        Dim z As Double = 2.25577
        Dim r As Double = 5.2559
        ' Inverse of TotalPressure: 101325 Pa gives 0 m.
        Dim h As Double = 1 - ((totalPressure.Pa / pt0) ^ (1 / r))
        h = h * (1 / z) * 10 ^ 5
        Return New Length(h, LengthUnit.m)
    End Function
    ''' <summary>
    ''' Mezclar dos estados diferentes del aire. Sólo se podrán mezclar aquellas corrientes
    ''' que se encuentran a igual altitud.
    ''' </summary>
    ''' <param name="fluxA">Estado uno del aire (Instancia del objeto que representa el estado del aire).</param>
    ''' <param name="fluxB">Estado dos del aire (Instancia del objeto que representa el estado del aire).</param>
    ''' <returns>Instancia del objeto que representa el estado del aire resultante de la mezcla.</returns>
    ''' <remarks></remarks>
    Public Shared Function Mixing(ByVal fluxA As AirFlow, ByVal fluxB As AirFlow) As AirFlow
        'Mezcla de dos aires en distinto estado
        If fluxA.Altitude.m <> fluxB.Altitude.m Then
            Throw (New Exception(ErrorParametro))
        End If
        ' Humidity and enthalpy are mass-weighted, while the resulting volume flow is the plain
        ' sum of both m³/h values.
        Dim ma As Double = fluxA.MassFlow
        Dim mb As Double = fluxB.MassFlow
        Dim mf As Double = fluxA.Flow.M3ph + fluxB.Flow.M3ph
        Dim ha As Double = fluxA.AbsoluteHumidity
        Dim hb As Double = fluxB.AbsoluteHumidity
        Dim hf As Double = ((ma * ha) + (mb * hb)) / (ma + mb) 'Kg/h
        Dim ea As Double = fluxA.Enthalpy
        Dim eb As Double = fluxB.Enthalpy
        Dim tf As Temperature = DryBulbTemperature(((ma * ea) + (mb * eb)) / (ma + mb), hf)
        ' fluxA's total pressure stands for both streams, since equal altitude was checked above.
        Dim pf As Pressure = PartialPressure(hf, fluxA.TotalPressure)
        Dim psf As Pressure = SaturationPartialPressure(tf)
        ' A mix past saturation gives rhf above 100, and the AirFlow constructor then throws.
        Dim rhf As Double = RelativeHumidity(pf, psf)
        Return (New AirFlow(New Flow((mf), FlowUnit.m3ph), tf, rhf, fluxA.Altitude))
    End Function
End Class

End Namespace
