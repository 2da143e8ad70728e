Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.Extensions

Namespace calculo
	''' <summary>
	''' Shared moist-air functions. Relative humidity is a percentage from 0 to 100, temperatures
	''' are in Celsius, pressures in Pa, and absolute humidity is kg of water per kg of dry air.
	''' </summary>
	Public Class Psychrometric
		''' <summary>
		''' Message of every Exception thrown for an out-of-range argument. The field is Shared and
		''' not ReadOnly, so changing it affects every caller.
		''' </summary>
		Friend Shared ErrorParametro As String = "Error en parámetro."

		''' <summary>
		''' Presión atmosférica en función de la altitud
		''' </summary>
		''' <param term Altura ="altitude">[m]</param>
		''' <returns>[Pa]</returns>
		Public Shared Function TotalPressure(altitude As Length) As Pressure
			'Altitud en metros
			Dim alt As Double
			alt = altitude.m
			'Presión total Pa
			Dim P As Double
			' Standard-atmosphere fit. 0 m gives 101325 Pa and 1000 m gives about 89875 Pa. Above
			' about 44331 m the base turns negative and the power yields NaN.
			P = 101325 * (1 - (2.25577 * 10 ^ (-5)) * alt) ^ 5.2559
			Return New Pressure(P, PressureUnit.Pa)
		End Function
		''' <summary>
		''' Logatirmo natural de la presión parcial de vapor (Lnps)
		''' </summary>
		''' <param term Temperatura ="temperature">C° temperatura termómetro seco</param>
		''' <returns>Logaritmo neperiano de la presión parcial</returns>
		Public Shared Function LnPressure(temperature As Temperature) As Double
			' Two coefficient sets. Indices 0 to 6 apply below 0 °C and 7 to 12 from 0 °C upward,
			' so their positions in the array must not change.
			Dim constantes(0 To 12) As Double
			constantes(0) = -5.6745359 * 10 ^ 3
			constantes(1) = 6.3925247
			constantes(2) = -9.677843 * 10 ^ (-3)
			constantes(3) = 6.2215701 * 10 ^ (-7)
			constantes(4) = 2.0747825 * 10 ^ (-9)
			constantes(5) = -9.484024 * 10 ^ (-13)
			constantes(6) = 4.1635019
			constantes(7) = -5.8002206 * 10 ^ 3
			constantes(8) = 1.3914993
			constantes(9) = -4.8640239 * 10 ^ (-2)
			constantes(10) = 4.1764768 * 10 ^ (-5)
			constantes(11) = -1.4452093 * 10 ^ (-8)
			constantes(12) = 6.5459673

			Dim Lnps As Double

			Dim dryTemp As Double
			Dim TKelvins As Double
			dryTemp = temperature.Celsius
			TKelvins = temperature.Kelvins

			' Exactly 0 °C takes the second set. The temperature must stay above 0 K, since it is
			' divided by and logged.
			If dryTemp < 0 Then
				Lnps = constantes(0) / TKelvins + constantes(1) + constantes(2) * TKelvins + constantes(3) * TKelvins ^ 2 + constantes(4) * TKelvins ^ 3 + constantes(5) * TKelvins ^ 4 + constantes(6) * Math.Log(TKelvins)
			Else
				Lnps = constantes(7) / TKelvins + constantes(8) + constantes(9) * TKelvins + constantes(10) * TKelvins ^ 2 + constantes(11) * TKelvins ^ 3 + constantes(12) * Math.Log(TKelvins)
			End If

			Return Lnps
		End Function
		''' <summary>
		''' Presión de vapor saturado en función de la temperatura (ps)
		''' </summary>
		''' <param term Temperature ="temperature">[C°] Temperatura termómetro seco</param>
		''' <returns>[Pa]</returns>
		Public Shared Function SaturationPartialPressure(temperature As Temperature) As Pressure
			' Presión de vapor saturado
			Return New Pressure(2.71828 ^ LnPressure(temperature), PressureUnit.Pa)
		End Function
		''' <summary>
		''' Presión parcial de vapor (p)
		''' </summary>
		''' <param term Temperature ="dryTemp">C° temperatura termómetro seco</param>
		''' <param term Humedad relativa ="relativeHumidity">(%)</param>
		''' <returns>
		''' Pa
		''' </returns>
		Public Shared Function PartialPressure(dryTemp As Temperature, relativeHumidity As Double) As Pressure
			' Humidity is a percentage, so 0.5 means 0.5 %, not 50 %.
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			' [Pa] Presión de vapor de saturación
			Dim ps As Double = SaturationPartialPressure(dryTemp).Pa

			' Presión parcial de vapor Pa
			' Reducir la presión de vapor Pa a partir de una humedad relativa φ(w) dada
			Return New Pressure(relativeHumidity * (ps / 100), PressureUnit.Pa)
		End Function
		''' <summary>
		''' Presión parcial de vapor Pa
		''' </summary>
		''' <param term Humedad absoluta ='absoluteHumidity'>(x +) (kg(w)⁄kg(l))</param>
		''' <param term Presión total ="totalPressure">(Pa)</param>
		''' <returns>Pa</returns>
		Public Shared Function PartialPressure(absoluteHumidity As Double, totalPressure As Pressure) As Pressure
			' Inverse of AbsoluteHumidity. 0.62198 is the ratio of the molar masses of water and
			' dry air. Example: x = 0.01 at 101325 Pa gives about 1603 Pa.
			Return New Pressure(absoluteHumidity * totalPressure.Pa / (absoluteHumidity + 0.62198), PressureUnit.Pa)
		End Function
		''' <summary>
		''' Humedad absoluta +x (kg(w)⁄kg(l))
		''' </summary>
		''' <param term Presión parcial ="partialPressure">(Pa) de vapor</param>
		''' <param term Presión total ="totalPressure">(Pa)</param>
		''' <returns>(x +) kg⁄kg</returns>
		Public Shared Function AbsoluteHumidity(partialPressure As Pressure, totalPressure As Pressure) As Double
			' Divides by the dry-air share of the pressure, so p equal to the total gives
			' infinity. Example: 1603 Pa at 101325 Pa gives about 0.0100.
			Return 0.62198 * partialPressure.Pa / (totalPressure.Pa - partialPressure.Pa)
		End Function
		''' <summary>
		''' Saturación de humedad absoluta (+x) kg(w)⁄kg(l)
		''' </summary>
		''' <param term Temperature ="wetTemperature"></param>
		''' <param term Height ="altitude"></param>
		''' <returns>kg(w)⁄kg(l)</returns>
		Public Shared Function SaturationAbsoluteHumidity(wetTemperature As Temperature, altitude As Length) As Double
			Return AbsoluteHumidity(SaturationPartialPressure(wetTemperature), TotalPressure(altitude))
		End Function
		''' <summary>
		''' Humedad relativa en %
		''' </summary>
		''' <param term Presión parcial ="partialPressure">[Pa]</param>
		''' <param term Presión parcial de la saturación ="saturationPartialPressure">[Pa]</param>
		''' <returns>%</returns>
		Public Shared Function RelativeHumidity(partialPressure As Pressure, saturationPartialPressure As Pressure) As Double
			Dim ps As Double = saturationPartialPressure.Pa
			Dim p As Double = partialPressure.Pa
			' The result is not clamped, so a partial pressure above saturation returns more than
			' 100.
			Return (p / ps) * 100
		End Function
		''' <summary>
		''' Estado del aire
		''' </summary>
		''' <param term Temperatura ="dryTemperature">C°</param>
		''' <param term Humedad relativa ="relativeHumidity">%</param>
		''' <param term Cota ="altitude">m</param>
		''' <returns>C° temperatura bulbo húmedo</returns>
		Public Shared Function WetBulbTemperature(dryTemperature As Temperature, relativeHumidity As Double, altitude As Length) As Temperature
			relativeHumidity = relativeHumidity
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			' Searches downward from the dry bulb. The first pass uses 1 K steps, the second
			' starts half a degree above the rough result and uses 0.05 K steps. Each pass is
			' capped at 1000 iterations.
			Dim iter As Integer = 0

			' Presión total Pa [Pa]
			Dim totalPress As Pressure = TotalPressure(altitude)
			' wx humedad absoluta (x +) (kg(w)⁄kg(l)) [kg(w)⁄kg(l)]
			Dim wx As Double = AbsoluteHumidity(PartialPressure(dryTemperature, relativeHumidity), totalPress)

			Dim wwTemp As Double = dryTemperature.Celsius
			' wetBulbTemp keeps the dry-bulb value throughout, and only wwTemp moves.
			Dim wetBulbTemp As Double = wwTemp
			Dim twGrd As Double = 0
			Dim wsx As Double = 0

			Do
				' wet bulb temperature [K]
				twGrd = 273.15 + wwTemp
				' saturation absoluta humedad (+x) kg(w)‾kg(l)
				wsx = AbsoluteHumidity(SaturationPartialPressure(New Temperature(wwTemp, TemperatureUnit.Celsius)), totalPress)
				' Energy balance of an adiabatic saturator. The loop stops once the trial
				' temperature falls below the value it produces.
				twGrd = (wetBulbTemp * (1 + 1.805 * wx) + 2501 * (wx - wsx)) / (1 + 4.186 * wx - 2.381 * wsx)
				wwTemp = wwTemp - 1
				iter = iter + 1
			Loop While (wwTemp + 1 > twGrd) AndAlso (iter < 1000)

			' Restarts just above the coarse answer so the fine pass approaches it from above.
			wwTemp = twGrd + 0.5
			iter = 0
			Do
				' wet bulb temperature [K]
				twGrd = 273.15 + wwTemp
				' saturation absoluta humedad (+x) kg(w)‾kg(l)
				wsx = AbsoluteHumidity(SaturationPartialPressure(New Temperature(wwTemp, TemperatureUnit.Celsius)), totalPress)
				twGrd = (wetBulbTemp * (1 + 1.805 * wx) + 2501 * (wx - wsx)) / (1 + 4.186 * wx - 2.381 * wsx)
				wwTemp = wwTemp - 0.05
				iter = iter + 1
			Loop While (wwTemp + 0.05 > twGrd) AndAlso (iter < 1000)

			' Returns the last balance value, not the trial temperature. The fine step limits its
			' resolution to about 0.05 K.
			Return New Temperature(twGrd, TemperatureUnit.Celsius)
		End Function
		''' <summary>
		''' Estado del aire
		''' </summary>
		''' <param term Enthalpy ="enthalpy">[kJ⁄kg]</param>
		''' <param term Humedad absoluta +x ="absoluteHumidity">[kg(w)⁄kg(l)]</param>
		''' <returns>C° ( temperatura termómetro seco)</returns>
		Public Shared Function DryBulbTemperature(enthalpy As Double, absoluteHumidity As Double) As Temperature
			' Inverse of the formula in Enthalpy. Example: 50.46 kJ/kg with x = 0.01 gives 25 °C.
			Dim dryBulbTemp As Double

			'  temperatura termómetro seco
			dryBulbTemp = (enthalpy - 2501 * absoluteHumidity) / (1 + 1.805 * absoluteHumidity)

			Return New Temperature(dryBulbTemp, TemperatureUnit.Celsius)
		End Function
		''' <summary>
		''' Calculo de la temperatura de condensación del vapor de agua, en C°
		''' </summary>
		''' <param term Temperature ="dryTemperature">C° </param>
		''' <param term Humedad relativa ="relativeHumidity">(%)</param>
		''' <returns>C°</returns>
		Public Shared Function DewPointTemperature(dryTemperature As Temperature, relativeHumidity As Double) As Temperature
			' No puede superar la HR 100 ni ser inferior a 0
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			' Cálculo de temperatura de condensación por estimación
			Dim power As Double = Math.Log10(PartialPressure(dryTemperature, relativeHumidity).Pa)
			' Empirical fit on log10 of the vapour pressure in Pa, independent of altitude.
			' Example: 1603 Pa gives about 14.0 °C. Humidity 0 takes the log of 0 and returns NaN.
			Dim dewPointTemp As Double = ((35.85 * power) - 2148.496) / (power - 10.2858) - 273.15

			Return New Temperature(dewPointTemp, TemperatureUnit.Celsius)
		End Function
		''' <summary>
		''' Entalpía del aire
		''' </summary>
		''' <param term Temperature ="dryTemperature">C° temperatura termómetro seco</param>
		''' <param term Humedad relativa ="relativeHumidity">%</param>
		''' <param term Height ="altitude">m Altitud</param>
		''' <returns>C°</returns>
		Public Shared Function Enthalpy(dryTemperature As Temperature, relativeHumidity As Double, altitude As Length) As Double
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			' Presión parcial 
			Dim partialPress As Pressure = PartialPressure(dryTemperature, relativeHumidity)
			' Presión total Pa
			Dim totalPress As Pressure = TotalPressure(altitude)
			' humedad absoluta (x +) 
			Dim absHumidity As Double = AbsoluteHumidity(partialPress, totalPress)
			' The result is in kJ per kg of dry air and is zero for dry air at 0 °C. Example: 25
			' °C with x = 0.01 gives about 50.46.
			Dim dryBulbTemp As Double = dryTemperature.Celsius

			' entalpía
			Return dryBulbTemp + absHumidity * (2501 + 1.805 * dryBulbTemp)
		End Function
		''' <summary>
		''' Volumen específico en m³(f)⁄kg(l) proviendo del volumen ocupado por la fracción de
		''' aire seco s más el volumen ocupado por el vapor de agua (w)
		''' </summary>
		''' <param term Temperature ="dryTemperature">C°</param>
		''' <param term Humedad relativa ="relativeHumidity">%</param>
		''' <param term Height ="altitude">m</param>
		''' <returns>M³⁄keg</returns>
		Public Shared Function SpecificVolume(dryTemperature As Temperature, relativeHumidity As Double, altitude As Length) As Double
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			'Presión total Pa
			Dim pt As Pressure = TotalPressure(altitude)
			Dim pp As Pressure = PartialPressure(dryTemperature, relativeHumidity)
			Dim volEspecifico As Double
			' 287.055 J/(kg·K) is the gas constant of dry air. Dividing by the dry-air partial
			' pressure gives m³ per kg of dry air. Example: 25 °C with 1603 Pa of vapour at sea
			' level gives about 0.858.
			volEspecifico = 287.055 * (dryTemperature.Celsius + 273.15) / (pt.Pa - pp.Pa)

			Return volEspecifico
		End Function
		''' <summary>
		''' La densidad es la inversa del volumen específico
		''' </summary>
		''' <param term Temperature ="dryTemperature">C°</param>
		''' <param term Humedad relativa ="relativeHumidity">%</param>
		''' <param term Height ="altitude">m</param>
		''' <returns>[kg⁄m³]</returns>
		Public Shared Function Density(dryTemperature As Temperature, relativeHumidity As Double, altitude As Length) As Double
			If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
				Throw New Exception(ErrorParametro)
			End If

			Dim volEspecifico As Double
			volEspecifico = SpecificVolume(dryTemperature, relativeHumidity, altitude)
			' kg of dry air per m³, about 1.165 for the SpecificVolume example. The range check
			' repeats the one inside SpecificVolume.
			Return 1 / volEspecifico
		End Function
		''' <summary>
		''' Altitud en función de la presión atmosférica
		''' </summary>
		''' <param term Presión total ="totalPressure">Pa</param>
		''' <returns>m</returns>
		Public Shared Function Altitude(totalPressure As Pressure) As Length
			Dim P0 As Double = 101325                   'presion sobre el nivel del mar
			Dim c1 As Double = 2.25577                  'constante
			Dim c2 As Double = 5.2559                   'constante
			Dim altitudTemp As Double                   'altitud para una presión conocida
			' Inverse of TotalPressure. Multiplying by 1/c1 * 10^5 is the same as dividing by
			' 2.25577e-5. Example: 89875 Pa gives about 1000 m.
			altitudTemp = 1 - ((totalPressure.Pa / P0) ^ (1 / c2))
			altitudTemp = altitudTemp * (1 / c1) * 10 ^ 5
			Return New Length(altitudTemp, LengthUnit.m)
		End Function
		''' <summary>
		''' Mezcla de dos caudales de aire
		''' </summary>
		''' <param term Caudal de Aire 1 ="a">Caudal de Aire 1</param>
		''' <param term Caudal de Aire 2 ="b">Caudal de Aire 2</param>
		''' <returns>Nuevo caudal</returns>
		Public Shared Function Mixing(a As AirFlow, b As AirFlow) As AirFlow

			Dim flowx As Double
			Dim flowy As Double
			Dim mixFlow As Double
			Dim mixAbsoluteHumidity As Double
			Dim mixDryBulbTemp As Temperature
			Dim mixRelativeHumidity As Double

			'Todos los caudales deben tener la misma altitud
			If a.Altitude.m <> b.Altitude.m Then
				Throw New Exception(ErrorParametro)
			End If

			'[kg⁄s]
			flowx = a.MassFlow
			flowy = b.MassFlow
			'[m³⁄h]
			mixFlow = a.Flow.M3ph + b.Flow.M3ph
			'[kg(w)⁄kg(l)]
			Dim ax As Double = a.AbsoluteHumidity
			Dim by As Double = b.AbsoluteHumidity
			' Humidity and enthalpy are averaged by mass flow, but the volume flows are simply
			' added. Two zero mass flows give NaN.
			mixAbsoluteHumidity = (flowx * ax + flowy * by) / (flowx + flowy)
			'[kJ⁄kg]
			Dim eax As Double = a.Enthalpy
			Dim eby As Double = b.Enthalpy
			mixDryBulbTemp = DryBulbTemperature((flowx * eax + flowy * eby) / (flowx + flowy), mixAbsoluteHumidity)
			Dim ppm As Pressure = PartialPressure(mixAbsoluteHumidity, a.TotalPressure)
			Dim psm As Pressure = SaturationPartialPressure(mixDryBulbTemp)
			' Can exceed 100 when the mixture lies beyond saturation, and that value is passed on
			' unchanged.
			mixRelativeHumidity = RelativeHumidity(ppm, psm)

			' The mixture keeps the altitude of a.
			Return New AirFlow(New Flow(mixFlow, FlowUnit.m3ph), mixDryBulbTemp, mixRelativeHumidity, a.Altitude)
		End Function
	End Class
End Namespace
