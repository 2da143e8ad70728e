Namespace REJILLAS

    ''' <summary>
    ''' Builds the list of AL grille models. misModelos picks the stored sizes that match miH and
    ''' miL, and unAL then creates one candidate row per size. calculoAL fills in every quantity
    ''' still at 0 from the ones the user supplied. Only rows that lineaValida accepts are kept and
    ''' given a code and texts. The mi* member values and the _xCodigo pattern are the shared inputs
    ''' copied into every candidate row.
    ''' </summary>
    Public Class AL
        Inherits BaseREJ
        Implements IAL

        ''' <summary>
        ''' Holds the TIPO, H and L of each size selected by creaPatron. llenaTIPOs walks this
        ''' table, so creaPatron must run first on every request.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' The empty DataSet created here is replaced in the constructor by the coefficient data.
        ''' buscaCoe reads only its second table.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Loads the model and coefficient data sets. Table index 1 of each is used for the size
        ''' filter and the coefficient lookup.
        ''' </summary>
        Public Sub New()
            SLdata = New GalvaVia.datos.DatosRejillas("AL")
            Rejillas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            ' Sets the allowed ranges once per instance. iniLimites recreates every array, so
            ' calling it again restores the defaults.
            iniLimites()
            ' miConteo counts the rows that unAL adds to dtModelos. It starts from 0 here.
            miConteo = 0
        End Sub
        ''' <summary>
        ''' The order matters here. adaptaTable adds the x columns that nuevalinea and CreaCodigo
        ''' write and read. creaPatron fills dtPatron before llenaTIPOs reads it. A second call on
        ''' the same dtModelos fails in adaptaTable before any rows are built.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()

            creaPatron()
            llenaTIPOs()
        End Sub
        Private Sub creaPatron()
            ' A new table on each call means sizes left from an earlier filter are never reused.
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("H", GetType(Integer))
            dtPatron.Columns.Add("L", GetType(Integer))
            dtPatron.AcceptChanges()

            ' A size of 0 means any size, so its condition is left out. For example, miH = 0 and
            ' miL = 600 gives "TIPO = 'AL'  AND L = 600".
            Dim SQL As String = String.Format("TIPO = '{0}' {1} {2}", "AL", IIf(miH <> 0, " AND H = " & miH, ""), IIf(miL <> 0, " AND L = " & miL, ""))
            ' ImportRow copies only the columns dtPatron shares by name: TIPO, H and L.
            For Each filita As DataRow In Rejillas.Tables(1).Select(SQL)
                ' Rows are appended in the order Select returns them, and that order is the order
                ' in which models are built.
                dtPatron.ImportRow(filita)
            Next filita
        End Sub

        ''' <summary>
        ''' Makes one attempt per size row. Sizes whose calculated row fails validation are dropped
        ''' without an error, and only miConteo shows how many were kept.
        ''' </summary>
        Public Sub llenaTIPOs()
            For Each linea As DataRow In dtPatron.Rows
                unAL(linea)
            Next
        End Sub
        ''' <summary>
        ''' Turns one size into a full model row. The row starts from the user inputs, takes H and L
        ''' from the size, and has its missing quantities solved before validation decides whether
        ''' it is kept.
        ''' </summary>
        Private Sub unAL(ByVal linea As DataRow)
            ' nuevalinea presets every input and result field from the mi* members. It also splits
            ' _xCodigo into the x parts.
            Dim nueva As DataRow = nuevalinea(dtModelos)
            nueva("TIPO") = miTIPO
            nueva("H") = linea("H")
            nueva("L") = linea("L")
            ' Replaces the length and height parts taken from _xCodigo, so the code built later
            ' shows this size and not the pattern's size.
            nueva("xAltura") = linea("H")
            nueva("xLongitud") = linea("L")
            For index As Integer = 1 To 4
                calculoAL(nueva)
            Next
            ' Only rows that pass lineaValida are added to dtModelos, counted in miConteo and
            ' turned into objects.
            If lineaValida(nueva) Then
                ' CODIGO must be set before the text, because Descripcion builds the description
                ' by splitting that code.
                nueva("CODIGO") = CreaCodigo(nueva)
                nueva("TEXTO") = Descripcion(nueva("CODIGO"))
                nueva("DC_TEXTO") = TextoDC(nueva)
                ' The row joins dtModelos only after CODIGO, TEXTO and DC_TEXTO are filled, so
                ' rows in dtModelos always carry their texts.
                dtModelos.Rows.Add(nueva)
                miConteo += 1
                RowToObject(nueva)
            End If
        End Sub
        ''' <summary>
        ''' The parameter shares its name with the dtModelos member and hides it inside this
        ''' function. unAL passes that member itself.
        ''' </summary>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim laLin As DataRow = addLin(dtModelos)
            laLin("TIPO") = ""
            laLin("H") = 0
            laLin("L") = 0
            ' An empty air type falls back to "Z", which selects the damper branch in calculo.
            laLin("AIRE") = If(miAire = "", "Z", miAire)
            laLin("TECHO") = miTecho
            laLin("COMPUERTA") = miCompuerta
            laLin("MONTAJE") = miVena
            laLin("TEMPERATURA") = miTemperatura.ToString.ToUpper
            laLin("LAMAS") = miLama
            laLin("VK") = miVk
            laLin("VZU") = miVzu
            laLin("LWA") = miLwa
            ' The result fields start with the user's known values. calculo treats each one still
            ' equal to 0 as unknown and solves for it.
            laLin("APT") = miAPT
            laLin("X") = miX
            laLin("Y") = miY
            laLin("VMAX") = miVMAX
            laLin("ATOH") = miATOH
            laLin("ATOK") = miATOK
            laLin("XKR") = miXKR
            laLin("YH") = miYH
            laLin("I") = miI
            laLin("TV") = miTV
            ' A null or empty AK code or AK text is stored as an empty string, so these columns
            ' never hold DBNull from this path.
            laLin("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
            laLin("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
            ' Price starts at 0 and PG starts empty. Nothing in this class changes them
            ' afterwards.
            laLin("PRECIO") = 0
            laLin("PG") = ""
            ' _xCodigo must hold at least ten dash-separated parts, or the index below throws.
            ' xLongitud and xAltura are later replaced by L and H in unAL.
            Dim splitCod() As String = _xCodigo.Split("-")
            ' The ten positions follow the same part order that CreaCodigo writes and Descripcion
            ' reads back.
            laLin("xTipo") = splitCod(0)
            laLin("xLamas") = splitCod(1)
            laLin("xLongitud") = splitCod(2)
            laLin("xAltura") = splitCod(3)
            laLin("xLinea") = splitCod(4)
            laLin("xVena") = splitCod(5)
            laLin("xMaterial") = splitCod(6)
            laLin("xBarniz") = splitCod(7)
            laLin("xMontaje") = splitCod(8)
            laLin("xMarco") = splitCod(9)
            Return laLin
        End Function
        ''' <summary>
        ''' The row is changed in place. Every pass overwrites all twelve result fields with values
        ''' from calculo. Fields that were already non-zero go through calculo unchanged, so in
        ''' practice only the missing ones change.
        ''' </summary>
        Public Sub calculoAL(ByRef la As DataRow)
            ' Whole VK, for example 6, needs a single coefficient lookup. Otherwise the results
            ' for the two surrounding integers are interpolated.
            If Int(la("VK")) = la("VK") Then
                'no hay interpolacion
                Dim newAL As DataRow = calculo(la, la("VK"))
                ' With a whole VK, the values from the single coefficient row are copied straight
                ' across.
                la("VZU") = newAL("VZU")
                la("LWA") = newAL("LWA")
                la("APT") = newAL("APT")
                la("X") = newAL("X")
                la("Y") = newAL("Y")
                la("VMAX") = newAL("VMAX")
                la("ATOH") = newAL("ATOH")
                la("ATOK") = newAL("ATOK")
                la("XKR") = newAL("XKR")
                la("YH") = newAL("YH")
                la("I") = newAL("I")
                la("TV") = newAL("TV")
                ' Leaving here keeps a whole VK out of the interpolation below, where the floor
                ' and the ceiling would be equal.
                Exit Sub
            End If
            ' For example, VK 4.5 gives Vkinf 4 and Vksup 5, each computed with its own
            ' coefficient row.
            Dim Vkinf As Integer = Math.Floor(la("VK"))
            Dim Vksup As Integer = Math.Ceiling(la("VK"))
            ' Each bound is solved separately with the row's current values. Both calls must find
            ' a coefficient row, or calculo throws and the whole model build stops.
            Dim calInf As DataRow = calculo(la, Vkinf)
            Dim calSup As DataRow = calculo(la, Vksup)
            ' miVk equals la("VK"), because nuevalinea copies it into the row.
            la("VZU") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("VZU"), calSup("VZU"), 0)
            la("LWA") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("LWA"), calSup("LWA"), 0)
            la("APT") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("APT"), calSup("APT"), 0)
            la("X") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("X"), calSup("X"), 2)
            la("Y") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("Y"), calSup("Y"), 2)
            la("VMAX") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("VMAX"), calSup("VMAX"), 2)
            la("ATOH") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("ATOH"), calSup("ATOH"), 0)
            la("ATOK") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("ATOK"), calSup("ATOK"), 0)
            la("XKR") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("XKR"), calSup("XKR"), 1)
            la("YH") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("YH"), calSup("YH"), 1)
            la("I") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("I"), calSup("I"), 2)
            la("TV") = calGen.interpolar(miVk, Vkinf, Vksup, calInf("TV"), calSup("TV"), 2)
        End Sub
        ''' <summary>
        ''' Works on a copy in a cloned table so the caller's row keeps its values until calculoAL
        ''' copies results back. A field equal to 0 counts as unknown and is never overwritten once
        ''' non-zero, so a real value of 0 cannot be given as input. Each pair of blocks below is
        ''' one relation solved forwards and backwards.
        ''' </summary>
        Public Function calculo(ByVal laLin As DataRow, ByVal Vk As Integer) As DataRow
            ' The Try only rethrows. Any exception, including the missing-coefficient one below,
            ' reaches the caller with its original stack.
            Try
                ' Clone copies the columns but no rows. The new row therefore has the same schema,
                ' and changes to it never touch the caller's row.
                Dim dtTemp As DataTable = laLin.Table.Clone
                Dim nuevoRID As DataRow = dtTemp.NewRow
                nuevoRID("TIPO") = laLin("TIPO")
                nuevoRID("H") = laLin("H")
                nuevoRID("L") = laLin("L")
                nuevoRID("AIRE") = laLin("AIRE")
                nuevoRID("TECHO") = laLin("TECHO")
                ' VK is replaced by the integer bound being solved, and buscaCoe matches on that
                ' value.
                nuevoRID("VK") = Vk
                nuevoRID("COMPUERTA") = laLin("COMPUERTA")
                nuevoRID("MONTAJE") = laLin("MONTAJE")
                nuevoRID("TEMPERATURA") = laLin("TEMPERATURA")
                nuevoRID("LAMAS") = laLin("LAMAS")
                nuevoRID("VZU") = laLin("VZU")
                nuevoRID("LWA") = laLin("LWA")
                nuevoRID("APT") = laLin("APT")
                nuevoRID("X") = laLin("X")
                nuevoRID("Y") = laLin("Y")
                nuevoRID("VMAX") = laLin("VMAX")
                nuevoRID("ATOH") = laLin("ATOH")
                nuevoRID("ATOK") = laLin("ATOK")
                nuevoRID("XKR") = laLin("XKR")
                nuevoRID("YH") = laLin("YH")
                nuevoRID("I") = laLin("I")
                nuevoRID("TV") = laLin("TV")
                dtTemp.Rows.Add(nuevoRID)

                ' The lookup uses the copied H, L, AIRE, TECHO, COMPUERTA, MONTAJE and the integer
                ' VK.
                Dim laLineaCoeficiente As DataRow = buscaCoe(nuevoRID)
                If laLineaCoeficiente Is Nothing Then
                    Throw New InvalidOperationException(String.Format("No unique coefficient row for AL H={0} L={1} AIRE={2} TECHO={3} COMPUERTA={4} SALIDA={5} VK={6}", nuevoRID("H"), nuevoRID("L"), nuevoRID("AIRE"), nuevoRID("TECHO"), nuevoRID("COMPUERTA"), nuevoRID("MONTAJE"), Vk))
                End If
                ' An area-dependent term added to every noise formula below.
                Dim ff1 As Double = laLineaCoeficiente.Item("f198") + (laLineaCoeficiente("f199") * Math.Log(laLineaCoeficiente("AREA")))
                ' Factors start at 1, so every blade code other than 44 and 84 leaves VMAX, TV, I,
                ' Y and XKR unscaled.
                Dim Ly As Double = 1
                Dim Lvmax As Double = 1
                Dim Li As Double = 1
                Dim Ltv As Double = 1
                Dim Lxkr As Double = 1
                ' Only blade codes 44 and 84 scale results. VMAX, TV, I, Y and XKR are scaled, and
                ' every inverse formula divides by the same factor so both directions stay
                ' consistent. Other codes leave all factors at 1.
                Select Case nuevoRID("LAMAS").ToString
                    Case "44"
                        ' For example, with blade code 44 a raw VMAX of 1.00 is stored as 0.65.
                        ' The inverse formulas divide 0.65 by 0.65 and get 1.00 back.
                        Lvmax = 0.65 : Ltv = 0.65
                        Li = 1.3 : Ly = 1.3 : Lxkr = 0.77
                    Case "84"
                        Lvmax = 0.5 : Ltv = 0.5
                        Li = 2 : Ly = 2 : Lxkr = 0.6
                End Select

                ' Air type Z with a damper uses its own APT formulas. Montaje C at VK 3 uses the
                ' polynomial form, and every other case uses the exponential form.
                If nuevoRID("AIRE") = "Z" AndAlso nuevoRID("COMPUERTA") <> 0 Then
                    ' This test uses the miVena member, not the row's MONTAJE. nuevalinea copies
                    ' miVena into MONTAJE, so both hold the same value.
                    If miVena = "C" And Vk = 3 Then
                        ' Most formulas in this branch share the term t = (L / (f101 ×
                        ' VZU^f103))^(1/f102). Here APT = f111 × t² + f112 × t + f113.
                        If nuevoRID("APT") = 0 And nuevoRID("VZU") <> 0 Then
                            nuevoRID("APT") = calGen.miRedondeo((laLineaCoeficiente("f111") * (((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (1 / laLineaCoeficiente("f102"))) ^ 2)) + (laLineaCoeficiente("f112") * ((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (1 / laLineaCoeficiente("f102")))) + laLineaCoeficiente("f113"), 0)
                        End If
                        ' The inverse does not undo the quadratic above. It gets t from a separate
                        ' quartic in APT (f114 to f118), then VZU = (L / (t^f102 ×
                        ' f101))^(1/f103).
                        If nuevoRID("VZU") = 0 And nuevoRID("APT") <> 0 Then
                            nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / ((((laLineaCoeficiente("f114") * (nuevoRID("APT") ^ 4)) + (laLineaCoeficiente("f115") * (nuevoRID("APT") ^ 3)) + (laLineaCoeficiente("f116") * (nuevoRID("APT") ^ 2)) + (laLineaCoeficiente("f117") * nuevoRID("APT")) + laLineaCoeficiente("f118")) ^ laLineaCoeficiente("f102")) * laLineaCoeficiente("f101"))) ^ (1 / laLineaCoeficiente("f103")), 0)
                        End If
                    Else
                        ' Exponential form: APT = f108 × e^(f109 × t), with t built from VZU as
                        ' above.
                        If nuevoRID("APT") = 0 And nuevoRID("VZU") <> 0 Then
                            nuevoRID("APT") = calGen.miRedondeo(laLineaCoeficiente("f108") * Math.Exp(laLineaCoeficiente("f109") * ((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (1 / laLineaCoeficiente("f102")))), 0)
                        End If
                        ' Inverse of the exponential form: t = ln(APT / f108) / f109. VZU then
                        ' comes from t in the same way as the quartic inverse.
                        If nuevoRID("VZU") = 0 And nuevoRID("APT") <> 0 Then
                            nuevoRID("VZU") = calGen.miRedondeo(((nuevoRID("L") / ((Math.Log(nuevoRID("APT") / laLineaCoeficiente("f108")) / laLineaCoeficiente("f109")) ^ laLineaCoeficiente("f102"))) / laLineaCoeficiente("f101")) ^ (1 / laLineaCoeficiente("f103")), 0)
                        End If
                    End If 'fin cumple 3

                    ' LWA = f104 + f105 × ln(t) + ff1. It runs after the APT blocks, so a VZU just
                    ' found from APT gives LWA in the same pass.
                    If nuevoRID("LWA") = 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("LWA") = calGen.miRedondeo(laLineaCoeficiente("f104") + (laLineaCoeficiente("f105") * Math.Log((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (1 / laLineaCoeficiente("f102")))) + ff1, 0)
                    End If
                    If nuevoRID("VZU") = 0 And nuevoRID("LWA") <> 0 Then
                        ' In this branch airflow is found from noise by the stepwise search in
                        ' VzuLwa, not by a closed-form inverse.
                        nuevoRID("VZU") = calGen.miRedondeo(VzuLwa(laLineaCoeficiente, nuevoRID("LWA"), ff1, nuevoRID("L")), 0)
                    End If

                Else 'fin cumple aire y compuerta -----------------TODOS LOS DEMAS-----------------
                    ' Power form for every other case: APT = f108 × t^f109, since (L / (f101 ×
                    ' VZU^f103)) raised to f109/f102 equals t^f109.
                    If nuevoRID("APT") = 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("APT") = calGen.miRedondeo(laLineaCoeficiente("f108") * ((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (laLineaCoeficiente("f109") / laLineaCoeficiente("f102"))), 0)
                    End If
                    ' Closed-form inverse of the power form: t = (APT / f108)^(1/f109), then VZU
                    ' is found from t.
                    If nuevoRID("VZU") = 0 And nuevoRID("APT") <> 0 Then
                        nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / (((nuevoRID("APT") / laLineaCoeficiente("f108")) ^ (laLineaCoeficiente("f102") / laLineaCoeficiente("f109"))) * laLineaCoeficiente("f101"))) ^ (1 / laLineaCoeficiente("f103")), 0)
                    End If

                    ' Same noise relation as in the damper branch, with ff1 again adding the area
                    ' term.
                    If nuevoRID("LWA") = 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("LWA") = calGen.miRedondeo(laLineaCoeficiente("f104") + (laLineaCoeficiente("f105") * Math.Log((nuevoRID("L") / (laLineaCoeficiente("f101") * (nuevoRID("VZU") ^ laLineaCoeficiente("f103")))) ^ (1 / laLineaCoeficiente("f102")))) + ff1, 0)
                    End If
                    ' Here the noise relation is inverted in closed form: t = e^((LWA − f104 −
                    ' ff1) / f105).
                    If nuevoRID("VZU") = 0 And nuevoRID("LWA") <> 0 Then
                        nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / ((Math.Exp((nuevoRID("LWA") - laLineaCoeficiente("f104") - ff1) / laLineaCoeficiente("f105")) ^ laLineaCoeficiente("f102")) * laLineaCoeficiente("f101"))) ^ (1 / laLineaCoeficiente("f103")), 0)
                    End If
                End If 'FIN AIRE TECHO COMP Z

                If nuevoRID("AIRE") = "A" Then Return nuevoRID

                ' VMAX needs both VZU and X: VMAX = (L / (f300 × e^(f301 × (f302 ln X + f303 +
                ' f304 ln VZU))))^(1/f305) × Lvmax.
                If nuevoRID("VMAX") = 0 And nuevoRID("VZU") <> 0 And nuevoRID("X") <> 0 Then
                    nuevoRID("VMAX") = calGen.miRedondeo(((nuevoRID("L") / (laLineaCoeficiente("f300") * Math.Exp(laLineaCoeficiente("f301") * ((laLineaCoeficiente("f302") * Math.Log(nuevoRID("X"))) + laLineaCoeficiente("f303") + (laLineaCoeficiente("f304") * Math.Log(nuevoRID("VZU"))))))) ^ (1 / laLineaCoeficiente("f305"))) * Lvmax, 2)
                End If
                ' The same relation is solved for VZU. VMAX is first divided by Lvmax to undo the
                ' blade scaling.
                If nuevoRID("VZU") = 0 And nuevoRID("VMAX") <> 0 And nuevoRID("X") <> 0 Then
                    nuevoRID("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f300") * ((nuevoRID("VMAX") / Lvmax) ^ laLineaCoeficiente("f305")))) / laLineaCoeficiente("f301")) - laLineaCoeficiente("f303") - (laLineaCoeficiente("f302") * Math.Log(nuevoRID("X")))) / laLineaCoeficiente("f304")), 0)
                End If
                ' The same relation is solved for X, rounded to two decimals like the X values in
                ' the later blocks.
                If nuevoRID("X") = 0 And nuevoRID("VMAX") <> 0 And nuevoRID("VZU") <> 0 Then
                    nuevoRID("X") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f300") * ((nuevoRID("VMAX") / Lvmax) ^ laLineaCoeficiente("f305")))) / laLineaCoeficiente("f301")) - laLineaCoeficiente("f303") - (laLineaCoeficiente("f304") * Math.Log(nuevoRID("VZU")))) / laLineaCoeficiente("f302")), 2)
                End If

                ' TEMPERATURA was upper-cased in nuevalinea, so "F" also matches lower-case input.
                ' With TECHO "NO" the throw is tied to ATOK, X and Y. Any other TECHO value uses
                ' XKR instead.
                If nuevoRID("TEMPERATURA") = "F" Then
                    ' With the F temperature, TECHO "NO" uses the f400 coefficients, which tie
                    ' VZU, X, Y and ATOK together. Any other TECHO value uses the f500
                    ' coefficients with XKR and ATOK.
                    If nuevoRID("TECHO") = "NO" Then
                        ' Any one of the four values is solved only when the other three are
                        ' known. Because Y is divided by Ly inside the log, a Y from the user is
                        ' read in its scaled form.
                        If nuevoRID("VZU") = 0 And nuevoRID("X") <> 0 And nuevoRID("Y") <> 0 And nuevoRID("ATOK") <> 0 Then
                            nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f400") * Math.Exp(laLineaCoeficiente("f401") * ((laLineaCoeficiente("f402") * ((laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly)) + laLineaCoeficiente("f404") + (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X"))))) + laLineaCoeficiente("f406") + (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOK"))))))) ^ (1 / laLineaCoeficiente("f408")), 0)
                        End If
                        If nuevoRID("ATOK") = 0 And nuevoRID("X") <> 0 And nuevoRID("Y") <> 0 And nuevoRID("VZU") <> 0 Then
                            nuevoRID("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - (laLineaCoeficiente("f402") * ((laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly)) + laLineaCoeficiente("f404") + (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X"))))) - laLineaCoeficiente("f406")) / laLineaCoeficiente("f407")), 0)
                        End If
                        ' Y comes back unscaled from the exponential and is multiplied by Ly
                        ' before rounding, which matches the division used when Y is an input.
                        If nuevoRID("Y") = 0 And nuevoRID("X") <> 0 And nuevoRID("ATOK") <> 0 And nuevoRID("VZU") <> 0 Then
                            nuevoRID("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - laLineaCoeficiente("f406") - (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOK")))) / laLineaCoeficiente("f402")) - laLineaCoeficiente("f404") - (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X")))) / laLineaCoeficiente("f403")) * Ly, 2)
                        End If
                        If nuevoRID("X") = 0 And nuevoRID("Y") <> 0 And nuevoRID("ATOK") <> 0 And nuevoRID("VZU") <> 0 Then
                            nuevoRID("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - laLineaCoeficiente("f406") - (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOK")))) / laLineaCoeficiente("f402")) - laLineaCoeficiente("f404") - (laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly))) / laLineaCoeficiente("f405")), 2)
                        End If
                    Else
                        ' XKR = e^((ln(L / (f500 × VZU^f505)) / f501 − f503 − f504 ln ATOK) /
                        ' f502) × Lxkr. The two blocks below solve the same relation for ATOK and
                        ' VZU.
                        If nuevoRID("XKR") = 0 And nuevoRID("VZU") <> 0 And nuevoRID("ATOK") <> 0 Then
                            nuevoRID("XKR") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f500") * (nuevoRID("VZU") ^ laLineaCoeficiente("f505")))) / laLineaCoeficiente("f501")) - laLineaCoeficiente("f503") - (laLineaCoeficiente("f504") * Math.Log(nuevoRID("ATOK")))) / laLineaCoeficiente("f502")) * Lxkr, 1)
                        End If
                        If nuevoRID("ATOK") = 0 And nuevoRID("VZU") <> 0 And nuevoRID("XKR") <> 0 Then
                            nuevoRID("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f500") * (nuevoRID("VZU") ^ laLineaCoeficiente("f505")))) / laLineaCoeficiente("f501")) - laLineaCoeficiente("f503") - (laLineaCoeficiente("f502") * Math.Log(nuevoRID("XKR") / Lxkr))) / laLineaCoeficiente("f504")), 0)
                        End If
                        If nuevoRID("VZU") = 0 And nuevoRID("XKR") <> 0 And nuevoRID("ATOK") <> 0 Then
                            nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f500") * Math.Exp(laLineaCoeficiente("f501") * ((laLineaCoeficiente("f502") * Math.Log(nuevoRID("XKR") / Lxkr)) + laLineaCoeficiente("f503") + (laLineaCoeficiente("f504") * Math.Log(nuevoRID("ATOK"))))))) ^ (1 / laLineaCoeficiente("f505")), 0)
                        End If
                    End If
                ElseIf nuevoRID("TECHO") = "NO" Then
                    ' For any temperature other than F, TECHO "NO" uses the same f400 relation
                    ' with ATOH in place of ATOK. Other TECHO values solve nothing in this
                    ' section.
                    If nuevoRID("VZU") = 0 And nuevoRID("X") <> 0 And nuevoRID("Y") <> 0 And nuevoRID("ATOH") <> 0 Then
                        nuevoRID("VZU") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f400") * Math.Exp(laLineaCoeficiente("f401") * ((laLineaCoeficiente("f402") * ((laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly)) + laLineaCoeficiente("f404") + (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X"))))) + laLineaCoeficiente("f406") + (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOH"))))))) ^ (1 / laLineaCoeficiente("f408")), 0)
                    End If
                    If nuevoRID("ATOH") = 0 And nuevoRID("X") <> 0 And nuevoRID("Y") <> 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("ATOH") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - (laLineaCoeficiente("f402") * ((laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly)) + laLineaCoeficiente("f404") + (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X"))))) - laLineaCoeficiente("f406")) / laLineaCoeficiente("f407")), 0)
                    End If
                    If nuevoRID("Y") = 0 And nuevoRID("X") <> 0 And nuevoRID("ATOH") <> 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - laLineaCoeficiente("f406") - (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOH")))) / laLineaCoeficiente("f402")) - laLineaCoeficiente("f404") - (laLineaCoeficiente("f405") * Math.Log(nuevoRID("X")))) / laLineaCoeficiente("f403")) * Ly, 2)
                    End If
                    If nuevoRID("X") = 0 And nuevoRID("Y") <> 0 And nuevoRID("ATOH") <> 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f400") * (nuevoRID("VZU") ^ laLineaCoeficiente("f408")))) / laLineaCoeficiente("f401")) - laLineaCoeficiente("f406") - (laLineaCoeficiente("f407") * Math.Log(nuevoRID("ATOH")))) / laLineaCoeficiente("f402")) - laLineaCoeficiente("f404") - (laLineaCoeficiente("f403") * Math.Log(nuevoRID("Y") / Ly))) / laLineaCoeficiente("f405")), 2)
                    End If

                    ' A second relation through the f600 coefficients links YH, ATOH and VZU. It
                    ' runs after the f400 blocks, so an ATOH found there can give YH in the same
                    ' pass.
                    If nuevoRID("YH") = 0 And nuevoRID("ATOH") <> 0 And nuevoRID("VZU") <> 0 Then
                        nuevoRID("YH") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f600") * (nuevoRID("ATOH") ^ laLineaCoeficiente("f605")))) / laLineaCoeficiente("f601")) - laLineaCoeficiente("f603") - (laLineaCoeficiente("f604") * Math.Log(nuevoRID("VZU")))) / laLineaCoeficiente("f602")), 2)
                    End If
                    If nuevoRID("ATOH") = 0 And nuevoRID("VZU") <> 0 And nuevoRID("YH") <> 0 Then
                        nuevoRID("ATOH") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f600") * Math.Exp(laLineaCoeficiente("f601") * ((laLineaCoeficiente("f602") * Math.Log(nuevoRID("YH"))) + laLineaCoeficiente("f603") + (laLineaCoeficiente("f604") * Math.Log(nuevoRID("VZU"))))))) ^ (1 / laLineaCoeficiente("f605")), 0)
                    End If
                    If nuevoRID("VZU") = 0 And nuevoRID("YH") <> 0 And nuevoRID("ATOH") <> 0 Then
                        nuevoRID("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(nuevoRID("L") / (laLineaCoeficiente("f600") * (nuevoRID("ATOH") ^ laLineaCoeficiente("f605")))) / laLineaCoeficiente("f601")) - laLineaCoeficiente("f603") - (laLineaCoeficiente("f602") * Math.Log(nuevoRID("YH")))) / laLineaCoeficiente("f604")), 0)
                    End If
                End If 'FIN TEMP F

                If nuevoRID("I") = 0 And nuevoRID("X") <> 0 Then
                    nuevoRID("I") = calGen.miRedondeo(((nuevoRID("L") / (laLineaCoeficiente("f800") * (nuevoRID("X") ^ laLineaCoeficiente("f802")))) ^ (1 / laLineaCoeficiente("f801"))) * Li, 1)
                End If
                If nuevoRID("X") = 0 And nuevoRID("I") <> 0 Then
                    nuevoRID("X") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f800") * ((nuevoRID("I") / Li) ^ laLineaCoeficiente("f801")))) ^ (1 / laLineaCoeficiente("f802")), 2)
                End If

                If nuevoRID("TV") = 0 And nuevoRID("X") <> 0 Then
                    nuevoRID("TV") = calGen.miRedondeo(((nuevoRID("L") / (laLineaCoeficiente("f700") * (nuevoRID("X") ^ laLineaCoeficiente("f702")))) ^ (1 / laLineaCoeficiente("f701"))) * Ltv, 2)
                End If
                If nuevoRID("X") = 0 And nuevoRID("TV") <> 0 Then
                    nuevoRID("X") = calGen.miRedondeo((nuevoRID("L") / (laLineaCoeficiente("f700") * ((nuevoRID("TV") / Ltv) ^ laLineaCoeficiente("f701")))) ^ (1 / laLineaCoeficiente("f702")), 2)
                End If
                ' The returned row belongs to the throwaway cloned table. calculoAL reads values
                ' from it and never adds it anywhere.
                Return nuevoRID

            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Finds airflow from noise by trying each whole airflow in turn. It evaluates the same LWA
        ''' formula as calculo, with x in place of VZU and largo in place of L. KF carries the ff1
        ''' area term.
        ''' </summary>
        Public Function VzuLwa(ByVal k As DataRow, ByVal LWA As Integer, ByVal KF As Double, ByVal largo As Integer) As Integer

            Dim valor As Integer = 0

            ' The scan finds the largest airflow whose rounded noise does not exceed LWA. If the
            ' noise already exceeds it at 50, valor becomes 49 and 0 is returned. If it is never
            ' exceeded up to 5000, valor stays 0. A result of 0 therefore means no airflow between
            ' 50 and 5000 matches, the same span as VZULim.
            For x As Integer = 50 To 5000
                ' The rounded noise is compared with the integer LWA, so the first x whose rounded
                ' value is higher ends the scan at x − 1.
                If CInt(Math.Round(k("f104") + (k("f105") * Math.Log((largo / (k("f101") * (x ^ k("f103")))) ^ (1 / k("f102")))) + KF, 0)) > LWA Then
                    valor = (x - 1)
                    Exit For
                End If
            Next
            ' IIf returns Object, which is converted back to Integer on return.
            Return IIf(valor < 50, 0, valor)

        End Function

        ''' <summary>
        ''' Same search as VzuLwa, but against pressure. A result of 0 means no airflow between 50
        ''' and 5000 matches.
        ''' </summary>
        Public Function VzuApt(ByVal k As DataRow, ByVal APT As Integer, ByVal largo As Integer) As Integer

            Dim valor As Integer = 0
            For x As Integer = 50 To 5000
                ' Same scan as VzuLwa, using the exponential APT form with no area term.
                If CInt(Math.Round(k("f108") * (Math.Exp(k("f109") * ((largo / (k("f101") * (x ^ k("f103")))) ^ (1 / k("f102"))))), 0)) > APT Then
                    valor = (x - 1)
                    Exit For
                End If
            Next
            Return IIf(valor < 50, 0, valor)

        End Function

        ''' <summary>
        ''' Builds a filter string from the row's values. H, L, COMPUERTA and VK go in unquoted as
        ''' numbers, and AIRE, TECHO and MONTAJE go in quoted as text.
        ''' </summary>
        Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
            ' The row's MONTAJE value is matched against the SALIDA column. VK must be a whole
            ' number, because coefficients exist only per integer VK.
            Dim SQL As String = "TIPO ='AL' AND H =" & linACT("H") & " AND L =" & linACT("L") & " AND AIRE='" & linACT("AIRE") & "'" & " AND TECHO ='" & linACT("TECHO") & "'" & " AND COMPUERTA=" & CInt(linACT("COMPUERTA")) & " AND  SALIDA ='" & linACT("MONTAJE") & "'" & " AND VK=" & linACT("VK")
            ' Only the second table of the coefficient data is searched, the same index the
            ' constructor summary names.
            Dim resultados As DataRow() = Coef.Tables(1).Select(SQL)
            Dim linCalculo As DataRow
            ' Needs exactly one matching row. No match, or several, gives Nothing.
            If resultados.Length = 1 Then
                linCalculo = resultados(0)
            Else
                linCalculo = Nothing
            End If
            Return linCalculo
        End Function

        ''' <summary>
        ''' Each pair holds a lower bound and then an upper bound. VZULim matches the 50 to 5000
        ''' scan range of VzuLwa and VzuApt.
        ''' </summary>
        Public Sub iniLimites()
            ' VK runs from 3 to 12 and AptLim from 4 to 200. These limits live in members declared
            ' outside this class, which is why they are assigned without declarations.
            VkLim = New Double() {3, 12}
            VZULim = New Integer() {50, 5000}
            AptLim = New Integer() {4, 200}
            LwaLim = New Integer() {25, 65}
            XLim = New Double() {1, 20}
            YLim = New Double() {0.5, 5}
            VmaxLim = New Double() {0.2, 5}
            AthLim = New Double() {4, 30}
            AtkLim = New Double() {4, 30}
            XkrLim = New Double() {1, 10}
            YhLim = New Double() {1, 10}
            ILim = New Double() {2.5, 30}
            TvLim = New Double() {0.04, 0.7}
        End Sub

        ''' <summary>
        ''' DataColumnCollection.Add throws on a duplicate name, so this can run only once per
        ''' dtModelos.
        ''' </summary>
        Private Sub adaptaTable()
            ' Every x column is a String. The length and height parts taken from the integer H and
            ' L in unAL are therefore stored as text and padded in CreaCodigo.
            With dtModelos
                .Columns.Add("xTipo", GetType(String))
                .Columns.Add("xLamas", GetType(String))
                .Columns.Add("xLongitud", GetType(String))
                .Columns.Add("xAltura", GetType(String))
                .Columns.Add("xLinea", GetType(String))
                .Columns.Add("xVena", GetType(String))
                .Columns.Add("xMaterial", GetType(String))
                .Columns.Add("xBarniz", GetType(String))
                .Columns.Add("xMontaje", GetType(String))
                .Columns.Add("xMarco", GetType(String))
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' Joins ten parts with dashes. A dash inside any part would shift the positions that
        ''' Descripcion reads back.
        ''' </summary>
        Protected Function CreaCodigo(ByVal lin As DataRow) As String
            ' Length is padded to 5 digits and height to 3. For example, L 625 and H 75 give
            ' "00625" and "075". The part order must match the split positions read in
            ' Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", lin("xTipo"), lin("xLamas"), lin("xLongitud").ToString.Trim.PadLeft(5, "0"), lin("xAltura").ToString.Trim.PadLeft(3, "0"), lin("xLinea"), lin("xVena"), lin("xMaterial"), lin("xBarniz"), lin("xMontaje"), lin("xMarco"))
        End Function

        ''' <summary>
        ''' For example, AIRE "Z" with COMPUERTA 200 gives the air text, then "| " with the ceiling
        ''' text, then "| " with the montaje text, then "| " with the damper text where 200 replaces
        ''' [DRS].
        ''' </summary>
        Protected Function TextoDC(ByVal lin As DataRow) As String
            ' Ceiling and montaje text appear only for air type Z. The damper value replaces the
            ' [DRS] placeholder. Omitted parts still leave their separating spaces.
            Return String.Format("{0} {1} {2} {3}", oTxt("DC_AIRE", lin("AIRE")), If(lin("AIRE") = "Z", "| " & oTxt("DC_TECHO", lin("TECHO")), ""), If(lin("AIRE") = "Z", "| " & oTxt("DC_PROYECCION", lin("MONTAJE")), ""), If(CInt(lin("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", lin("COMPUERTA")), ""))

        End Function

        ''' <summary>
        ''' The code must split into at least ten parts. Parts 2 and 3 must be numeric, or CInt
        ''' throws.
        ''' </summary>
        Public Overrides Function Descripcion(ByVal codigo As String) As String
            Dim splitC() As String = codigo.Split("-")
            ' CInt drops the padding again, so "00625" prints as 625 in the length text.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}", oTxt("TIPO", splitC(0)), oTxt("LAMAS", splitC(1)), oTxt("LONGITUD", "--").Replace("[L]", CInt(splitC(2))), oTxt("ALTURA", "--").Replace("[H]", CInt(splitC(3))), oTxt("LINEA", splitC(4)), oTxt("VENAAIRE", splitC(5)), oTxt("MATERIAL", splitC(6)), oTxt("BARNIZ", splitC(7)), oTxt("MONTAJE", splitC(8)), oTxt("MARCO", splitC(9)))
        End Function

    End Class
End Namespace
