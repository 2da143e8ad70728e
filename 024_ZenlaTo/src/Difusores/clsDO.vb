' Builds the list of DO-family diffuser models that fit the current search values. The constructor
' loads the model table, the coefficient table and the band correction list. misModelos then adds
' the code-part columns, copies the DO rows (of one NW when miNW is set) into a pattern table and
' runs each pattern row through unDOSR. Each row gets a new model line seeded from the search
' fields, matched to exactly one coefficient row and completed by repeated passes of calculoDOSR;
' if lineaValida accepts it, it gets band levels, code and texts, then is added to dtModelos and
' counted. The p1, pp11, ppp111 and p2 helpers supply the polynomial curves that calculoDOSR needs
' to solve for X and Y.
Option Explicit On
Imports System.Math
Imports ZenlaTo.Difusores.datos

Namespace Difusores
    Public Class clsDO : Inherits clsBaseDif : Implements IDO

#Region "Variables"

        ''' <summary>
        ''' Holds only the TIPO and NW columns of the DO model rows selected by creaPatron; one
        ''' model line is built per row.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient rows are read from its second table (Tables(1)) by buscaCoe.
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Band correction rows; it must be loaded before FrLwa runs, so the constructor fills it
        ''' first.
        ''' </summary>
        Private listFrs As List(Of Frs)
#End Region

#Region "Subs / Functions"
        Public Sub New()
            listFrs = cargaFrs()
            ' The "MOD" and "COE" results are both read later through Tables(1), so each must hold
            ' at least two tables.
            SLdata = New clsSacaDatosDifusores("DO")
            Me.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Añadimos las columnas extras al dataTable de modelos así como crear los modelos que entran en los
        ''' criterios de búsqueda
        ''' </summary>
        Public Overrides Sub misModelos()
            ' Order matters: the x* columns must exist before nuevalinea writes them, and dtPatron
            ' must exist before llenaTIPOs reads it. A second call would add the same columns
            ' again, which a DataTable rejects with an exception.
            adaptaTable()

            creaPatron()

            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()

            ' With miNW = 0 every DO row is taken; otherwise only rows of that NW, e.g. "TIPO =
            ' 'DO'  AND NW = 400".
            Dim criterio As String = "TIPO = 'DO' " & If(miNW <> 0, " AND NW = " & miNW, "")
            Dim selecLineas() As DataRow = Difusores.Tables(1).Select(criterio)
            For Each l As DataRow In selecLineas
                ' ImportRow keeps only the values whose column names exist in dtPatron, so only
                ' TIPO and NW survive.
                dtPatron.ImportRow(l)
            Next
        End Sub

        Private Sub llenaTIPOs()
            For Each linea As DataRow In dtPatron.Rows
                unDOSR(linea)
            Next
        End Sub

        ''' <summary>
        ''' Lines without exactly one coefficient row are dropped silently, and a line is only added
        ''' and counted when lineaValida accepts it.
        ''' </summary>
        Private Sub unDOSR(ByVal linea As DataRow)
            Dim laLin As DataRow = nuevalinea(dtModelos)

            laLin("TIPO") = linea("TIPO")

            laLin("NW") = linea("NW")

            ' This overwrites the NW part taken from _xCodigo in nuevalinea, so the built code
            ' always carries the row's own NW.
            laLin("xNW") = linea("NW")

            Dim coe As DataRow = buscaCoe(laLin)
            If coe Is Nothing Then Exit Sub

            ' Each rule in calculoDOSR only fills a field that is still 0, so a value found late
            ' in one pass (say VZU from VMAX) lets earlier rules (APT, LWA) fill on the next pass.
            ' Fields already set are never overwritten, so extra passes do no harm.
            For i As Integer = 1 To 4
                calculoDOSR(laLin, coe)
            Next

            If lineaValida(laLin) Then
                'FRs
                FrLwa(laLin)

                ' Band levels are written before the code and texts, and all of these are set
                ' before the row is added to dtModelos.
                laLin("CODIGO") = CreaCodigo(laLin)

                laLin("TEXTO") = SacaTexto(laLin)

                laLin("DC_TEXTO") = sacaTextoDC(laLin)

                dtModelos.Rows.Add(laLin)

                miConteo += 1

                ' Called only after the row is in dtModelos and miConteo has been raised.
                RowToObject(laLin)

            End If
        End Sub

        ''' <summary>
        ''' Seeds every field from the user's search values; a 0 in a numeric field means "unknown"
        ''' and leaves it for calculoDOSR to derive.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim laLin As DataRow = addLin(dtModelos)
            laLin("TIPO") = ""

            laLin("NW") = 0

            ' An empty air value becomes "Z", which, like "A", matches entries in the band
            ' correction list.
            laLin("AIRE") = If(miAire = "", "Z", miAire)

            laLin("COMPUERTA") = miCompuerta

            laLin("VZU") = miVzu
            laLin("LWA") = miLwa
            laLin("APT") = miAPT
            laLin("X") = miX
            laLin("Y") = miY

            laLin("VMAX") = miVMAX
            laLin("ATOK") = miATOK
            laLin("XKR") = miXKR

            laLin("I") = miI
            laLin("TV") = miTV

            laLin("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            laLin("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)

            laLin("PRECIO") = 0
            laLin("PG") = ""


            ' _xCodigo must split on "-" into at least ten parts, or the index reads below throw.
            Dim campos() As String = _xCodigo.Split("-"c)

            laLin("xTipo") = campos(0)

            laLin("xEjecucion") = campos(1)

            laLin("xLamasDisposicion") = campos(2)

            laLin("xLamasTipo") = campos(3)

            laLin("xAire") = campos(4)

            laLin("xNW") = campos(5)

            laLin("xPlacaMaterial") = campos(6)

            laLin("xPlacaBarniz") = campos(7)

            laLin("xMontaje") = campos(8)

            laLin("xProteccion") = campos(9)

            Return laLin
        End Function
        ''' <summary>
        ''' Works as a rule set: each block fills one zero field from the nonzero fields it depends
        ''' on, and the curve coefficients come from the coefficient row coe.
        ''' </summary>
        Private Sub calculoDOSR(ByRef la As DataRow, ByVal coe As DataRow)
            If la("APT") = 0 And la("VZU") <> 0 Then
                ' Example: VZU 300 and CW 100 give (300/100)^2 = 9 before miRedondeo.
                la("APT") = miRedondeo((la("VZU") / coe("CW")) ^ 2, 0)
            End If

            If la("LWA") = 0 And la("VZU") <> 0 Then
                ' Example: CL -20, MLQ 10 and VZU 100 give -20 + 10 × ln 100 ≈ 26.05. The rule at
                ' the next step inverts it.
                la("LWA") = miRedondeo(coe("CL") + coe("MLQ") * Log(la("VZU")), 0)
            End If

            If la("VZU") = 0 And la("LWA") <> 0 Then
                ' The inverse of the LWA rule: VZU = exp((LWA - CL) / MLQ), so the previous
                ' example's 26.05 leads back to about 100.
                la("VZU") = miRedondeo(Exp((la("LWA") - coe("CL")) / coe("MLQ")), 0)
            End If

            If la("VZU") = 0 And la("APT") <> 0 Then
                la("VZU") = miRedondeo(coe("CW") * la("APT") ^ 0.5, 0)
            End If

            ' For air type "A" only the VZU, APT and LWA relations apply; every XKR, I, TV, VMAX,
            ' X and Y rule is skipped.
            If la("AIRE") = "A" Then

            Else

                If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                    ' XKR = f301 × VZU^f302 × ATOK^f303 × f304 × cXkr; the next two rules solve
                    ' the same equation for ATOK and for VZU.
                    la("XKR") = miRedondeo(coe("f301") * la("VZU") ^ coe("f302") * la("ATOK") ^ coe("f303") * coe("f304") * coe("cXkr"), 1)
                End If

                If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                    la("ATOK") = miRedondeo((la("XKR") / (coe("cXkr") * coe("f304") * coe("f301") * la("VZU") ^ coe("f302"))) ^ (1 / coe("f303")), 1)
                End If

                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                    la("VZU") = miRedondeo((la("XKR") / (coe("cXkr") * coe("f304") * coe("f301") * la("ATOK") ^ coe("f303"))) ^ (1 / coe("f302")), 0)
                End If

                If la("I") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("I") = miRedondeo(coe("f501") * (la("X") + la("Y")) ^ coe("f502") * coe("f504") * coe("f503") * coe("cI"), 1)
                End If

                If la("X") = 0 And la("I") <> 0 And la("Y") <> 0 Then
                    la("X") = miRedondeo((la("I") / (coe("f501") * coe("f504") * coe("f503") * coe("cI"))) ^ (1 / coe("f502")) - la("Y"), 2)
                End If

                If la("Y") = 0 And la("X") <> 0 And la("I") <> 0 Then
                    la("Y") = miRedondeo((la("I") / (coe("f501") * coe("f504") * coe("f503") * coe("cI"))) ^ (1 / coe("f502")) - la("X"), 2)
                End If


                If la("TV") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                    ' Same power-law form as I, with the f6xx coefficients and cTV.
                    la("TV") = miRedondeo(coe("f601") * (la("X") + la("Y")) ^ coe("f602") * coe("f604") * coe("f603") * coe("cTV"), 2)
                End If

                If la("X") = 0 And la("TV") <> 0 And la("Y") <> 0 Then
                    la("X") = miRedondeo((la("TV") / (coe("f601") * coe("f604") * coe("f603") * coe("cTV"))) ^ (1 / coe("f602")) - la("Y"), 2)
                End If

                If la("Y") = 0 And la("X") <> 0 And la("TV") <> 0 Then
                    la("Y") = miRedondeo((la("TV") / (coe("f601") * coe("f604") * coe("f603") * coe("cTV"))) ^ (1 / coe("f602")) - la("X"), 2)
                End If


                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    ' p2 gives a curve value from X, picked by Y, so this needs both X and Y; p2
                    ' returns 0 when no curve matches.
                    la("VMAX") = miRedondeo(coe("f704") * p2(la, coe) ^ coe("f706") * la("VZU") ^ coe("f705") * coe("f707") * coe("f708") * coe("cVmax"), 2)
                End If

                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    ' Inverts the VMAX rule for VZU, taking the f705-th root after dividing out
                    ' every other factor.
                    la("VZU") = miRedondeo(((la("VMAX") / (coe("f707") * coe("f708") * coe("cVmax"))) / (coe("f704") * p2(la, coe) ^ coe("f706"))) ^ (1 / coe("f705")), 0)
                End If


                ' Y cannot be isolated in closed form, so a target curve value is computed and
                ' bracketed between NC curve values by p1, then interpolated.
                If la("Y") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    ' A1 is the log of the value that the p2 factor would need for the given VMAX,
                    ' VZU and coefficients.
                    Dim A1 As Double = Log(((la("VMAX") / (coe("f707") * coe("f708") * coe("cVmax"))) / (coe("f704") * la("VZU") ^ coe("f705"))) ^ (1 / coe("f706")))
                    Dim B1 As Double = coe("f702") * Log(la("X")) + coe("f701")
                    ' f703 is converted from degrees to radians before Tan.
                    Dim y As Double = -(coe("f702") * A1 + coe("f701") - B1) * Tan((coe("f703") * PI) / 180)

                    Dim cuadrante(,) As Double = p1(y, coe, la)

                    ' When no bracket exists, Y gets a placeholder far above the Y limits set in
                    ' iniLimites, and the rest of the pass is skipped.
                    If cuadrante Is Nothing Then
                        la("Y") = 99999999
                        Exit Sub
                    End If

                    ' Passes the upper then lower curve values and their NC entries, so the result
                    ' lies between the two bracketing NC values.
                    la("Y") = miRedondeo(interpolar(y, cuadrante(1, 1), cuadrante(0, 1), cuadrante(1, 0), cuadrante(0, 0), 2), 2)

                End If

                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("Y") <> 0 Then
                    Dim A1 As Double = Log(((la("VMAX") / (coe("f707") * coe("f708") * coe("cVmax"))) / (coe("f704") * la("VZU") ^ coe("f705"))) ^ (1 / coe("f706")))
                    Dim B1 As Double = coe("f702") * A1 + coe("f701")
                    ' ppp111 returns 0 when no curve matches Y, which leaves x = 0 and X = exp((B1
                    ' - f701) / f702).
                    Dim x As Double = -(ppp111(la, coe) / Tan((coe("f703") * PI) / 180))

                    la("X") = miRedondeo(Exp(((B1 - x) - coe("f701")) / coe("f702")), 2)
                End If
            End If


        End Sub

        ''' <summary>
        ''' Returns the single coefficient row for this NW, air type and damper value; zero or
        ''' several matches give Nothing.
        ''' </summary>
        Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
            ' COMPUERTA is cast to Integer, so the filter compares it as a number, e.g. "... AIRE
            ' ='Z' AND COMPUERTA=100".
            Dim criterio As String = "TIPO ='DO' AND NW =" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND COMPUERTA=" & CInt(linACT("COMPUERTA"))
            Dim selecLineas() As DataRow = Coef.Tables(1).Select(criterio)

            If selecLineas.Length = 1 Then
                Return selecLineas(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Declaramos los límites de esta familia de difusores
        ''' </summary>
        Private Sub iniLimites()
            ' Each array is a {minimum, maximum} pair stored in the base-class limit fields below.
            Dim lim_wc() As Integer = {75, 3000}
            Dim lim_RW() As Integer = {0, 300}
            Dim lim_mc() As Integer = {0, 70}
            Dim lim_x() As Double = {0.5, 10}
            Dim lim_y() As Double = {0.5, 3}
            Dim vmax() As Double = {0.1, 1.2}
            Dim alfa() As Double = {3, 25}
            Dim atk() As Double = {3, 12}
            Dim Kr() As Double = {0.5, 10}
            Dim yh() As Double = {1, 10}
            Dim I() As Double = {1, 150}
            Dim tv() As Double = {0.01, 0.4}

            VZULim = lim_wc
            AptLim = lim_RW
            LwaLim = lim_mc
            XLim = lim_x
            YLim = lim_y
            VmaxLim = vmax
            AthLim = alfa
            AtkLim = atk
            XkrLim = Kr
            YhLim = yh
            ILim = I
            TvLim = tv
        End Sub

        ''' <summary>
        ''' Returns a 2×2 array: row 0 holds the NC entry and curve value just below elCalcu, row 1
        ''' the entry and value just above. Example: target 1.2 and curve values 0.8, 1.1, 1.4, 1.7
        ''' for NC 0.5, 1, 1.5, 2 give {1, 1.1} and {1.5, 1.4}.
        ''' </summary>
        Private Function p1(ByVal elCalcu As Double, ByVal coe As DataRow, ByVal la As DataRow) As Double(,)
            'Para cada tipo de dif: Calculamos la Y para las distintas NW. El subarray cuadrante(n,0) será la NW
            'y el cuadrante(n,1) será la Y que corresponde a esa NW. El array se tiene que llenar de tal manera 
            'que la Y de la NW más pequeña sea menor que la Y calculada para el NC del difusor y que la Y de la 
            'NW más grande sea mayor que la Y calculada para el NC del difusor
            Dim NC(6) As Double
            Dim cuadrante(,) As Double
            Dim tipo As String = "DO-SR" & la("NW").ToString.Trim

            Select Case tipo
                Case "DO-SR310", "DO-SR400", "DO-SR500"
                    NC(0) = 0.5
                    NC(1) = 1
                    NC(2) = 1.5
                    NC(3) = 2
                    ' Shrinks the array to the four entries filled for these sizes; other NW
                    ' strings leave the array as declared.
                    ReDim Preserve NC(3)
                Case "DO-SR600", "DO-SR625"
                    NC(0) = 0.5
                    NC(1) = 1
                    NC(2) = 1.5
                    NC(3) = 2
                    NC(4) = 3
                    ReDim Preserve NC(4)
                Case Else
            End Select

            ' ±99999 marks "no value found yet" on each side and is tested again at the end.
            cuadrante = {{-9, -99999}, {+9, +99999}}

            For Each c As Double In NC
                Dim yCalc As Double = pp11(c, coe, la)

                ' Keeps the largest curve value not above the target as the lower bound.
                If elCalcu >= yCalc AndAlso cuadrante(0, 1) < yCalc Then
                    cuadrante(0, 0) = c
                    cuadrante(0, 1) = yCalc
                End If

                ' Keeps the smallest curve value not below the target as the upper bound.
                If elCalcu <= yCalc AndAlso cuadrante(1, 1) > yCalc Then
                    cuadrante(1, 0) = c
                    cuadrante(1, 1) = yCalc
                End If

            Next

            ' When either side was never found, the target lies outside every curve value and no
            ' interpolation is possible.
            If cuadrante(0, 1) = -99999 Or cuadrante(1, 1) = 99999 Then
                Return Nothing
            Else
                Return cuadrante
            End If
        End Function

        ''' <summary>
        ''' The y parameter receives an NC entry from p1 and is used only to pick the curve
        ''' coefficients; the result is a cubic in B1.
        ''' </summary>
        Private Function pp11(ByVal y As Double, ByVal coe As DataRow, ByVal la As DataRow) As Double

            Dim tipo As String = "DO-SR" & la("NW").ToString.Trim
            Dim coP As DataRow = difPol.sacaCoeP(y, 1, tipo)

            ' Same scaled VMAX/VZU term as A1 in calculoDOSR, before the logarithm.
            Dim Ccalc As Double = (la("VMAX") / (coe("f707") * coe("f708") * coe("cVmax")) / (coe("f704") * la("VZU") ^ coe("f705"))) ^ (1 / coe("f706"))

            Dim B1 As Double = coe("f702") * Log(Ccalc) + coe("f701")

            Return coP("f03") * B1 ^ 3 + coP("f02") * B1 ^ 2 + coP("f01") * B1 + coP("f00")

        End Function

        ''' <summary>
        ''' Same cubic as pp11, but the coefficients are picked by the line's own Y, and it returns
        ''' 0 when no curve matches.
        ''' </summary>
        Private Function ppp111(ByVal la As DataRow, ByVal coe As DataRow) As Double
            'Si llegamos hasta aquí es porque necesitamos la pp1(Y)
            Dim tipo As String = "DO-SR" & la("NW").ToString.Trim
            Dim coP As DataRow = difPol.sacaCoeP(la("Y"), 1, tipo)

            If coP Is Nothing Then
                Return 0
            Else
                Dim Ccalc As Double = (la("VMAX") / (coe("f707") * coe("f708") * coe("cVmax")) / (coe("f704") * la("VZU") ^ coe("f705"))) ^ (1 / coe("f706"))
                Dim B1 As Double = coe("f702") * Log(Ccalc) + coe("f701")
                Return coP("f03") * B1 ^ 3 + coP("f02") * B1 ^ 2 + coP("f01") * B1 + coP("f00")
            End If

        End Function

        ''' <summary>
        ''' Evaluates a sixth-degree polynomial in X, with the coefficients of curve 2 picked by the
        ''' line's Y.
        ''' </summary>
        Private Function p2(ByVal la As DataRow, ByVal coe As DataRow) As Double
            'Si llegamos hasta aquí es porque necesitamos la pp2(Y)
            Dim tipo As String = "DO-SR" & la("NW").ToString.Trim
            Dim coP As DataRow = difPol.sacaCoeP(la("Y"), 2, tipo)

            If coP Is Nothing Then
                Return 0
            Else
                Dim yCalc As Double = coP("f06") * la("X") ^ 6 + coP("f05") * la("X") ^ 5 + coP("f04") * la("X") ^ 4 + coP("f03") * la("X") ^ 3 + coP("f02") * la("X") ^ 2 + coP("f01") * la("X") + coP("f00")
                Return yCalc
            End If

        End Function

        ''' <summary>
        ''' Adds the ten code-part columns that nuevalinea, CreaCodigo and SacaTexto read and write.
        ''' </summary>
        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xLamasDisposicion", GetType(String))
            dtModelos.Columns.Add("xLamasTipo", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xPlacaMaterial", GetType(String))
            dtModelos.Columns.Add("xPlacaBarniz", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xProteccion", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Joins the ten code parts with "-", the same layout that nuevalinea and Descripcion
        ''' split, so no part may itself contain "-".
        ''' </summary>
        Protected Overrides Function CreaCodigo(l As DataRow) As String
            Return $"{l("xTipo")}-{l("xEjecucion")}-{l("xLamasDisposicion")}-{l("xLamasTipo")}-{l("xAire")}-{l("xNW")}-{l("xPlacaMaterial")}-{l("xPlacaBarniz")}-{l("xMontaje")}-{l("xProteccion")}"

        End Function

        ''' <summary>
        ''' Looks up each code part's text under its own group key and joins the texts with " | ".
        ''' </summary>
        Protected Overrides Function SacaTexto(l As DataRow) As String
            Dim xTipo = busTexto("TIPO", CStr(l("xTipo")))
            Dim xEjecucion = busTexto("EJECUCION", CStr(l("xEjecucion")))
            Dim xLamasDisposicion = busTexto("DISPOSICIONLAMAS", CStr(l("xLamasDisposicion")))
            Dim xLamasTipo = busTexto("TIPOLAMA", CStr(l("xLamasTipo")))
            Dim xAire = busTexto("AIRE", CStr(l("xAire")))
            Dim xNW = busTexto("NW", CStr(l("xNW")))
            Dim xPlacaMaterial = busTexto("MATERIAL", CStr(l("xPlacaMaterial")))
            Dim xPlacaBarniz = busTexto("BARNIZ", CStr(l("xPlacaBarniz")))
            Dim xMontaje = busTexto("MONTAJE", CStr(l("xMontaje")))
            Dim xProteccion = busTexto("PROTECCION", CStr(l("xProteccion")))

            Return $"{xTipo} | {xEjecucion} | {xLamasDisposicion} | {xLamasTipo} | {xAire} | {xNW} | {xPlacaMaterial} | {xPlacaBarniz} | {xMontaje} | {xProteccion} "

        End Function

        ''' <summary>
        ''' The damper value is converted to text and looked up under "DC_COMPUERTA".
        ''' </summary>
        Protected Overridable Shadows Function sacaTextoDC(l As DataRow) As String
            Dim Compuerta = busTexto("DC_COMPUERTA", CStr(l("COMPUERTA")))
            Return $"{Compuerta}"
        End Function

        ''' <summary>
        ''' Builds the same text as SacaTexto, but from a code string; it needs at least ten
        ''' "-"-separated parts.
        ''' </summary>
        Public Overrides Function Descripcion(ByVal codigo As String) As String Implements IDO.Descripcion
            Dim campos() As String = codigo.Split("-"c)

            Dim xTipo = busTexto("TIPO", campos(0))

            Dim xEjecucion = busTexto("EJECUCION", campos(1))

            Dim xLamasDisposicion = busTexto("DISPOSICIONLAMAS", campos(2))

            Dim xLamasTipo = busTexto("TIPOLAMA", campos(3))

            Dim xAire = busTexto("AIRE", campos(4))
            Dim xNW = busTexto("NW", campos(5))

            Dim xPlacaMaterial = busTexto("MATERIAL", campos(6))

            Dim xPlacaBarniz = busTexto("BARNIZ", campos(7))

            Dim xMontaje = busTexto("MONTAJE", campos(8))

            Dim xProteccion = busTexto("PROTECCION", campos(9))

            Return $"{xTipo} | {xEjecucion} | {xLamasDisposicion} | {xLamasTipo} | {xAire} | {xNW} | {xPlacaMaterial} | {xPlacaBarniz} | {xMontaje} | {xProteccion} "

        End Function

        ''' <summary>
        ''' Derives one level per band by adding that band's offset to LWA.
        ''' </summary>
        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            ' List.Find returns an all-zero Frs when nothing matches, so each band then equals the
            ' rounded LWA.
            Dim fr As Frs = showFrs("DO", miLin("AIRE"), miLin("COMPUERTA"))

            ' Example: LWA 35 and F125 7.8 give 42.8, which rounds to 43.
            Dim frC63 As Integer = Math.Round(miLin("LWA") + fr.F63, 0)
            Dim frC125 As Integer = Math.Round(miLin("LWA") + fr.F125, 0)
            Dim frC250 As Integer = Math.Round(miLin("LWA") + fr.F250, 0)
            Dim frC500 As Integer = Math.Round(miLin("LWA") + fr.F500, 0)
            Dim frC1000 As Integer = Math.Round(miLin("LWA") + fr.F1000, 0)
            Dim frC2000 As Integer = Math.Round(miLin("LWA") + fr.F2000, 0)
            Dim frC4000 As Integer = Math.Round(miLin("LWA") + fr.F4000, 0)
            Dim frC8000 As Integer = Math.Round(miLin("LWA") + fr.F8000, 0)

            ' Every band level is raised to at least 15; e.g. 35 - 22.7 = 12.3 at 8000 rounds to
            ' 12 and is stored as 15.
            miLin("f63str") = If(frC63 < 15, 15, frC63)
            miLin("f125str") = If(frC125 < 15, 15, frC125)
            miLin("f250str") = If(frC250 < 15, 15, frC250)
            miLin("f500str") = If(frC500 < 15, 15, frC500)
            miLin("f1000str") = If(frC1000 < 15, 15, frC1000)
            miLin("f2000str") = If(frC2000 < 15, 15, frC2000)
            miLin("f4000str") = If(frC4000 < 15, 15, frC4000)
            miLin("f8000str") = If(frC8000 < 15, 15, frC8000)
        End Sub
#Region "Metodos para la tabla de Correcciones de LWA"

        ''' <summary>
        ''' Band offsets for each air type ("Z", "A") and damper value ("100", "0") of the DO model.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Try
                Return New List(Of Frs) From {
                    New Frs With {.Modelo = "DO", .Aire = "Z", .Compuerta = "100", .F63 = 0, .F125 = 7.8, .F250 = 3.7, .F500 = -3.2, .F1000 = -7.9, .F2000 = -14.6, .F4000 = -19, .F8000 = -22.7},
                    New Frs With {.Modelo = "DO", .Aire = "Z", .Compuerta = "0", .F63 = 0, .F125 = 7.3, .F250 = 3.4, .F500 = -3.2, .F1000 = -7.1, .F2000 = -12.5, .F4000 = -16.3, .F8000 = -20.6},
                    New Frs With {.Modelo = "DO", .Aire = "A", .Compuerta = "100", .F63 = 0, .F125 = 7.3, .F250 = 2.4, .F500 = -3.8, .F1000 = -6.4, .F2000 = -11.3, .F4000 = -16.2, .F8000 = -21.4},
                    New Frs With {.Modelo = "DO", .Aire = "A", .Compuerta = "0", .F63 = 0, .F125 = 10.2, .F250 = 2.3, .F500 = -4.9, .F1000 = -8.3, .F2000 = -10.7, .F4000 = -14.3, .F8000 = -20.1}
                }
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function showFrs(ByVal model As String, ByVal aire As String, ByVal compuerta As String) As Frs
            ' Uses non-short-circuit And, so all three fields are compared for every entry; the
            ' damper value is matched as a string.
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Aire = aire And fr.Compuerta = compuerta)
        End Function

        ''' <summary>
        ''' One row of band offsets, keyed by model, air type and damper value.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public Aire As String
            Public Compuerta As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure
#End Region


#End Region
    End Class
End Namespace
