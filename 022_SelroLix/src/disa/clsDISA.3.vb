' Checks catalogue rows against configured limits, finds the single DISA-300 coefficient or
' velocity row that matches a row's geometry, and fills a row with cooling (four-pipe and
' two-pipe) and heating results. Each calculation gets air power from Vls and the air temperature
' difference, an extra flow from Vls and Indu, and water power through an eBAT factor. With a
' given water flow it derives the water temperature rise; otherwise it searches for the flow that
' meets the row's target rise. The methods share the mi* temperature and flow fields and the
' AireD, AireCE, AguaCE and AguaD factors, and finish with ApW pressure loss and rounding.
Imports System.Math

Namespace disa
  Partial Public Class clsDISA
    Implements IDISA

#Region "Inicializaciones parciales"

    ' Factores de conversión

#End Region

#Region "EstiloLibro"

#End Region

#Region "Funciones Auxiliares"


    ''' <summary>
    ''' Returns False on the first field outside its inclusive [lower, upper] limit. A water flow of
    ''' zero skips the lower bound but must still not exceed the upper one. When USO is "A" with two
    ''' TUBOS, VW_C is checked against the VW_F limits rather than the VW_C limits.
    ''' </summary>
    Private Function lineaValida(linACT As DataRow) As Boolean
      ' PS
      If linACT.Item("PS") < PsLim(0) Or linACT.Item("PS") > PsLim(1) Then
        Return False
      End If

      ' Vmh
      If linACT.Item("Vmh") < VLim(0) Or linACT.Item("Vmh") > VLim(1) Then
        Return False
      End If

      ' Agua Fría (si posee)
      If (linACT.Item("VW_F") <> 0 AndAlso linACT.Item("VW_F") < VW_FLim(0)) Or linACT.Item("VW_F") > VW_FLim(1) Then
        Return False
      End If

      If linACT.Item("USO") = "A" And linACT.Item("TUBOS") = 2 Then
        If (linACT.Item("VW_C") <> 0 AndAlso linACT.Item("VW_C") < VW_FLim(0)) Or linACT.Item("VW_C") > VW_FLim(1) Then
          Return False
        End If
      Else
        If (linACT.Item("VW_C") <> 0 AndAlso linACT.Item("VW_C") < VW_CLim(0)) Or linACT.Item("VW_C") > VW_CLim(1) Then
          Return False
        End If
      End If

      Return True
    End Function

    ''' <summary>
    ''' Builds a DataTable.Select filter from five fields of the row, with TOBERAS quoted as text
    ''' and the others numeric. It returns a row only when exactly one matches; no match or several
    ''' matches give Nothing, so callers must handle Nothing.
    ''' </summary>
    Private Function buscaCoe300(linACT As DataRow) As DataRow
      Dim strSQL As String = "Modelo ='DISA-300' AND RANURAS=" & linACT.Item("RANURAS") &
                            " AND TOBERAS ='" & linACT.Item("TOBERAS") & "'" &
                            " AND LONGITUD =" & linACT.Item("LONGITUD") &
                            " AND CONEXIONES =" & linACT.Item("CONEXIONES") &
                            " AND DIAMETRO =" & linACT.Item("DIAMETRO")


      Dim linFILTRADO() = Coef300.Tables(1).Select(strSQL)
      If linFILTRADO.Length = 1 Then

        Return linFILTRADO(0)
      Else

        Return Nothing
      End If

    End Function

    ''' <summary>
    ''' Filters on only three fields, with the same exactly-one-match rule as buscaCoe300.
    ''' </summary>
    Private Function buscaVel300(linACT As DataRow) As DataRow
      Dim strSQL As String = "Modelo ='DISA-300' AND RANURAS=" & linACT.Item("RANURAS") &
                            " AND TOBERAS ='" & linACT.Item("TOBERAS") & "'" &
                            " AND LONGITUD =" & linACT.Item("LONGITUD")
      Dim linFILTRADO() = Velo300.Tables(1).Select(strSQL)
      If linFILTRADO.Length = 1 Then

        Return linFILTRADO(0)
      Else

        Return Nothing
      End If
    End Function


    Private Sub Frio300(ByRef l As DataRow, c As DataRow)

      ' Air power is Vls times AireD times (miT1_F - miT2_F); it is negated and rounded only at
      ' the end of the method.
      l.Item("PotenciaAire_f") = l.Item("Vls") * AireD * (miT1_F - miT2_F)

      ' Vls multiplied by (Indu(l, c) - 1); this flow feeds both eBAT and the water power.
      Dim intDife As Double = l.Item("Vls") * (Indu(l, c) - 1)
      If miVw_F <> 0 Then
        ' 1 -Obtenemos el EBAT
        Dim eBAT As Double = eBatFrio300(l, c, intDife)

        ' 2 -Calculamos la potencia de agua
        l.Item("PotenciaAgua_F") = intDife * eBAT * AireD * (miTw_F - miT2_F) * AireCE

        ' 2 Bis -Si son DISA-W se calcula un 3% más de potencia
        If l.Item("Modelo").ToString.Contains("DISA-W") Then
          l.Item("PotenciaAgua_F") = l.Item("PotenciaAgua_F") * 1.03
        End If
        ' The flow is per hour, and dividing by 3600 gives per second: a flow of 360 becomes 0.1.
        l.Item("SaltoTermicoAgua_F") = Abs(l.Item("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
      Else
        ' With no flow given, the row's SaltoTermicoAgua_f is the target rise. Flows 50 to 401 are
        ' tried in rising order, stopping at the first whose rise is at or below the target. If none
        ' qualifies, VW_f is left at 401. The row keeps the target rise, not the computed one.
        Dim SaltoTermicoAguaC As Double = l.Item("SaltoTermicoAgua_f")
        Dim s = 0.0
        For intCaudal As Integer = 50 To 401
          l.Item("VW_f") = intCaudal
          ' 1 -Obtenemos el EBAT
          Dim eBAT As Double = eBatFrio300(l, c, intDife)

          ' 2 -Calculamos la potencia de agua
          l.Item("PotenciaAgua_F") = intDife * eBAT * AireD * (miTw_F - miT2_F) * AireCE

          ' 2 Bis -Si son DISA-W se calcula un 3% más de potencia
          If l.Item("Modelo").ToString.Contains("DISA-W") Then
            l.Item("PotenciaAgua_F") = l.Item("PotenciaAgua_F") * 1.03
          End If
          s = Abs(l.Item("PotenciaAgua_F") / 1000) / (AguaCE * (intCaudal / 3600) * AguaD)
          If s <= SaltoTermicoAguaC Then
            Exit For
          End If
        Next


      End If
      ' This runs after the search loop, so the pressure loss uses whichever VW_f the loop left on
      ' the row.
      l.Item("PerdidaCargaAgua_F") = Me.ApW(l, "R", "R-HT")

      ' Powers are rounded to whole units and then negated, so the stored cooling results carry
      ' the opposite sign of the computed ones.
      l.Item("PotenciaAire_f") = -1 * Round(l.Item("PotenciaAire_F"), 0)
      l.Item("PotenciaAgua_F") = -1 * Round(l.Item("PotenciaAgua_F"), 0)
      l.Item("PotenciaTotal_f") = l.Item("PotenciaAire_f") + l.Item("PotenciaAgua_F")


      ' The rise is rounded last, whether it was computed or kept as the target.
      l.Item("SaltoTermicoAgua_f") = Round(l.Item("SaltoTermicoAgua_f"), 1)

      l.Item("PerdidaCargaAgua_f") = Round(l.Item("PerdidaCargaAgua_f"), 1)


    End Sub

    Private Sub Frio2Tubos300(ByRef l As DataRow, c As DataRow)

      l.Item("PotenciaAire_f") = l.Item("Vls") * AireD * (miT1_F - miT2_F)

      Dim intDife As Double = l.Item("Vls") * (Indu(l, c) - 1)

      If miVw_F <> 0 Then

        Dim eBAT As Double = eBatFrio300(l, c, intDife)

        l.Item("PotenciaAgua_F") = intDife * eBAT * AireD * (miTw_F - miT2_F) * AireCE
        ' Cubic correction in the water flow. For a flow of 100: -0.00000334815 + 0.000032666 -
        ' 0.000113656 + 0.000273275 = about 0.000188937.
        Dim sumando As Double = (-0.00000000000334815) * (miVw_F ^ 3) + 0.0000000032666000000000003 * (miVw_F ^ 2) - 0.00000113656 * miVw_F + 0.000273275


        ' Scales the power by 1 + sumando × (-power per metre) - 0.008. The metres are (LONGITUD -
        ' 110) / 1000, so LONGITUD 1110 gives 1 m. A LONGITUD of 110 would divide by zero.
        l.Item("PotenciaAgua_F") *= 1 + sumando * (-1 * (l.Item("PotenciaAgua_F") / ((l.Item("LONGITUD") - 110) / 1000))) - 0.008
        ' 2 Bis -Si son DISA-W se calcula un 3% más de potencia
        If l.Item("Modelo").ToString.Contains("DISA-W") Then
          l.Item("PotenciaAgua_F") = l.Item("PotenciaAgua_F") * 1.03
        End If
        l.Item("SaltoTermicoAgua_f") = Abs(l.Item("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
      Else
        Dim SaltoTermicoAguaC As Double = l.Item("SaltoTermicoAgua_f")
        Dim s = 0.0
        For intCaudal As Integer = 50 To 401
          l.Item("VW_f") = intCaudal
          ' 1 -Obtenemos el EBAT
          Dim eBAT As Double = eBatFrio300(l, c, intDife)

          ' 2 -Calculamos la potencia de agua
          l.Item("PotenciaAgua_F") = intDife * eBAT * AireD * (miTw_F - miT2_F) * AireCE
          ' The same polynomial as the fixed-flow branch, evaluated at the flow being tried.
          Dim sumando As Double = (-0.00000000000334815) * (intCaudal ^ 3) + 0.0000000032666000000000003 * (intCaudal ^ 2) - 0.00000113656 * intCaudal + 0.000273275


          l.Item("PotenciaAgua_F") *= 1 + sumando * (-1 * (l.Item("PotenciaAgua_F") / ((l.Item("LONGITUD") - 110) / 1000))) - 0.008
          ' 2 Bis -Si son DISA-W se calcula un 3% más de potencia
          If l.Item("Modelo").ToString.Contains("DISA-W") Then
            l.Item("PotenciaAgua_F") = l.Item("PotenciaAgua_F") * 1.03
          End If
          s = Abs(l.Item("PotenciaAgua_F") / 1000) / (AguaCE * (intCaudal / 3600) * AguaD)
          If s <= SaltoTermicoAguaC Then
            Exit For
          End If


        Next

      End If
      ' Two-pipe cooling passes "R-H" to ApW, where four-pipe cooling passes "R-HT".
      l.Item("PerdidaCargaAgua_f") = Me.ApW(l, "R", "R-H")
      l.Item("PotenciaAire_f") = -1 * Round(l.Item("PotenciaAire_F"), 0)
      l.Item("PotenciaAgua_F") = -1 * Round(l.Item("PotenciaAgua_F"), 0)

      l.Item("PotenciaTotal_f") = l.Item("PotenciaAire_f") + l.Item("PotenciaAgua_F")
      l.Item("SaltoTermicoAgua_f") = Round(l.Item("SaltoTermicoAgua_f"), 1)

      l.Item("PerdidaCargaAgua_f") = Round(l.Item("PerdidaCargaAgua_f"), 1)
    End Sub
    Private Sub Calor300(ByRef l As DataRow, c As DataRow)
      l.Item("PotenciaAire_C") = l.Item("Vls") * AireD * (miT1_C - miT2_C)
      Dim intDife As Double = l.Item("Vls") * (Indu(l, c) - 1)

      If miVw_C <> 0 Then
        ' 1 -Obtenemos el EBAT
        Dim eBAT As Double = eBatCalorFrio300(l, c, intDife)
        ' 2 -Calculamos la potencia de agua
        l.Item("PotenciaAgua_C") = intDife * eBAT * AireD * (miTw_C - miT2_C) * AireCE
        ' CalorPotencia300 adjusts the water power by LONGITUD and is rounded before the 3% DISA-W
        ' increase. A DISA-W result can therefore keep a fractional part, which is never rounded
        ' later.
        l.Item("PotenciaAgua_C") = Round(CalorPotencia300(l.Item("LONGITUD"), l.Item("PotenciaAgua_C")), 0)
        If l.Item("Modelo").ToString.Contains("DISA-W") Then
          l.Item("PotenciaAgua_C") *= 1.03
        End If
        l.Item("SaltoTermicoAgua_C") = Abs(l.Item("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
      Else
        Dim SaltoTermicoAguaC As Double = l.Item("SaltoTermicoAgua_C")
        Dim s = 0.0
        ' Heating tries flows 40 to 241 and stops at the first whose rise is at or below the
        ' target. If none qualifies, VW_C is left at 241 and SaltoTermicoAgua_C keeps the target
        ' value.
        For intCaudal As Integer = 40 To 241
          l.Item("VW_C") = intCaudal

          ' 1 -Obtenemos el EBAT
          Dim eBAT As Double = eBatCalorFrio300(l, c, intDife)
          ' 2 -Calculamos la potencia de agua
          l.Item("PotenciaAgua_C") = intDife * eBAT * AireD * (miTw_C - miT2_C) * AireCE
          l.Item("PotenciaAgua_C") = Round(CalorPotencia300(l.Item("LONGITUD"), l.Item("PotenciaAgua_C")), 0)
          If l.Item("Modelo").ToString.Contains("DISA-W") Then
            l.Item("PotenciaAgua_C") *= 1.03
          End If

          s = Abs(l.Item("PotenciaAgua_C") / 1000) / (AguaCE * (intCaudal / 3600) * AguaD)
          If s <= SaltoTermicoAguaC Then

            Exit For

          End If
        Next

      End If
      ' The heating pressure loss uses "C" and "C-HT" with the final VW_C.
      l.Item("PerdidaCargaAgua_C") = Me.ApW(l, "C", "C-HT")
      ' Unlike cooling, heating powers are not negated, so air and water powers add with their own
      ' signs.
      l.Item("PotenciaAire_C") = Round(l.Item("PotenciaAire_C"), 0)
      l.Item("PotenciaTotal_C") = l.Item("PotenciaAire_C") + l.Item("PotenciaAgua_C")
      l.Item("SaltoTermicoAgua_C") = Round(l.Item("SaltoTermicoAgua_C"), 1)
      l.Item("PerdidaCargaAgua_C") = Round(l.Item("PerdidaCargaAgua_C"), 1)

    End Sub


#End Region

  End Class
End Namespace
