' Fills one result row of a DISA unit with heating or cooling figures: air power, water power,
' their total, water temperature rise and water pressure loss. Heating routines get water power
' from potenciaH, and cooling routines get it from potenciaB scaled by length. Each routine either
' uses the fixed flow in miVw_C or miVw_F, or, when that is unset, searches upward for the first
' water flow whose rise does not exceed the target already stored in the row. buscaCoeB and
' buscaVelB each look up the one DISA-B row that matches a unit's columns.
Option Strict Off
Option Explicit On

Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.Extensions.Constantes


Namespace disa
Partial Public Class clsDISA
   Implements IDISA



   ''' <summary>
   ''' With no fixed flow, the row must already hold the target rise in SaltoTermicoAgua_C. wLimT
   ''' needs two entries, and the loop runs one step past wLimT(1), so {40, 240} tries flows 40 to
   ''' 241.
   ''' </summary>
   Private Sub Calor2TubosH(ByRef l As DataRow, c As DataRow, wLimT() As Integer)

      Dim DELTATA, potc As Double

      ' Air power depends only on Vls and the class temperatures, so the chosen water flow never
      ' changes it.
      l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
      If miVw_C <> Nothing Then
         l("VW_C") = miVw_C
         l("PotenciaAgua_C") = potenciaH(l, c, "CALOR")
         ' The flow is divided by 3600 to turn an hourly figure into a per-second one, and Abs
         ' keeps the rise positive whatever sign potenciaH returns.
         l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
      Else
         DELTATA = l("SaltoTermicoAgua_C")
         potc = 0
         For Vw As Integer = wLimT(0) To wLimT(1) + 1
            l("VW_C") = Vw
            l("PotenciaAgua_C") = potenciaH(l, c, "CALOR")
            l("SaltoTermicoAgua_C") = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (Vw / 3600) * AguaD)
            potc = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (Vw / 3600) * AguaD)
            ' A flow whose rise is above the target moves on to the next one. If no flow
            ' qualifies, the row keeps the values of the last flow tried.
            If potc > DELTATA Then
            Else
               Exit For
            End If
         Next

      End If

      ' The parts are rounded before they are summed, so the total matches the shown parts: 1234.6
      ' and 500.4 give 1235 + 500 = 1735.
      l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)
      l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
      l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")
      l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)
      l("PerdidaCargaAgua_C") = Math.Round(PerdidaCargaAgua(l, c, "C"), 1)

   End Sub

   ''' <summary>
   ''' Works like Calor2TubosH, but the range is fixed at 40 to 241 and the loop never rewrites the
   ''' rise. After a search, the row therefore keeps the target rise, not the rise at the chosen
   ''' flow.
   ''' </summary>
   Private Sub CalorH(ByRef l As DataRow, c As DataRow)

      Dim DELTATA, potc As Double

      l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
      If miVw_C <> Nothing Then
         l("PotenciaAgua_C") = potenciaH(l, c, "CALOR")
         ' "_c" and "_C" reach the same column, because DataRow name lookups ignore case unless
         ' the table has names that differ only by case.
         l("SaltoTermicoAgua_c") = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD)
      Else
         DELTATA = l("SaltoTermicoAgua_C")
         potc = 0
         For Vw As Integer = 40 To 241
            l("VW_C") = Vw
            l("PotenciaAgua_C") = potenciaH(l, c, "CALOR")
            potc = Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (Vw / 3600) * AguaD)
            If potc > DELTATA Then
            Else
               Exit For
            End If
         Next
      End If

      l("PotenciaAire_c") = Math.Round(l("PotenciaAire_c"), 0)
      l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
      l("PotenciaTotal_c") = l("PotenciaAire_c") + l("PotenciaAgua_C")
      l("SaltoTermicoAgua_c") = Math.Round(l("SaltoTermicoAgua_c"), 1)
      l("PerdidaCargaAgua_C") = Math.Round(PerdidaCargaAgua(l, c, "C"), 1)

   End Sub

   ''' <summary>
   ''' "FRIO" reads the _F flow and temperatures, and any other uso reads the _C ones. Five cubics
   ''' in Vls give the coefficients of a quartic in water flow, which is then divided by 10, scaled
   ''' by (T2 - Tw) and RND, and negated. With only G000 = 1, RND = 1, T2 = 20 and Tw = 45, the
   ''' result is 1/10 * -25 * -1 = 2.5.
   ''' </summary>
   Private Function potenciaH(l As DataRow, c As DataRow, uso As String) As Double


      Dim Vls, VWCF, T2CF, TWCF, POL5, POL4, POL3, POL2, POL1 As Double
      Vls = l("Vls")
      VWCF = If(uso = "FRIO", l("Vw_F"), l("Vw_C"))
      T2CF = If(uso = "FRIO", l("T2_F"), l("T2_C"))
      TWCF = If(uso = "FRIO", l("Tw_F"), l("Tw_C"))

      POL5 = c("G403") * Vls ^ 3 + c("G402") * Vls ^ 2 + c("G401") * Vls + c("G400")
      POL4 = c("G303") * Vls ^ 3 + c("G302") * Vls ^ 2 + c("G301") * Vls + c("G300")
      POL3 = c("G203") * Vls ^ 3 + c("G202") * Vls ^ 2 + c("G201") * Vls + c("G200")
      POL2 = c("G103") * Vls ^ 3 + c("G102") * Vls ^ 2 + c("G101") * Vls + c("G100")
      POL1 = c("G003") * Vls ^ 3 + c("G002") * Vls ^ 2 + c("G001") * Vls + c("G000")
      Dim divisor As Integer = 10

      Return CDbl((POL5 * VWCF ^ 4 + POL4 * VWCF ^ 3 + POL3 * VWCF ^ 2 + POL2 * VWCF + POL1) / divisor * (T2CF - TWCF) * c("RND")) * -1

   End Function
   ''' <summary>
   ''' A row is returned only on exactly one match, and zero or several matches give Nothing.
   ''' LONGITUD and DIAMETRO are compared as numbers, and CONEXIONES is matched against nBocas.
   ''' </summary>
   Private Function buscaCoeB(linACT As DataRow, Optional USO As String = "FRIO") As DataRow
      Dim filtro As String
      Dim modelo As String = "DISA-B"

      filtro = "Modelo ='" & modelo & "' AND " & _
              "USO ='" & USO & "' AND " & _
              "TOBERAS ='" & linACT("TOBERAS") & "'" & _
              " AND LONGITUD =" & linACT("LONGITUD") & _
              " AND nBocas ='" & linACT("CONEXIONES") & "'" & _
              " AND DIAMETRO =" & linACT("DIAMETRO")
      Dim filas() As DataRow = CoefB.Tables(1).Select(filtro)
      If filas.Length = 1 Then
         Return filas(0)
      Else
         Return Nothing
      End If

   End Function
   ''' <summary>
   ''' Like buscaCoeB, this returns the single matching row or Nothing. Techo goes into the filter
   ''' as given.
   ''' </summary>
   Private Function buscaVelB(linACT As DataRow, Techo As String) As DataRow
      Dim filtro As String
      Dim REJILLA As String

      ' Any "-Z" in OPCIONES selects the REJILLA = "SI" rows, and anything else selects "NO".
      REJILLA = If(linACT("OPCIONES").ToString.Contains("-Z"), "SI", "NO")

      filtro = "Modelo ='DISA-B' AND " & _
              "TECHO='" & Techo & "' AND " & _
              "REJILLA ='" & REJILLA & "' AND " & _
              "TOBERAS ='" & linACT("TOBERAS") & "'" & _
              " AND LONGITUD =" & linACT("LONGITUD")
      Dim filas() As DataRow = VeloB.Tables(1).Select(filtro)
      If filas.Length = 1 Then
         Return filas(0)
      Else
         Return Nothing
      End If

   End Function
   ''' <summary>
   ''' The cooling counterpart of CalorH, searching flows 50 to 401 against the target in
   ''' SaltoTermicoAgua_f.
   ''' </summary>
   Private Sub FrioB(ByRef l As DataRow, c As DataRow)

      Dim DELTATA, potc As Double
      l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)
      If miVw_F <> Nothing Then
         ' Water power scales linearly with length: (LONGITUD - 225) / 1075 is 1 at 1300, 0.5 at
         ' 762.5 and 0 at 225.
         l("PotenciaAgua_F") = potenciaB(l, c, "FRIO") * (l("LONGITUD") - 225) / 1075
         l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
      Else
         DELTATA = l("SaltoTermicoAgua_f")
         potc = 0
         For Vw As Integer = 50 To 401
            l("VW_f") = Vw
            l("PotenciaAgua_F") = potenciaB(l, c, "FRIO") * (l("LONGITUD") - 225) / 1075
            potc = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (Vw / 3600) * AguaD)

            If potc > DELTATA Then
            Else
               Exit For
            End If
         Next
      End If

      ' Both powers are negated after rounding, so cooling is reported with the sign opposite to
      ' the formulas, and the total adds the negated parts.
      l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
      l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
      l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
      l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
      l("PerdidaCargaAgua_f") = Math.Round(PerdidaCargaAgua(l, c, "F"), 1)

   End Sub
   ''' <summary>
   ''' Identical in steps and flow range to FrioB.
   ''' </summary>
   Private Sub Frio2TubosB(ByRef l As DataRow, c As DataRow)

      Dim DELTATA, potc As Double
      l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)
      If miVw_F <> Nothing Then
         l("PotenciaAgua_F") = potenciaB(l, c, "FRIO") * (l("LONGITUD") - 225) / 1075
         l("SaltoTermicoAgua_f") = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD)
      Else
         DELTATA = l("SaltoTermicoAgua_f")
         potc = 0
         For Vw As Integer = 50 To 401
            l("VW_f") = Vw
            l("PotenciaAgua_F") = potenciaB(l, c, "FRIO") * (l("LONGITUD") - 225) / 1075
            potc = Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (Vw / 3600) * AguaD)
            If potc > DELTATA Then
            Else
               Exit For
            End If
         Next
      End If

      l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
      l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
      l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
      l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)
      ' Called only once the row holds its final flow and rounded figures.
      l("PerdidaCargaAgua_f") = Math.Round(PerdidaCargaAgua(l, c, "F"), 1)

   End Sub

End Class
End Namespace
