' Computes heating results for DISA 360 units and looks up coefficient, velocity and description
' rows held in DataTables. Both heating routines fill a result row in the same order: air power
' from airflow and the air temperature difference, then water power from potencia360, then the
' water temperature drop, rounding and pressure drop. When miVw_C is zero they try integer water
' flows in turn until the drop falls to the target already stored in the row. sacaTexto builds a
' description from text rows that busTexto finds by variable and option.
Imports SelroLix.disa
Imports BELVOVIA.Calculators.Extensions
Imports Belvovia.Luft.Infrastructure
Namespace disa
Partial Public Class clsDISA
    Implements IDISA


    ''' <summary>
    ''' wLimT(0) and wLimT(1) bound the water flows tried when miVw_C is zero. The row must already
    ''' hold the target drop in SaltoTermicoAgua_C.
    ''' </summary>
    Private Sub Calor2Tubos360(ByRef l As DataRow, c As DataRow, wLimT As Integer())
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
        If miVw_C Then
            l("VW_C") = miVw_C
            l("PotenciaAgua_C") = potencia360(l, c, "CALOR")
            ' The drop is kW divided by AguaCE times flow per second times AguaD. For example,
            ' 1000 W at 3600 gives 1 / (AguaCE * 1 * AguaD).
            l("SaltoTermicoAgua_C") = Math.Abs((l("PotenciaAgua_C") / 1000)) / (Me.AguaCE * (miVw_C / 3600) * Me.AguaD)
        Else
            Dim difAnt As Double
            Dim st As Double = l("SaltoTermicoAgua_C")
            difAnt = 0
            ' The upper bound is wLimT(1) + 1, so one flow past the limit is also tried. Each try
            ' overwrites VW_C, water power and drop in the row.
            For vw As Integer = wLimT(0) To wLimT(1) + 1
                l("VW_C") = vw
                l("PotenciaAgua_C") = potencia360(l, c, "CALOR")
                l("SaltoTermicoAgua_C") = Math.Abs((l("PotenciaAgua_C") / 1000)) / (Me.AguaCE * (vw / 3600) * Me.AguaD)
                difAnt = Math.Abs((l("PotenciaAgua_C") / 1000)) / (Me.AguaCE * (vw / 3600) * Me.AguaD)
                If difAnt <= st Then
                    ' Stops at the first flow whose drop is at or below the target. If none is,
                    ' the row keeps the values of the last flow tried.
                    Exit For
                End If
            Next
        End If

        ' Both powers are rounded before they are summed, so the total equals the sum of the
        ' stored rounded parts.
        l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)
        l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
        l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)
        ' The pressure drop is computed last, so it uses whichever VW_C the branch above left in
        ' the row.
        l("PerdidaCargaAgua_C") = Math.Round(PerdidaCargaAgua(l, c, "C"), 1)
    End Sub

    Private Sub Calor360(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)
        ' Unlike Calor2Tubos360, this fixed-flow branch does not write miVw_C into VW_C, so
        ' potencia360 reads whatever VW_C the row already holds.
        If miVw_C Then
            l("PotenciaAgua_C") = potencia360(l, c, "CALOR")
            l("SaltoTermicoAgua_c") = Math.Abs((l("PotenciaAgua_C") / 1000)) / (Me.AguaCE * (miVw_C / 3600) * Me.AguaD)

        Else
            Dim difAnt As Double
            Dim st As Double = l("SaltoTermicoAgua_C")
            difAnt = 0
            ' The flow range here is fixed at 40 through 241. The loop never writes the drop back,
            ' so SaltoTermicoAgua_C keeps the target value read above.
            For vw As Integer = 40 To 240 + 1
                l("VW_C") = vw
                l("PotenciaAgua_C") = potencia360(l, c, "CALOR")
                difAnt = Math.Abs((l("PotenciaAgua_C") / 1000)) / (Me.AguaCE * (vw / 3600) * Me.AguaD)
                If difAnt <= st Then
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

    Private Function potencia360(l As DataRow, c As DataRow, uso As String) As Double
        Dim Vls As Double = l("Vls")
        Dim Vw As Double = If(uso = "FRIO", l("Vw_F"), l("Vw_C"))
        Dim T2 As Double = If(uso = "FRIO", l("T2_F"), l("T2_C"))
        Dim TW As Double = If(uso = "FRIO", l("Tw_F"), l("Tw_C"))
        ' Each of these five cubics in airflow Vls becomes one coefficient of the quartic in water
        ' flow below. Their names pair the G4xx to G0xx columns with the fourth through zeroth
        ' powers of Vw.
        Dim G460 As Double = c("G403") * Math.Pow(Vls, 3) + c("G402") * Math.Pow(Vls, 2) + c("G401") * Vls + c("G400")
        Dim G230 As Double = c("G303") * Math.Pow(Vls, 3) + c("G302") * Math.Pow(Vls, 2) + c("G301") * Vls + c("G300")
        Dim G140 As Double = c("G203") * Math.Pow(Vls, 3) + c("G202") * Math.Pow(Vls, 2) + c("G201") * Vls + c("G200")
        Dim G72 As Double = c("G103") * Math.Pow(Vls, 3) + c("G102") * Math.Pow(Vls, 2) + c("G101") * Vls + c("G100")
        Dim G34 As Double = c("G003") * Math.Pow(Vls, 3) + c("G002") * Math.Pow(Vls, 2) + c("G001") * Vls + c("G000")


        Dim K As Integer = 10
        ' Example: a quartic value of 500 with T2 - TW = -20 gives 500 / 10 * -20 = -1000. With
        ' RND = 1, the next line turns this into 1000.
        potencia360 = (G460 * (Vw ^ 4) + G230 * (Vw ^ 3) + G140 * (Vw ^ 2) + G72 * Vw + G34) / K * (T2 - TW)
        potencia360 = potencia360 * c("RND") * -1

    End Function

    Private Function buscaCoeW(linACT As DataRow) As DataRow
        Dim filtro As String
        ' Builds a DataTable.Select expression. TOBERAS is quoted as text, while RANURAS,
        ' LONGITUD, CONEXIONES and DIAMETRO go in unquoted as numbers.
        filtro = "Modelo ='DISA-W' AND " &
            "RANURAS=" & linACT("RANURAS") & " AND " &
            "TOBERAS ='" & linACT("TOBERAS") & "'" & " AND " &
            "LONGITUD =" & linACT("LONGITUD") & " AND " &
            "CONEXIONES =" & linACT("CONEXIONES") & " AND " &
            "DIAMETRO =" & linACT("DIAMETRO")
        Dim DR0() As DataRow = CoefW.Tables(1).Select(filtro)
        ' Zero matches and several matches both return Nothing, so callers get a row only when the
        ' filter is unambiguous.
        If DR0.Length = 1 Then
            buscaCoeW = DR0(0)
        Else
            buscaCoeW = Nothing
        End If
    End Function

    Private Function buscaVelW(linACT As DataRow, Techo As String) As DataRow
        Dim filtro As String
        ' Matches on ceiling type, nozzle configuration and length only, against VeloW rather than
        ' CoefW.
        filtro = "Modelo ='DISA-W' AND " &
            "TECHO='" & Techo & "' AND " &
            "TOBERAS ='" & linACT("TOBERAS") & "'" & " AND " &
            "LONGITUD =" & linACT("LONGITUD")
        Dim DR0() As DataRow = VeloW.Tables(1).Select(filtro)
        If DR0.Length = 1 Then
            buscaVelW = DR0(0)
        Else
            buscaVelW = Nothing
        End If
    End Function

    Public Function sacaTexto(l As DataRow) As String Implements IDISA.sacaTexto
        sacaTexto = ""
        sacaTexto = sacaTexto & busTexto("CODIGO", "CODIGO") & " " & creaCodigo(l) & vbCrLf
        ' The tests run in order and the first match wins. A model containing both "360" and "B"
        ' maps to "360", and one matching none maps to "H".
        Dim modelo As String = If(l("Modelo").ToString.Contains("W"), "W",
            If(l("Modelo").ToString.Contains("300"), "300",
            If(l("Modelo").ToString.Contains("601"), "601",
            If(l("Modelo").ToString.Contains("360"), "360",
            If(l("Modelo").ToString.Contains("B"), "B", "H")))))
        ' Replace is called on busTexto's result, so this line needs a matching Modelo text row. A
        ' Nothing result has no Replace.
        sacaTexto = sacaTexto & busTexto("Modelo", modelo).Replace("<NL>", l("LONGITUD")).Replace("<LG>", l("LG")).Replace("<NW>", l("NW")) & vbCrLf

        If Me.miBandeja <> "" Then sacaTexto = sacaTexto & " " & busTexto("BANDEJACONDENSADOS", "--")
        If Me.miLamas <> "" Then sacaTexto = sacaTexto & " " & busTexto("LAMAS", miLamas)

        If Me.miDifusor <> "" Then sacaTexto = sacaTexto & " " & busTexto("DIFUSOR", miDifusor)
        If Me.miCarcasa <> "" Then sacaTexto = sacaTexto & " " & busTexto("CARCASA", miCarcasa)
        sacaTexto = sacaTexto & " " & busTexto("TOBERAS", "TOBERAS").Replace("<config>", l("TOBERAS"))
        ' 360 models leave the slot text out, and their water connection text below is looked up
        ' with a "_360" suffix.
        sacaTexto = sacaTexto & If(l("Modelo").ToString.Contains("360"), "", " " & busTexto("R", l("RANURAS")))
        sacaTexto = sacaTexto & " " & busTexto("CON_DIA", l("CONEXIONES")).Replace("<D>", l("DIAMETRO"))
        sacaTexto = sacaTexto & " " & busTexto("CO_AIRE", l("CONAIRE"))
        sacaTexto = sacaTexto & " " & busTexto("CO_AGUA", If(l("Modelo").ToString.Contains("360"), l("CONAGUA") & "_360", l("CONAGUA")))

        ' Valve text is added only when the model contains "-B" and OPCIONES contains "V".
        sacaTexto = sacaTexto & If((l("Modelo").ToString.Contains("-B") AndAlso l("OPCIONES").ToString.Contains("V")), " " & busTexto("VALVULAS", "--"), "")
        If Me.miRemate <> "" Then sacaTexto = sacaTexto & " " & busTexto("REMATE", miRemate)

    End Function

    Public Function busTexto(var As String, opc As String) As String Implements IDISA.busTexto
        ' Both keys are quoted as text. busTexto returns a text only when exactly one row matches,
        ' otherwise Nothing.
        Dim DR0() As DataRow = textos.Select("var ='" & var & "' AND opc='" & opc & "'")
        If DR0.Length = 1 Then
            busTexto = DR0(0)("texto")
        Else
            busTexto = Nothing
        End If
    End Function

End Class
End Namespace
