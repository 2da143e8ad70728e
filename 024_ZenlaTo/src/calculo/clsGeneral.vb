' Stand-alone engineering helpers with no instance state: octave-band sound level sums, linear
' interpolation, a two-way conversion by area, copying a DataRow into string-typed tables or XML,
' guarded rounding, and pressure loss in water pipes. The pressure-loss path chains DensidadAgua
' and ViscosidadAgua into Reynolds, through ViscosidadDinAgua, and the Reynolds number picks the
' friction factor. DewPoint and CondensatedRisk wrap Psychrometric.DewPointTemperature.
Imports System.Data
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaTo.gen

Namespace calculo
Public Class clsGeneral

    ''' <summary>
    ''' A-weighting corrections in dB for the octave bands from 63 Hz to 8 kHz, added to each band
    ''' level in DBA before summing.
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
    ''' Energetic sum of eight band levels: each level L becomes 10^(L/10), the terms are added, and
    ''' 10·log10 of the total is rounded to a whole dB. Eight bands at 70 dB give 70 + 10·log10(8) ≈
    ''' 79.03, returned as 79.
    ''' </summary>
    Public Function DB(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double,
      ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double,
      ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        ' Any exception is caught and dropped, which leaves the function at its default value of
        ' 0.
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
    ''' Same sum as DB, but each band is first shifted by its fp constant, so 80 dB at 63 Hz counts
    ''' as 53.8 dB.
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
    ''' Straight-line interpolation between (Xuno, Yuno) and (Xdos, Ydos), rounded to decimales. X =
    ''' 15 between the points 10→100 and 20→200 gives 150. Equal Xuno and Xdos divide by zero and
    ''' give Infinity or NaN, not an exception.
    ''' </summary>
    Public Function interpolar(ByVal X As Double,
              ByVal Xuno As Double,
              ByVal Xdos As Double,
              ByVal Yuno As Double,
              ByVal Ydos As Double,
              Optional decimales As Integer = 0) As Double

        interpolar = Math.Round(Yuno + (X - Xuno) / (Xdos - Xuno) * (Ydos - Yuno), decimales)
    End Function
    ''' <summary>
    ''' Adds two levels energetically and rounds to one decimal by default: 80 and 80 give 83.0, and
    ''' 80 and 70 give 80.4.
    ''' </summary>
    Public Function pb10(ByVal x1 As Double, ByVal x2 As Double, Optional decimales As Integer = 1) As Double
        pb10 = Math.Round(10 * Math.Log10(Math.Pow(10, x1 / 10) + Math.Pow(10, x2 / 10)), decimales)
    End Function
    ''' <summary>
    ''' Uses the same factor in both directions. When tipo is 0 the result is area/1000·valor·3.6,
    ''' rounded to a whole number; any other tipo computes valor·1000/(area·3.6), rounded to one
    ''' decimal. With area 500, valor 2 gives 3.6, rounded to 4, and valor 3.6 gives 2.0 the other
    ''' way.
    ''' </summary>
    Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional tipo As Integer = 0) As Double
        If tipo = 0 Then
            VVarea = area / 1000 * valor * 3.6
        Else
            VVarea = valor * 1000 / (area * 3.6)
        End If
        VVarea = Math.Round(VVarea, If(tipo <> 0, 1, 0))
    End Function
    ''' <summary>
    ''' Copies one row into a new one-row table named DATOS that keeps the source column names but
    ''' makes every column a String, then returns the DataSet's XML text. Values go through
    ''' ToString, so DBNull becomes an empty string and numbers follow the current culture's format.
    ''' </summary>
    Public Function filaXML(laFila As DataRow) As String
        Dim midataset As New DataSet
        Dim miDataTable As New DataTable("DATOS")
        Dim nuevaFila As DataRow
        For Each laColumna As DataColumn In laFila.Table.Columns
            Dim miColumna As New DataColumn
            miColumna.ColumnName = laColumna.ColumnName
            miColumna.DataType = GetType(System.String)
            miDataTable.Columns.Add(miColumna)
        Next
        nuevaFila = miDataTable.NewRow
        For Each laColuX As DataColumn In laFila.Table.Columns
            If nuevaFila.Table.Columns.Contains(laColuX.ColumnName) Then
                nuevaFila(laColuX.ColumnName) = laFila(laColuX.ColumnName).ToString
            End If
        Next
        miDataTable.Rows.Add(nuevaFila)
        miDataTable.AcceptChanges()
        midataset.Tables.Add(miDataTable)
        Return midataset.GetXml
    End Function

    ''' <summary>
    ''' Makes the same copy as filaXML but returns the new row itself; it belongs to a separate
    ''' table, so edits to it do not reach laFila.
    ''' </summary>
    Public Function filaDupli(laFila As DataRow) As DataRow

        Dim miDataTable As New DataTable("DATOS")
        Dim nuevaFila As DataRow
        For Each laColumna As DataColumn In laFila.Table.Columns
            Dim miColumna As New DataColumn
            miColumna.ColumnName = laColumna.ColumnName
            miColumna.DataType = GetType(System.String)
            miDataTable.Columns.Add(miColumna)
        Next
        nuevaFila = miDataTable.NewRow
        For Each laColuX As DataColumn In laFila.Table.Columns
            If nuevaFila.Table.Columns.Contains(laColuX.ColumnName) Then
                nuevaFila(laColuX.ColumnName) = laFila(laColuX.ColumnName).ToString
            End If
        Next
        miDataTable.Rows.Add(nuevaFila)
        miDataTable.AcceptChanges()
        Return miDataTable.Rows(0)
    End Function

    ''' <summary>
    ''' Replaces values that are unfit for later use: values outside the Integer range become 999999
    ''' or -999999, and values that round to zero or are NaN become the marker -1000000, with no
    ''' decimals.
    ''' </summary>
    Function miRedondeo(ByVal X As Double, Optional ByVal decimales As Integer = 0) As Double
        ' --- desbordamiento de aritmética
        If Math.Round(X, decimales) < Integer.MinValue Then
            X = -999999

        End If

        ' Infinities end here: +Infinity exceeds Integer.MaxValue and becomes 999999, and
        ' -Infinity became -999999 above.
        If Math.Round(X, decimales) > Integer.MaxValue Then
            X = 999999

        End If
        ' valor invalido para el calculo, Math.Log(0)
        If Math.Round(X, decimales) = 0 Then
            ' For example, X = 0.004 with decimales 2 rounds to 0, so the result is -1000000.
            X = -1000000
            decimales = 0
        End If

        ' NaN fails every comparison above, so it reaches this check unchanged.
        If Double.IsNaN(Math.Round(X, decimales)) Then
            X = -1000000
            decimales = 0

        End If

        If Double.IsInfinity(Math.Round(X, decimales)) Then
            X = -1000000
            decimales = 0
        End If

        Return Math.Round(X, decimales)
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
        ' Loss = (K·longitud/dh + PerdidaCargaExtra)·ρ·v²/2, divided by 1000 to give kPa. For
        ' water at 20 °C, 1 m/s, dh 0.02 m and 10 m of pipe: Re ≈ 20 060, K ≈ 0.0266, and the loss
        ' is about 6.6 kPa.
        Dim Viscosidad, Densidad, Re, K As Double
        K = 0
        Viscosidad = ViscosidadAgua(TempAgua) 'Viscosidad del agua
        Densidad = DensidadAgua(TempAgua) 'Densidad del agua
        Re = Reynolds(VelocidadAgua, dh, Viscosidad, Densidad) 'Reynolds
        ' Below Re 2300 the laminar factor 64/Re applies, otherwise 0.3164/Re^0.25. Zero velocity
        ' gives Re 0, an infinite K and a NaN result.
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
        Dim x As Double
        x = TempAgua
        ' Polynomial in °C scaled by 1/10000; at 20 °C it gives about 0.000995.
        Return (17.86225 - 0.61018 * x + 1.4451 * 10 ^ -2 * x ^ 2 - 2.1935 * 10 ^ -4 * x ^ 3 + 1.80699 * 10 ^ -6 * x ^ 4 - 6.0071 * 10 ^ -9 * x ^ 5) / 10000
    End Function
    ''' <summary>
    ''' Densidad del agua en función de la temperatura
    ''' </summary>
    ''' <param name="TempAgua">Temperatura del agua (en ºC)</param>
    ''' <returns>Densidad (kg/m³)</returns>
    ''' <remarks></remarks>
    Friend Shared Function DensidadAgua(ByVal TempAgua As Double) As Double
        Dim x As Double
        x = TempAgua
        ' Polynomial in °C; at 20 °C it gives about 998.2.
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
        Dim Vd As Double
        ' Re = v·dh/ν, where ν is the dynamic viscosity divided by the density; with the 20 °C
        ' values above, ν ≈ 9.97e-7.
        Vd = ViscosidadDinAgua(Viscosidad, Densidad)
        Return VelocidadFluido * dh / Vd
    End Function

    ''' <summary>
    ''' Dew point in °C for dry-bulb t2 and rh in percent, rounded to two decimals; an rh outside
    ''' 0–100 throws in DewPointTemperature.
    ''' </summary>
    Public Function DewPoint(t2 As Double, rh As Double) As Double
        DewPoint = Math.Round(Psychrometric.DewPointTemperature(New Temperature(t2, TemperatureUnit.Celsius), rh).Celsius, 2)
    End Function

    ''' <summary>
    ''' Flags risk when tw1 is below the dew point plus a 1 °C margin: a dew point of 12.3 sets the
    ''' threshold at 13.3, so tw1 = 13 returns True and 13.3 returns False.
    ''' </summary>
    Public Function CondensatedRisk(t2 As Double, rh As Double, tw1 As Double) As Boolean
        Dim tDewPoint As Double
        tDewPoint = DewPoint(t2, rh) + 1
        If tw1 < tDewPoint Then Return True Else Return False
    End Function
End Class
End Namespace
