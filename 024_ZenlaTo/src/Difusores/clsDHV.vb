' Builds the catalogue rows for one diffuser family from loaded model and coefficient tables. The
' constructor loads both tables and sets the input limits. misModelos then adds the code-part
' columns to dtModelos and selects pattern rows by the chosen TIPO and, if set, NW. For each
' pattern it fills a row from the inherited selection fields, finds one coefficient row and solves
' the missing values among VZU, LWA, APT, VMAX, X, XKR and ATOK. Rows that pass lineaValida get a
' code and descriptions (and octave-band levels when LWA is at most 70), then are added to
' dtModelos and counted in miConteo.
Imports ZenlaTo.Difusores.datos
Imports System.Math
Imports BELVOVIA.Calculators.Extensions

Namespace Difusores
''' <summary>
''' DifusoresHelicoidalesVarioplan
''' </summary>
	Public Class clsDHV
        Inherits clsBaseDif
        Implements Difusores.IDHV
        Protected dtPatron As DataTable
        Protected Coef As New DataSet
        ''' <summary>
        ''' Filled by the field initializer before the constructor body runs, so the octave offsets
        ''' are ready for FrLwa.
        ''' </summary>
        Private listFrs As List(Of Frs) = cargaFrs()

		Public Sub New()

			MyBase.New()
            SLdata = New clsSacaDatosDifusores("DHV")
            MyBase.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
		End Sub

		Public Overrides Sub misModelos()

			' adaptaTable must run first because nuevalinea writes the x columns it creates. A
			' second call on the same dtModelos would add the columns again, which DataTable
			' rejects with a duplicate-name exception.
			adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()

            ' With miNW = 0 the filter is "TIPO = 'T1' " and matches every size of that type; with
            ' miNW = 400 it becomes "TIPO = 'T1'  AND NW = 400".
            Dim filtro = String.Format("TIPO = '{0}' {1}",
                miTIPO,
                If(miNW <> 0, $" AND NW = {miNW}", ""))
            ' ImportRow copies only the columns whose names match, so each pattern row keeps just
            ' TIPO and NW.
            For Each lin As DataRow In Difusores.tables(1).Select(filtro)
                dtPatron.ImportRow(lin)
            Next
        End Sub

        Private Sub llenaTIPOs()
            For Each lin As DataRow In dtPatron.Rows
                Call unDHV(lin)
            Next
        End Sub

        Private Sub unDHV(linea As DataRow)
            ' Any exception while building the row is caught and dropped, so that pattern yields
            ' no model and miConteo is not incremented.
            Try
                Dim nuevalinea As DataRow = Me.nuevalinea(dtModelos)
                nuevalinea("TIPO") = linea("TIPO")
                nuevalinea("NW") = linea("NW")
                ' Overrides the size part taken from _xCodigo so the generated code shows this
                ' pattern's NW.
                nuevalinea("xNW") = linea("NW")
                Dim c As DataRow = buscaCoe(nuevalinea)

                ' With zero or several matching coefficient rows the pattern is skipped.
                If c Is Nothing Then Exit Sub
                ' The body runs four times because one pass can fill a value that another formula
                ' needs. For example, VZU solved from VMAX and X only happens after the LWA and
                ' APT steps, so LWA and APT are filled on the next pass.
                Dim vuelta As Integer = 1
                Do
                    calculoDHV(nuevalinea, c)
                    vuelta += 1
                Loop While vuelta <= 4
                If Me.lineaValida(nuevalinea) Then
                    If nuevalinea("LWA") <= 70 Then FrLwa(nuevalinea)
					nuevalinea("CODIGO") = creaCodigo(nuevalinea)
					nuevalinea("TEXTO") = Me.Descripcion(nuevalinea("CODIGO"))
                    nuevalinea("DC_TEXTO") = Me.SacaTextoDC(nuevalinea)
                    dtModelos.Rows.Add(nuevalinea)
                    miConteo += 1
                    RowToObject(nuevalinea)
                End If
			Catch ex As Exception
			End Try
		End Sub

        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim nl As DataRow = Me.addLin(dtModelos)
            'limpia valores
            nl("TIPO") = ""
            nl("NW") = 0
            ' An empty air selection defaults to "Z".
            nl("AIRE") = If(miAire = "", "Z", miAire)
            nl("COMPUERTA") = miCompuerta
            nl("SAK") = miSak
            nl("VZU") = miVzu
            nl("LWA") = miLwa
            nl("APT") = miAPT
            nl("X") = miX
            nl("Y") = miY
            nl("VMAX") = miVMAX
            nl("ATOH") = miATOH
            nl("ATOK") = miATOK
            nl("XKR") = miXKR
            nl("YH") = miYH
            nl("I") = miI
            nl("TV") = miTV
            nl("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            nl("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            nl("PRECIO") = 0
            nl("PG") = ""

            ' _xCodigo must split into at least nine hyphen-separated parts. Fewer parts raise an
            ' index error, which unDHV catches, discarding the row.
            Dim ss() As String = _xCodigo.Split("-")
            nl("xTipo") = ss(0)
            nl("xEjecucion") = ss(1)
            nl("xAire") = ss(2)
            nl("xNW") = ss(3)
            nl("xMaterial") = ss(4)
            nl("xBarniz") = ss(5)
            nl("xMontaje") = ss(6)
            nl("xPlaca") = ss(7)
            nl("xUnion") = ss(8)
            Return nl
        End Function

        Private Sub calculoDHV(ByRef la As DataRow, c As DataRow)
            ' A zero means "unknown". LWA = A1 + B1·ln(VZU) and APT = 1.2·(VZU/CW)². Each pair of
            ' lines solves one of these relations for whichever side is missing. With A1 = 10, B1
            ' = 10 and VZU = 1000, LWA = 10 + 10·6.908 ≈ 79. Going back, exp(6.9) gives VZU ≈ 992,
            ' so the rounding means the inverse is not exact.
            If la("VZU") = 0 And la("LWA") <> 0 Then
                la("VZU") = calGen.miRedondeo(Exp((la("LWA") - c("A1")) / c("B1")), 0)
            End If
            If la("VZU") = 0 And la("APT") <> 0 Then
                la("VZU") = calGen.miRedondeo(c("CW") * Sqrt(la("APT") / 1.2), 0)
            End If
            If la("LWA") = 0 And la("VZU") <> 0 Then
                la("LWA") = calGen.miRedondeo(c("A1") + c("B1") * Log(la("VZU")), 0)
            End If
            If la("APT") = 0 And la("VZU") <> 0 Then
                la("APT") = calGen.miRedondeo((la("VZU") / c("CW")) ^ 2 * 1.2, 0)
            End If

            ' Throw and velocity relations apply to every air type except "A". They are VMAX =
            ' KV·VZU^NV·X^MV and XKR = KX·ATOK^NX·VZU^MX, each solved for its one missing term.
            ' VZU is rounded to 0 decimals, VMAX, X and XKR to 2, and ATOK to 1.
            If la("AIRE") <> "A" Then
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = calGen.miRedondeo(c("KV") * la("VZU") ^ c("NV") * la("X") ^ c("MV"), 2)
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = calGen.miRedondeo((la("VMAX") / (c("KV") * la("X") ^ c("MV"))) ^ (1 / c("NV")), 0)
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = calGen.miRedondeo((la("VMAX") / (c("KV") * la("VZU") ^ c("NV"))) ^ (1 / c("MV")), 2)
                If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then la("XKR") = calGen.miRedondeo(c("KX") * la("ATOK") ^ c("NX") * la("VZU") ^ c("MX"), 2)
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then la("VZU") = calGen.miRedondeo((la("XKR") / (c("KX") * la("ATOK") ^ c("NX"))) ^ (1 / c("MX")), 0)
                If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then la("ATOK") = calGen.miRedondeo((la("XKR") / (c("KX") * la("VZU") ^ c("MX"))) ^ (1 / c("NX")), 1)
            End If
        End Sub

        Private Function buscaCoe(linACT As DataRow) As DataRow
            ' PLENUM is "SI" only when SAK is "SRK". COMPUERTA is written without quotes, so it is
            ' compared as a non-string value.
            Dim l = $"TIPO ='{linACT("TIPO")}' AND NW={linACT("NW")} AND PLENUM ='{If(linACT("SAK") = "SRK", "SI", "NO")}'" +
                $" AND COMPUERTA ={linACT("COMPUERTA")} AND AIRE='{linACT("AIRE")}'"
            Dim fs = Coef.tables(1).Select(l)
            If fs.Count = 1 Then
                Return fs(0)
            Else
                Return Nothing
            End If
        End Function

        Private Sub iniLimites()
            ' Each limit is a two-element array. The ones created with New Double(1) hold zeros.
            ' VZU is limited to 60–3000, APT to 0–300, LWA to 0–70, X to 0.5–5, VMAX to 0.1–1,
            ' ATOK to 4–12 and XKR to 1–6.
            Dim minmax As Integer() = {60, 3000}
            Dim minmax0_300 As Integer() = {0, 300}
            Dim minmax0_70 As Integer() = {0, 70}
            Dim xX As Double() = {0.5, 5}
            Dim xY As Double() = New Double(1) {}
            Dim xVmax As Double() = {0.1, 1}
            Dim xAth As Double() = New Double(1) {}
            Dim xAtk As Double() = {4, 12}
            Dim xXkr As Double() = {1, 6}
            Dim xYkr As Double() = New Double(1) {}
            Dim xI As Double() = New Double(1) {}
            Dim xTV As Double() = New Double(1) {}

			VZULim = minmax
			AptLim = minmax0_300
			LwaLim = minmax0_70
			XLim = xX
			YLim = xY
			VmaxLim = xVmax
			AthLim = xAth
			AtkLim = xAtk
			XkrLim = xXkr
			YhLim = xYkr
			ILim = xI
			TvLim = xTV
		End Sub

        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xPlaca", GetType(String))
            dtModelos.Columns.Add("xUnion", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

		''' <summary>
		''' Joins the nine x parts with hyphens. Descripcion relies on this exact order when it
		''' splits the code back.
		''' </summary>
		Protected Overridable Overloads Function creaCodigo(lin As DataRow) As String
            Return $"{lin("xTipo")}-{lin("xEjecucion")}-{lin("xAire")}-{lin("xNW")}-{lin("xMaterial")}-{lin("xBarniz")}-{lin("xMontaje")}-{lin("xPlaca")}-{lin("xUnion")}"
        End Function

        Protected Overridable Function SacaTextoDC(lin As DataRow) As String
            ' SAK "SRK" maps to the "SK" text and any other value maps to "FL".
            Dim sk As String = If(lin("SAK") = "SRK", "SK", "FL")
            Return $"{busTexto("DC_COMPUERTA", lin("COMPUERTA"))} | {busTexto("DC_SK", sk)}"
        End Function

        ''' <summary>
        ''' Genera la descripcion del difusor
        ''' </summary>
        ''' <param name="codigo">Código del difusor</param>
        ''' <returns>Cadena que contiene todos los textos. Separados por | </returns>
        Public Overrides Function Descripcion(codigo As String) As String Implements IDHV.Descripcion
            ' The code must have at least nine parts. Part n is looked up in the text group at the
            ' same position as in creaCodigo.
            Dim c As String() = codigo.Split("-")
            Return $"{busTexto("TIPO", c(0))} | {busTexto("EJECUCION", c(1))} | {busTexto("AIRE", c(2))} | {busTexto("NW", c(3))} | {busTexto("MATERIAL", c(4))} | {busTexto("BARNIZ", c(5))} | {busTexto("MONTAJE", c(6))} | {busTexto("PLACA", c(7))} | {busTexto("UNION", c(8))}"
        End Function

        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            ' If no entry matches (for example an AIRE other than "A" or "Z"), Find returns a
            ' default Frs with zero offsets, so every band equals LWA.
            Dim fr = showFrs("DHV", miLin("AIRE"), If(miLin("SAK") = "SRK", True, False))
            Dim fr63 As Integer = Math.Round(miLin("LWA") + fr.F63, 0)
            Dim fr125 As Integer = Math.Round(miLin("LWA") + fr.F125, 0)
            Dim fr250 As Integer = Math.Round(miLin("LWA") + fr.F250, 0)
            Dim fr500 As Integer = Math.Round(miLin("LWA") + fr.F500, 0)
            Dim fr1000 As Integer = Math.Round(miLin("LWA") + fr.F1000, 0)
            Dim fr2000 As Integer = Math.Round(miLin("LWA") + fr.F2000, 0)
            Dim fr4000 As Integer = Math.Round(miLin("LWA") + fr.F4000, 0)
            Dim fr8000 As Integer = Math.Round(miLin("LWA") + fr.F8000, 0)
            ' Each band is clamped to a floor of 15. With LWA = 30, air "A" and SK, F8000 gives 30
            ' − 21 = 9, which is stored as 15, while F63 gives 45.
            miLin("f63str") = If(fr63 < 15, 15, fr63)
            miLin("f125str") = If(fr125 < 15, 15, fr125)
            miLin("f250str") = If(fr250 < 15, 15, fr250)
            miLin("f500str") = If(fr500 < 15, 15, fr500)
            miLin("f1000str") = If(fr1000 < 15, 15, fr1000)
            miLin("f2000str") = If(fr2000 < 15, 15, fr2000)
            miLin("f4000str") = If(fr4000 < 15, 15, fr4000)
            miLin("f8000str") = If(fr8000 < 15, 15, fr8000)
        End Sub

        Private Function cargaFrs() As List(Of Frs)
            Try
                ' The offsets are in dB, added to LWA per octave band. The two "Z" entries are
                ' identical, so the SK flag changes the result only for air "A".
                Return New List(Of Frs) From {
                    New Frs With {.Modelo = "DHV", .Aire = "A", .SK = True, .F63 = 15, .F125 = 7, .F250 = 1, .F500 = -4, .F1000 = -6, .F2000 = -10, .F4000 = -15, .F8000 = -21},
                    New Frs With {.Modelo = "DHV", .Aire = "A", .SK = False, .F63 = 20, .F125 = -7, .F250 = -6, .F500 = -7, .F1000 = -5, .F2000 = -7, .F4000 = -14, .F8000 = -20},
                    New Frs With {.Modelo = "DHV", .Aire = "Z", .SK = True, .F63 = 13, .F125 = 8, .F250 = 3, .F500 = -3, .F1000 = -7, .F2000 = -13, .F4000 = -18, .F8000 = -23},
                    New Frs With {.Modelo = "DHV", .Aire = "Z", .SK = False, .F63 = 13, .F125 = 8, .F250 = 3, .F500 = -3, .F1000 = -7, .F2000 = -13, .F4000 = -18, .F8000 = -23}}
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function showFrs(model As String, aire As String, SK As Boolean) As Frs
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Aire = aire And fr.SK = SK)
        End Function

        Private Structure Frs
            Public Modelo As String
            Public Aire As String
            Public SK As Boolean
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure
    End Class
End Namespace
