' Builds the rows of a model table for the "HK" type: one candidate row for each catalogue size
' that matches the requested width and height filters. Each row's missing quantities (APT, VSTIRN,
' ANGULO, VZU, VLECK and the sound values) are computed from the two quantities that are known.
' The constructor loads the catalogue, the value limits and two angle-coefficient tables.
' misModelos then runs adaptaTable, creaPatron and llenaTIPOs in that order. llenaTIPOs sends each
' pattern row through nuevalinea, the open or closed calculation, lineaValida and the code and
' description builders. Only rows that pass validation reach dtModelos and are counted in
' miConteo.
Namespace Clapetas
    Public Class HK
        Inherits BaseKLP
        Implements IHK


        'Constructor----------------------------------------------------------------------------------------
        Public Sub New()
            ' The coefficient lists must be loaded here, before misModelos runs, because the
            ' calculation methods read the kGradosConducto and kGradosLibre fields rather than
            ' loading them on demand.
            SLdata = New QuaviLia.datos.DatosClapetas("HK")
            Clapetas = SLdata.sacaDatos("MOD")
            iniLimites()
            kGradosConducto = kGradosConductoCarga()
            kGradosLibre = kGradosLibreCarga()
            miConteo = 0
        End Sub


        ''' <summary>
        ''' Holds the TIPO, B and H rows that creaPatron selected; llenaTIPOs creates one candidate
        ''' model row per entry.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Each entry covers angles up to its Grados value, and the entries are listed in ascending
        ''' order. Both the FirstOrDefault lookups and the bracket walk in GradosVstirnApt rely on
        ''' that order.
        ''' </summary>
        Protected kGradosConducto As List(Of kAnguloDTO)
        Protected kGradosLibre As List(Of kAnguloDTO)
        ''' <summary>
        ''' Appears in both inversions of the APT formula. Because 2 / rho = 1 / 0.6, the
        ''' VSTIRN-from-APT formula is the exact inverse of the 0.6·a·V² forward formula.
        ''' </summary>
        Private Const rho As Double = 1.2

        ''' <summary>
        ''' The order is required: nuevalinea writes the x-columns that adaptaTable creates, and
        ''' llenaTIPOs reads dtPatron, which creaPatron fills. A second call on the same instance
        ''' would add the x-columns again, and DataTable.Columns.Add rejects a duplicate column
        ''' name.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub


        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(System.String))
            dtPatron.Columns.Add("B", GetType(System.Int32))
            dtPatron.Columns.Add("H", GetType(System.Int32))
            dtPatron.AcceptChanges()

            ' Only miTIPO "HK-K" selects the "HK-K" catalogue rows; any other value, such as
            ' "HK-P", selects TIPO = 'HK'.
            Dim filtro As String = "TIPO = " & IIf(miTIPO = "HK-K", "'HK-K'", "'HK'")
            ' Agrega condiciones dinámicas al filtro
            If miH <> 0 Then
                Select Case miHx
                    Case 0
                        filtro &= " AND H = " & miH
                    Case 1
                        filtro &= " AND H <= " & miH
                    Case 2
                        filtro &= " AND H >= " & miH
                End Select

            End If

            ' Width uses the same scheme with miB and miBx.
            If miB <> 0 Then
                Select Case miBx
                    Case 0
                        filtro &= " AND B = " & miB
                    Case 1
                        filtro &= " AND B <= " & miB
                    Case 2
                        filtro &= " AND B >= " & miB
                End Select
            End If
            ' When no catalogue row matches, dtPatron stays empty, llenaTIPOs adds nothing and
            ' miConteo stays 0.
            Dim dr As DataRow() = Clapetas.Tables(1).Select(filtro)
            ' Importa las filas del filtro a dtPatron
            For Each l As DataRow In dr
                dtPatron.ImportRow(l)
            Next
        End Sub

        Public Sub llenaTIPOs()
            For Each l As DataRow In dtPatron.Rows
                unHKP(l)
            Next

        End Sub

        ''' <summary>
        ''' xAnchura and xAltura are overwritten with the pattern's B and H, so the code built later
        ''' carries the real size rather than the parts split from _xCodigo.
        ''' </summary>
        Private Sub unHKP(ByVal linea As DataRow)
            Dim myRow As DataRow
            myRow = nuevalinea(dtModelos)
            myRow("TIPO") = miTIPO
            myRow("H") = linea.Item("H")
            myRow("B") = linea.Item("B")
            myRow("xAnchura") = linea.Item("B")
            myRow("xAltura") = linea.Item("H")

            ' COMPUERTA "100" goes through the open-named calculations. Any other value takes the
            ' calculoHKPclose path.
            If myRow.Item("COMPUERTA") = "100" Then
                ' VSTIRN is derived before the calculation because CalculoPor only counts positive
                ' values, so a VSTIRN derived from VZU can enable the "GRADOS+VS" or "VS+…" modes.
                If myRow("VSTIRN") = 0 AndAlso Not (myRow("VZU") = 0) Then myRow("VSTIRN") = calGen.VVarea(myRow("B") * myRow("H"), miVzu, 1)
                ' OPCIONES "L" uses the kGradosLibre coefficients and produces no sound data;
                ' every other option uses the kGradosConducto coefficients and the sound service.
                If myRow("OPCIONES") = "L" Then
                    Call calculoHKPopenLibre(myRow)
                Else
                    Call calculoHKOpenConducto(myRow)
                End If
                ' VZU is filled only after the calculation, because the calculation may have just
                ' produced the VSTIRN it is derived from.
                If myRow("VZU") = 0 Then myRow.Item("VZU") = calGen.VVarea(myRow("B") * myRow("H"), myRow("VSTIRN"), 0)
            Else
                Call calculoHKPclose(myRow)
            End If
            ' lineaValida can still change APT and LWA through its minimum clamps, so the code and
            ' texts are built only afterwards.
            If lineaValida(myRow) Then
                myRow.Item("CODIGO") = CreaCodigo(myRow)
                myRow.Item("TEXTO") = Descripcion(myRow("CODIGO"))
                myRow.Item("DC_TEXTO") = TextoDC(myRow)
                dtModelos.Rows.Add(myRow)
                miConteo += 1
                RowToObject(myRow)
            End If

        End Sub


        ''' <summary>
        ''' The ByRef parameter hides the field of the same name. _xCodigo must split on "-" into at
        ''' least 13 parts, or the indexing below throws. Row defaults come from the mi* fields, and
        ''' an empty miAire becomes "Z".
        ''' </summary>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim myRow As DataRow = addLin(dtModelos)
            myRow("TIPO") = miTIPO
            myRow("H") = 0
            myRow("B") = 0
            myRow("AIRE") = If(miAire = "", "Z", miAire)
            myRow("COMPUERTA") = miCompuerta
            myRow("OPCIONES") = miOpciones
            myRow("ANGULO") = miAngulo
            myRow("VSTIRN") = miVSTIRN
            myRow("VLECK") = miVleck
            myRow("VZU") = miVzu
            myRow("LWA") = miLwa
            myRow("APT") = miAPT
            myRow("PRECIO") = 0
            myRow("PG") = ""
            Dim xPartes() As String = _xCodigo.Split("-"c)
            myRow("xTipo") = xPartes(0)
            myRow("xEjecucion") = xPartes(1)
            myRow("xAnchura") = xPartes(2)
            myRow("xAltura") = xPartes(3)
            myRow("xMaterial") = xPartes(4)
            myRow("xEjecucióneje") = xPartes(5)
            myRow("xLadoaccionamiento") = xPartes(6)
            myRow("xServomotor") = xPartes(7)
            myRow("xServomotorpos") = xPartes(8)
            myRow("xCompuertapos") = xPartes(9)
            myRow("xMarcomontaje") = xPartes(10)
            myRow("xMarcoagujeros") = xPartes(11)
            myRow("xInterruptor") = xPartes(12)
            Return myRow
        End Function

        ''' <summary>
        ''' Picks the calculation mode from the first pair of positive inputs, in fixed priority.
        ''' With ANGULO = 30, VSTIRN = 5 and APT = 100, the result is "GRADOS+VS", so the given APT
        ''' is recomputed and overwritten. With fewer than two positive inputs it returns "", no
        ''' Case matches and the values stay as given.
        ''' </summary>
        Public Function CalculoPor(ByVal l As DataRow) As String
            If l("ANGULO") > 0 And l("VSTIRN") > 0 Then
                Return "GRADOS+VS"
            ElseIf l("ANGULO") > 0 And l("APT") > 0 Then
                Return "GRADOS+APT"
            ElseIf l("ANGULO") > 0 And l("LWA") > 0 Then
                Return "GRADOS+LWA"


            ElseIf l("VSTIRN") > 0 And l("APT") > 0 Then
                Return "VS+APT"
            ElseIf l("VSTIRN") > 0 And l("LWA") > 0 Then
                Return "VS+LWA"

            ElseIf l("APT") > 0 And l("LWA") > 0 Then
                Return "APT+LWA"
            Else
                Return ""
            End If
        End Function
        ''' <summary>
        ''' H and B divided by 1,000,000 give the area. Only the missing one of VLECK and APT is
        ''' computed; the exponent 2.06445… is 1 / 0.48439, so the two formulas invert each other.
        ''' For a 1000 × 1000 size, APT = 100 gives 56.33793 · 100^0.48439 ≈ 524 before
        ''' calGen.miRedondeo. If both inputs are 0, neither is set and lineaValida rejects the row.
        ''' </summary>
        Public Sub calculoHKPclose(ByRef l As DataRow)
            Dim area As Double = l.Item("H") * l.Item("B") / 1000000
            If l("VLECK") = 0 And l("APT") <> 0 Then
                l("VLECK") = calGen.miRedondeo(56.33793 * (l.Item("APT")) ^ (0.48439) * area ^ (0.8549982), 0)
            End If
            If l("APT") = 0 And l("VLECK") <> 0 Then
                l("APT") = calGen.miRedondeo(((l("VLECK") / (56.33793 * area ^ (0.8549982))) ^ 2.0644521976093646), 0)
            End If
            l("F63str") = 0
            l("F125str") = 0
            l("F250str") = 0
            l("F500str") = 0
            l("F1000str") = 0
            l("F2000str") = 0
            l("F4000str") = 0
            l("F8000str") = 0
            l("LWA") = 0
        End Sub

        ''' <summary>
        ''' GRADOS+VS uses APT = round(0.6·a·V²·e^(b·θ)). For θ = 30 the bracket is a = 1.3118, b =
        ''' 0.0248, so V = 5 gives 0.787 · 25 · 2.104 ≈ 41. GRADOS+APT inverts this, so APT 41 gives
        ''' V ≈ 4.97, which rounds to 5.0. Modes that involve LWA are not handled here, and the
        ''' sound columns are always zeroed.
        ''' </summary>
        Public Sub calculoHKPopenLibre(ByRef l As DataRow)

            Select Case CalculoPor(l)
                Case "GRADOS+VS"
                    Dim constAngulo As kAnguloDTO = Me.KGradosLibreUno(l("ANGULO"))

                    l("APT") = Math.Round((0.6 * constAngulo.a) * l("VSTIRN") ^ 2 * Math.Exp(constAngulo.b * l("ANGULO")))
                Case "GRADOS+APT"
                    Dim constAngulo As kAnguloDTO = Me.KGradosLibreUno(l("ANGULO"))
                    l("VSTIRN") = Math.Round(Math.Sqrt((2 * l("APT")) / (rho * constAngulo.a * Math.Exp(constAngulo.b * l("ANGULO")))), 1)
                Case "VS+APT"
                    l("ANGULO") = Math.Round(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosLibre))
            End Select
            l("F63str") = 0
            l("F125str") = 0
            l("F250str") = 0
            l("F500str") = 0
            l("F1000str") = 0
            l("F2000str") = 0
            l("F4000str") = 0
            l("F8000str") = 0
            l("LWA") = 0
        End Sub


        ''' <summary>
        ''' The duct variant fills the sound bands from the first element of calLWA after GRADOS+VS,
        ''' GRADOS+APT and VS+APT. The three LWA-driven modes solve for VSTIRN or APT by bisection
        ''' and then derive the remaining value.
        ''' </summary>
        Public Sub calculoHKOpenConducto(ByRef l As DataRow)
            Select Case CalculoPor(l)
                Case "GRADOS+VS"
                    Dim constAngulo As kAnguloDTO = Me.KGradosConductoUno(l("ANGULO"))
                    l("APT") = Math.Round((0.6 * constAngulo.a) * l("VSTIRN") ^ 2 * Math.Exp(constAngulo.b * l("ANGULO")))
                    ' A result that converts to less than 1 is marked as -1 and skips the sound
                    ' call; lineaValida rejects any APT ≤ 0.
                    If CInt(l("APT")) < 1 Then
                        l("APT") = -1
                    Else

                        Dim cosaLwa As List(Of Ruidos.DTOs.LwaDTO) = Me.calLWA("HK", l("B") * l("H") / 1000000, l("VSTIRN"), l("APT"))
                        l("F63str") = cosaLwa(0).F63
                        l("F125str") = cosaLwa(0).F125
                        l("F250str") = cosaLwa(0).F250
                        l("F500str") = cosaLwa(0).F500
                        l("F1000str") = cosaLwa(0).F1000
                        l("F2000str") = cosaLwa(0).F2000
                        l("F4000str") = cosaLwa(0).F4000
                        l("F8000str") = cosaLwa(0).F8000
                        l("LWA") = cosaLwa(0).Lwa
                    End If
                Case "GRADOS+APT"
                    Dim constAngulo As kAnguloDTO = Me.KGradosConductoUno(l("ANGULO"))
                    l("VSTIRN") = Math.Round(Math.Sqrt((2 * l("APT")) / (rho * constAngulo.a * Math.Exp(constAngulo.b * l("ANGULO")))), 1)
                    ' A velocity below 0.1 is marked as -1, which lineaValida rejects through its
                    ' VSTIRN ≤ 0 test.
                    If CDbl(l("VSTIRN")) < 0.1 Then
                        l("VSTIRN") = -1
                    Else

                        Dim cosaLwa As List(Of Ruidos.DTOs.LwaDTO) = Me.calLWA("HK", l("B") * l("H") / 1000000, l("VSTIRN"), l("APT"))
                        l("F63str") = cosaLwa(0).F63
                        l("F125str") = cosaLwa(0).F125
                        l("F250str") = cosaLwa(0).F250
                        l("F500str") = cosaLwa(0).F500
                        l("F1000str") = cosaLwa(0).F1000
                        l("F2000str") = cosaLwa(0).F2000
                        l("F4000str") = cosaLwa(0).F4000
                        l("F8000str") = cosaLwa(0).F8000
                        l("LWA") = cosaLwa(0).Lwa
                    End If
                Case "GRADOS+LWA"
                    Dim constAngulo As kAnguloDTO = Me.KGradosConductoUno(l("ANGULO"))

                    ' The velocity is searched in 0.1–20.1 to within 0.01, with at most 15
                    ' halvings. APT then follows from that velocity with the forward formula.
                    l("VSTIRN") = Math.Round(VstirnLwaGrados(l("B") * l("H") / 1000000, l("LWA"), l("ANGULO"), constAngulo, 0.1, 20.1, 0.01, 15), 1)
                    l("APT") = Math.Round((0.6 * constAngulo.a) * l("VSTIRN") ^ 2 * Math.Exp(constAngulo.b * l("ANGULO")))

                Case "VS+APT"
                    l("ANGULO") = Math.Round(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto))

                    Dim cosaLwa As List(Of Ruidos.DTOs.LwaDTO) = Me.calLWA("HK", l("B") * l("H") / 1000000, l("VSTIRN"), l("APT"))
                    l("F63str") = cosaLwa(0).F63
                    l("F125str") = cosaLwa(0).F125
                    l("F250str") = cosaLwa(0).F250
                    l("F500str") = cosaLwa(0).F500
                    l("F1000str") = cosaLwa(0).F1000
                    l("F2000str") = cosaLwa(0).F2000
                    l("F4000str") = cosaLwa(0).F4000
                    l("F8000str") = cosaLwa(0).F8000
                    l("LWA") = cosaLwa(0).Lwa
                Case "VS+LWA"
                    ' APT is searched in 1–1001 to within 0.1 at the fixed VSTIRN. The angle is
                    ' then solved from the resulting pair.
                    l("APT") = Math.Round(AptVstirnLwa(l("B") * l("H") / 1000000, l("LWA"), l("VSTIRN"), 1, 1001, 0.1, 15), 0)
                    l("ANGULO") = Math.Round(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto))
                Case "APT+LWA"
                    l("VSTIRN") = Math.Round(VstirnLwaApt(l("B") * l("H") / 1000000, l("LWA"), l("APT"), 0.1, 20.1, 0.01, 15), 1)
                    l("ANGULO") = Math.Round(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto))

            End Select
        End Sub
        ''' <summary>
        ''' Walks the brackets in list order, solving θ = ln(2·APT / (a·V²·rho)) / b with each
        ''' bracket's coefficients. It returns the first θ that does not exceed that bracket's
        ''' Grados, or the last θ computed if none fits. Duct example with V = 5, APT = 100: the
        ''' first bracket gives 42, which is above 20; the second gives ln(27.62) / 0.0842 ≈ 39,
        ''' which is within 40, so 39 is returned.
        ''' </summary>
        Public Function GradosVstirnApt(ByVal Vstirm As Double, ByVal Apt As Integer, ByVal kGrados As List(Of kAnguloDTO)) As Integer
            Dim grados As Integer = 0
            For Each angulo As kAnguloDTO In kGrados
                grados = CInt(Math.Log((2 * Apt) / (angulo.a * Vstirm ^ 2 * rho)) / angulo.b)
                If grados <= angulo.Grados Then
                    Return grados
                End If
            Next
            Return grados
        End Function

        ''' <summary>
        ''' Bisection assumes LWADouble rises with velocity: a result below target moves the lower
        ''' bound up. For the 0.1–20.1 range, the half-width reaches 20/2048 &lt; 0.01 at pass 11,
        ''' within the 15 allowed. If the loop ran out of passes first, the result would stay 0. A
        ''' target outside the range drives the midpoint toward one end.
        ''' </summary>
        Public Function VstirnLwaApt(ByVal s As Double, ByVal lwa As Integer, ByVal ap As Integer, ByVal Vmin As Double,
                                     ByVal Vmax As Double, ByVal precision As Double, ByVal iter As Integer) As Double
            Dim vstirn As Double = 0
            Dim plwa As Func(Of Double, Double) = Function(x) Me.LWADouble("HK", s, x, ap)

            Dim bajo As Double = Vmin
            Dim alto As Double = Vmax

            For i As Integer = 1 To iter
                Dim medio As Double = (bajo + alto) / 2
                Dim funcionBajo As Double = plwa(medio) - lwa

                If Math.Abs(medio - alto) < precision Then
                    vstirn = medio
                    Exit For
                End If

                If funcionBajo < 0 Then
                    ' Si p(medio) es negativo, el LWa ce mayor Xa es nueva

                    bajo = medio
                Else
                    ' Si p(medio) es positivo, el angulo ce menor, xb es nueva
                    alto = medio
                End If
            Next
            Return vstirn
        End Function
        ''' <summary>
        ''' This works like VstirnLwaApt, except that each trial velocity is paired with the APT the
        ''' fixed angle's coefficients give for it, so the search follows the curve at that angle.
        ''' </summary>
        Public Function VstirnLwaGrados(ByVal s As Double, ByVal lwa As Integer, ByVal grados As Integer, ByVal k As kAnguloDTO,
                                     ByVal Vmin As Double,
                                     ByVal Vmax As Double, ByVal precision As Double, ByVal iter As Integer) As Double
            Dim vstirn As Double = 0

            Dim bajo As Double = Vmin
            Dim alto As Double = Vmax

            For i As Integer = 1 To iter
                Dim medio As Double = (bajo + alto) / 2
                Dim ap As Double = (0.6 * k.a) * medio ^ 2 * Math.Exp(k.b * grados)
                Dim Plwa As Double = Me.LWADouble("HK", s, medio, ap) - lwa
                If Math.Abs(medio - alto) < precision Then
                    vstirn = medio
                    Exit For
                End If

                If Plwa < 0 Then
                    bajo = medio ' Si p(medio) es negativo, el LWa ce mayor Xa es nueva
                Else
                    alto = medio 'Si p(medio) es positivo, el angulo ce menor, xb es nueva
                End If
            Next
            Return vstirn
        End Function

        ''' <summary>
        ''' The same bisection is applied to APT at a fixed velocity. For 1–1001 with precision 0.1,
        ''' the half-width first drops below 0.1 at pass 14 (1000/16384), within the 15 allowed. The
        ''' midpoint is returned unrounded, and the caller rounds it.
        ''' </summary>
        Public Function AptVstirnLwa(ByVal s As Double, ByVal lwa As Integer, ByVal Vstirn As Double, ByVal Aptmin As Double,
                                     ByVal Aptmax As Double, ByVal precision As Double, ByVal iter As Integer) As Double
            Dim Apt As Double = 0
            Dim plwa As Func(Of Double, Double) = Function(x) Me.LWADouble("HK", s, Vstirn, x)

            Dim bajo As Double = Aptmin
            Dim alto As Double = Aptmax

            For i As Integer = 1 To iter
                Dim medio As Double = (bajo + alto) / 2
                Dim funcionBajo As Double = plwa(medio) - lwa

                If Math.Abs(medio - alto) < precision Then
                    Apt = medio
                    Exit For
                End If

                If funcionBajo < 0 Then
                    ' Si p(medio) es negativo, el LWa ce mayor Xa es nueva

                    bajo = medio
                Else
                    ' Si p(medio) es positivo, el angulo ce menor, xb es nueva
                    alto = medio
                End If
            Next
            Return Apt
        End Function
        ''' <summary>
        ''' Each entry's a and b apply to angles up to its Grados value.
        ''' </summary>
        Public Function kGradosConductoCarga() As List(Of kAnguloDTO)
            Dim kGrados As List(Of kAnguloDTO) = New List(Of kAnguloDTO) From {
                New kAnguloDTO() With {.Grados = 20, .a = 0.3, .b = 0.0733},
                New kAnguloDTO() With {.Grados = 40, .a = 0.2414, .b = 0.0842},
                New kAnguloDTO() With {.Grados = 60, .a = 0.0238, .b = 0.1421},
                New kAnguloDTO() With {.Grados = 80, .a = 0.0023, .b = 0.1812}
            }
            Return kGrados.ToList
        End Function

        ''' <summary>
        ''' The angle is rounded by CInt, and the first bracket at or above it is returned: 30 gives
        ''' the 40 entry and 45 gives the 60 entry. Any angle above 80 finds no entry and yields
        ''' Nothing.
        ''' </summary>
        Public Function KGradosConductoUno(ByVal grados As Double) As kAnguloDTO
            Return kGradosConducto.FirstOrDefault(Function(x) x.Grados >= CInt(grados))

        End Function

        Public Function kGradosLibreCarga() As List(Of kAnguloDTO)
            Dim kGrados As List(Of kAnguloDTO) = New List(Of kAnguloDTO) From {
                New kAnguloDTO() With {.Grados = 20, .a = 1.2492, .b = 0.0272},
                New kAnguloDTO() With {.Grados = 30, .a = 1.3118, .b = 0.0248},
                New kAnguloDTO() With {.Grados = 40, .a = 0.055, .b = 0.1305},
                New kAnguloDTO() With {.Grados = 50, .a = 0.6257, .b = 0.0697},
                New kAnguloDTO() With {.Grados = 60, .a = 0.0798, .b = 0.1109},
                New kAnguloDTO() With {.Grados = 70, .a = 0.0017, .b = 0.1746},
                New kAnguloDTO() With {.Grados = 80, .a = 0.0091, .b = 0.151}
            }
            Return kGrados.ToList
        End Function

        Public Function KGradosLibreUno(ByVal grados As Double) As kAnguloDTO
            Return kGradosLibre.FirstOrDefault(Function(x) x.Grados >= CInt(grados))

        End Function
        ''' <summary>
        ''' A fresh service is created per call. The Integer Apt parameter converts whatever value
        ''' the row holds. Callers read only element 0 of the returned list.
        ''' </summary>
        Public Function calLWA(ByVal modelo As String, ByVal area As Double, ByVal v As Double, ByVal Apt As Integer) As List(Of Ruidos.DTOs.LwaDTO)
            Dim _Ruidos As New RuidosService With {
                .Modelo = modelo,
                .Area = area,
                .Vs = v,
                .Apt = Apt
            }
            CType(_Ruidos, IRuidosService).Lw()
            Return CType(_Ruidos, IRuidosService).Lws
        End Function

        ''' <summary>
        ''' Takes Apt as Double so the bisections can pass fractional trial values. First throws if
        ''' the service returns no entry with Id "ST".
        ''' </summary>
        Public Function LWADouble(ByVal modelo As String, ByVal area As Double, ByVal v As Double, ByVal Apt As Double) As Double
            Dim _Ruidos As New RuidosService With {
                .Modelo = modelo,
                .Area = area,
                .Vs = v,
                .Apt = Apt
            }
            CType(_Ruidos, IRuidosService).Lw()
            Return CType(_Ruidos, IRuidosService).Lws.First(Function(x) x.Id.Equals("ST")).Lwa
        End Function

        ''' <summary>
        ''' Each array is a [minimum, maximum] pair read by the range checks in lineaValida.
        ''' </summary>
        Public Sub iniLimites()
            Dim iLimites1(1) As Integer
            iLimites1(0) = 10
            iLimites1(1) = 100000
            VZULim = iLimites1
            Dim iLimites2(1) As Double
            iLimites2(0) = 0.1
            iLimites2(1) = 20
            VSTIRNLim = iLimites2
            Dim iLimites3(1) As Integer
            iLimites3(0) = 100
            iLimites3(1) = 5500
            VLECKLim = iLimites3
            Dim iLimites4(1) As Integer
            iLimites4(0) = 1
            iLimites4(1) = 1000
            AptLim = iLimites4
            Dim iLimites5(1) As Integer
            iLimites5(0) = 1
            iLimites5(1) = 90
            LwaLim = iLimites5

        End Sub


        ''' <summary>
        ''' A thrown exception is used only as the rejection signal; the Catch turns any exception,
        ''' including a failed comparison inside the checks, into False.
        ''' </summary>
        Protected Overrides Function lineaValida(ByVal l As DataRow) As Boolean
            Try
                If Not revisaLineaNumeros(l) Then
                    Throw New Exception
                Else
                    ' "100" rows need ANGULO ≥ 0 and positive VSTIRN, VZU and APT, and positive
                    ' LWA as well unless OPCIONES is "L". Other rows need positive VLECK and APT.
                    If l("COMPUERTA") = "100" Then
                        If l("OPCIONES") = "L" Then
                            If l("ANGULO") < 0 Or l("VSTIRN") <= 0 Or l("VZU") <= 0 Or l("APT") <= 0 Then
                                Throw New Exception
                            End If
                        ElseIf l("ANGULO") < 0 Or l("VSTIRN") <= 0 Or l("VZU") <= 0 Or l("APT") <= 0 Or l("LWA") <= 0 Then
                            Throw New Exception
                        End If
                    Else
                        If l("VLECK") <= 0 Or l("APT") <= 0 Then
                            Throw New Exception
                        End If
                    End If
                    ' Small positive values are raised to a floor on the row itself before the
                    ' range checks: APT 3 becomes 5, and LWA 10 becomes 15.
                    If l("APT") > 0 And l("APT") < 5 Then l("APT") = 5
                    If l("LWA") > 0 And l("LWA") < 15 Then l("LWA") = 15

                    ' AndAlso binds tighter than Or, so each test reads as (nonzero and below the
                    ' minimum) or above the maximum. A zero value therefore passes, while VSTIRN
                    ' 25 fails against the upper limit of 20.
                    If l("VSTIRN") <> 0 AndAlso l("VSTIRN") < VSTIRNLim(0) Or l("VSTIRN") > VSTIRNLim(1) Then
                        Throw New Exception
                    End If
                    If l("VLECK") <> 0 AndAlso l("VLECK") < VLECKLim(0) Or l("VLECK") > VLECKLim(1) Then
                        Throw New Exception
                    End If
                    If l("VZU") <> 0 AndAlso l("VZU") < VZULim(0) Or l("VZU") > VZULim(1) Then
                        Throw New Exception
                    End If
                    If l("APT") <> 0 AndAlso l("APT") < AptLim(0) Or l("APT") > AptLim(1) Then
                        Throw New Exception
                    End If
                    If l("LWA") <> 0 AndAlso l("LWA") < LwaLim(0) Or l("LWA") > LwaLim(1) Then
                        Throw New Exception
                    End If
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The list returned depends on tipo: "K" gets the short list, "P" or "U" the long one, and
        ''' any other value the 200–2000 list.
        ''' </summary>
        Public ReadOnly Property Bases(tipo As String) As String() Implements IHK.Bases
            Get
                If tipo = "K" Then Return {"0", "201", "225", "252", "318", "357", "400"}
                If tipo = "P" Or tipo = "U" Then Return {"0", "201", "225", "252", "318", "357", "400", "449", "503", "565", "634", "711", "797", "894", "1003", "1125", "1262", "1416", "1588", "1781", "1998"}
                Return {"200", "250", "300", "400", "500", "600", "800", "1000", "1200", "1400", "1600", "1800", "2000"}
            End Get

        End Property

        ''' <summary>
        ''' Matches Bases except that "K" offers only "0" and "100".
        ''' </summary>
        Public ReadOnly Property Alturas(tipo As String) As String() Implements IHK.Alturas
            Get
                If tipo = "K" Then Return {"0", "100"}
                If tipo = "P" Or tipo = "U" Then Return {"0", "201", "225", "252", "318", "357", "400", "449", "503", "565", "634", "711", "797", "894", "1003", "1125", "1262", "1416", "1588", "1781", "1998"}
                Return {"200", "250", "300", "400", "500", "600", "800", "1000", "1200", "1400", "1600", "1800", "2000"}
            End Get

        End Property
        ''' <summary>
        ''' Adds the 13 code-part columns that nuevalinea fills and CreaCodigo joins.
        ''' </summary>
        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(System.String))
            dtModelos.Columns.Add("xEjecucion", GetType(System.String))
            dtModelos.Columns.Add("xAnchura", GetType(System.String))
            dtModelos.Columns.Add("xAltura", GetType(System.String))
            dtModelos.Columns.Add("xMaterial", GetType(System.String))
            dtModelos.Columns.Add("xEjecucióneje", GetType(System.String))
            dtModelos.Columns.Add("xLadoaccionamiento", GetType(System.String))
            dtModelos.Columns.Add("xServomotor", GetType(System.String))
            dtModelos.Columns.Add("xServomotorpos", GetType(System.String))
            dtModelos.Columns.Add("xCompuertapos", GetType(System.String))
            dtModelos.Columns.Add("xMarcomontaje", GetType(System.String))
            dtModelos.Columns.Add("xMarcoagujeros", GetType(System.String))
            dtModelos.Columns.Add("xInterruptor", GetType(System.String))
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Joins the 13 parts with "-", padding width and height to four digits: B = 400 gives
        ''' "0400". The part order must match the indices Descripcion reads.
        ''' </summary>
        Protected Function CreaCodigo(ByVal l As DataRow) As String
            Return $"{l("xTipo")}-{l("xEjecucion")}-{l("xAnchura").ToString.Trim.PadLeft(4, "0"c)}-{l("xAltura").ToString.Trim.PadLeft(4, "0"c)}-{l("xMaterial")}-{l("xEjecucióneje")}-{l("xLadoaccionamiento")}-{l("xServomotor")}-{l("xServomotorpos")}-{l("xCompuertapos")}-{l("xMarcomontaje")}-{l("xMarcoagujeros")}-{l("xInterruptor")}"
        End Function

        Protected Function TextoDC(ByVal l As DataRow) As String
            ' The angle line and its line break appear only when ANGULO is positive; the gate and
            ' connection texts always follow, separated by " | ".
            Return $"{If(CDbl(l("ANGULO")) > 0, oTxt("DC_GRADOS", "--").Replace("[GRADOS]", l("ANGULO")) & vbCrLf, "")}{oTxt("DC_COMPUERTA", l("COMPUERTA").ToString)} | {oTxt("DC_CONEXION", l("OPCIONES").ToString)}"
        End Function

        ''' <summary>
        ''' The code must split into 13 parts. Parts 2 and 3 go through CInt, so "0400" is shown as
        ''' 400 in the [B] and [H] placeholders.
        ''' </summary>
        Public Overrides Function Descripcion(ByVal codigo As String) As String
            Dim _campos() As String = codigo.Split("-"c)
            Return $"{oTxt("TIPO", _campos(0))} | {oTxt("EJECUCION", _campos(1))} | {oTxt("ANCHO", "--").Replace("[B]", CInt(_campos(2)))} | {oTxt("ALTURA", "--").Replace("[H]", CInt(_campos(3)))} | {oTxt("MATERIAL", _campos(4))} | {oTxt("EJECUCIONEJE", _campos(5))} | {oTxt("LADOACCIONAMIENTO", _campos(6))} | {oTxt("SERVOMOTOR", _campos(7))} | {oTxt("SERVOMOTORPOS", _campos(8))} | {oTxt("COMPUERTAPOS", _campos(9))} | {oTxt("MARCOMONTAJE", _campos(10))} | {oTxt("MARCOAGUJEROS", _campos(11))} | {oTxt("INTERRUPTOR", _campos(12))}"
        End Function


    End Class

End Namespace
