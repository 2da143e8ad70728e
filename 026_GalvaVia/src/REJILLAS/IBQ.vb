Imports EldeTia
Imports GalvaVia.datos
Namespace REJILLAS
Public Class IBQ
    Inherits BaseREJ
    Implements IIBQ
    ''' <summary>
    ''' Pattern rows of type IB-Q filtered by the requested H and L. It is rebuilt by creaPatron on
    ''' every misModelos call and read only by llenaTIPOs.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient data loaded once in the constructor. buscaCoe reads its second table (index 1)
    ''' to find the single row of fitted constants for each calculation.
    ''' </summary>
    Protected Coef As DataSet = New DataSet
    ''' <summary>
    ''' Inicializa la clase para que empieze a funcionar
    ''' </summary>
    ''' <remarks>LLama a los respectivos distributorios de datos para que carguen los datos necesarios</remarks>
    Public Sub New()
        ' The same data source fills both the model table and the coefficient set. Both must be
        ' loaded before misModelos runs, because creaPatron and buscaCoe read them.
        SLdata = New GalvaVia.datos.DatosRejillas("IBQ")
        Rejillas = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        ' Sets the min/max pairs for each computed quantity before any model is generated.
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Order matters. adaptaTable must add the x columns before nuevalinea writes them. creaPatron
    ''' must fill dtPatron before llenaTIPOs iterates it. Calling this twice on the same dtModelos
    ''' would throw, because the x columns would be added again.
    ''' </summary>
    Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()
        ' Builds a filter that always fixes TIPO and adds H or L only when they are non-zero. For
        ' example, miH = 600 and miL = 0 gives "TIPO = 'IB-Q'  AND H = 600 ", so every length for
        ' that height is kept.
        Dim FiltroPatron = String.Format("TIPO = '{0}' {1} {2}", "IB-Q",
        IIf(miH <> 0, " AND H = " & miH, ""),
        IIf(miL <> 0, " AND L = " & miL, ""))
        For Each linea As DataRow In Rejillas.Tables(1).Select(FiltroPatron)
            ' ImportRow copies each matching row. The columns TIPO, H and L are filled where they
            ' match; other source columns are not part of this schema.
            dtPatron.ImportRow(linea)
        Next
    End Sub
    Public Sub llenaTIPOs()
        For Each linea As DataRow In dtPatron.Rows
            unIBQ(linea)
        Next
    End Sub
    ''' <summary>
    ''' Turns one pattern row into a candidate model. It seeds the row from the current selection,
    ''' runs the solver, and keeps the row only if lineaValida accepts it.
    ''' </summary>
    Private Sub unIBQ(linea As DataRow)
        Dim la As DataRow = nuevalinea(dtModelos)
        la("TIPO") = miTIPO
        la("H") = linea("H")
        la("L") = linea("L")

        ' Replaces the length and height segments taken from _xCodigo with the pattern's own size.
        ' This lets CreaCodigo produce a code for each size.
        la("xAltura") = linea("H")
        la("xLongitud") = linea("L")

        ' Each calculation fills only fields that are still zero and whose inputs are already
        ' non-zero. A value derived late in one pass can therefore unlock an earlier equation in
        ' the next pass. Four passes let such chains settle.
        For ii = 1 To 4
            calculoIBQ(la)
        Next

        If lineaValida(la) Then
            ' OPCIONES carries the raw selection (miSS) during the calculations, because buscaCoe
            ' matches it against the SSK column. Only afterwards is it turned into the "SSK"
            ' marker or an empty string for the stored model.
            la("OPCIONES") = IIf(miSS = "SI", "SSK", "")
            la("CODIGO") = CreaCodigo(la)
            ' Descripcion splits the code just built, so CreaCodigo must run first.
            la("TEXTO") = Descripcion(la("CODIGO"))
            la("DC_TEXTO") = TextoDC(la)
            dtModelos.Rows.Add(la)
            miConteo += 1
            RowToObject(la)

        End If
    End Sub
    ''' <summary>
    ''' Seeds a row with the current selection. Fields marked "se calcula" hold whatever the caller
    ''' supplied, and zero means "to be derived" by calculo.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim la As DataRow = addLin(dtModelos)

        la("TIPO") = ""
        la("H") = 0
        la("L") = 0
        ' An empty air selection defaults to "Z". This matters because "Z" selects the logarithmic
        ' branch in calculo and enables the TECHO part of TextoDC.
        la("AIRE") = If(miAire = "", "Z", miAire)
        la("TECHO") = miTecho
        la("COMPUERTA") = miCompuerta
        la("OPCIONES") = miSS
        la("TEMPERATURA") = miTemperatura.ToString.ToUpper
        la("LAMAS") = miLama
        la("VK") = miVk
        la("VZU") = miVzu 'se calcula 
        la("LWA") = miLwa 'se calcula
        la("APT") = miAPT 'se calcula
        la("X") = miX 'se calcula
        la("Y") = miY 'se calcula
        la("VMAX") = miVMAX 'se calcula
        la("ATOH") = miATOH 'se calcula
        la("ATOK") = miATOK 'se calcula
        la("XKR") = miXKR 'se calcula
        la("YH") = miYH 'se calcula
        la("I") = miI 'se calcula
        la("TV") = miTV 'se calcula
        la("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
        la("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
        la("PRECIO") = 0
        la("PG") = ""

        Dim Corte() As String
        ' _xCodigo must have at least eleven dash-separated segments, otherwise the indexing below
        ' throws. The segments fill the x columns in the same order that CreaCodigo joins them
        ' back.
        Corte = _xCodigo.Split("-")
        la("xTipo") = Corte(0)
        la("xEjecucion") = Corte(1)
        la("xLamas") = Corte(2)
        la("xLongitud") = Corte(3)
        la("xAltura") = Corte(4)
        la("xLinea") = Corte(5)
        la("xVena") = Corte(6)
        la("xMaterial") = Corte(7)
        la("xBarniz") = Corte(8)
        la("xMontaje") = Corte(9)
        la("xMarco") = Corte(10)
        Return la
    End Function
    ''' <summary>
    ''' With a whole-number VK it copies one calculated result directly. With a fractional VK it
    ''' calculates at the two neighbouring whole values and interpolates each field.
    ''' </summary>
    Public Sub calculoIBQ(ByRef la As DataRow)
        Dim fila1, fila2, fila As DataRow
        Dim VK1, VK2 As Integer

        ' For example, VK = 8 takes the first branch. VK = 7.5 gives VK1 = 7 and VK2 = 8, and each
        ' field is interpolated between the two results.
        If Int(la("VK")) = la("VK") Then
            fila = calculo(la, la("VK"))
            la("VZU") = fila("VZU")
            la("LWA") = fila("LWA")
            la("APT") = fila("APT")
            la("X") = fila("X")
            la("Y") = fila("Y")
            la("VMAX") = fila("VMAX")
            la("ATOH") = fila("ATOH")
            la("ATOK") = fila("ATOK")
            la("XKR") = fila("XKR")
            la("YH") = fila("YH")
            la("I") = fila("I")
            la("TV") = fila("TV")
        Else
            VK1 = Math.Floor(la("VK"))
            VK2 = Math.Ceiling(la("VK"))
            fila1 = calculo(la, VK1)
            fila2 = calculo(la, VK2)
            ' The last argument of each interpolar call matches the rounding places calculo uses
            ' for that field: 0 for VZU/LWA/APT/ATOH/ATOK, 1 for XKR/YH and 2 for the rest.
            la("VZU") = calGen.interpolar(miVk, VK1, VK2, fila1("VZU"), fila2("VZU"), 0)
            la("LWA") = calGen.interpolar(miVk, VK1, VK2, fila1("LWA"), fila2("LWA"), 0)
            la("APT") = calGen.interpolar(miVk, VK1, VK2, fila1("APT"), fila2("APT"), 0)
            la("X") = calGen.interpolar(miVk, VK1, VK2, fila1("X"), fila2("X"), 2)
            la("Y") = calGen.interpolar(miVk, VK1, VK2, fila1("Y"), fila2("Y"), 2)
            la("VMAX") = calGen.interpolar(miVk, VK1, VK2, fila1("VMAX"), fila2("VMAX"), 2)
            la("ATOH") = calGen.interpolar(miVk, VK1, VK2, fila1("ATOH"), fila2("ATOH"), 0)
            la("ATOK") = calGen.interpolar(miVk, VK1, VK2, fila1("ATOK"), fila2("ATOK"), 0)
            la("XKR") = calGen.interpolar(miVk, VK1, VK2, fila1("XKR"), fila2("XKR"), 1)
            la("YH") = calGen.interpolar(miVk, VK1, VK2, fila1("YH"), fila2("YH"), 1)
            la("I") = calGen.interpolar(miVk, VK1, VK2, fila1("I"), fila2("I"), 2)
            la("TV") = calGen.interpolar(miVk, VK1, VK2, fila1("TV"), fila2("TV"), 2)
        End If
    End Sub
    ''' <summary>
    ''' Works on a detached copy of the row, so the caller's row is not changed here; calculoIBQ
    ''' copies the results back. Each block solves one fitted relation for whichever of its
    ''' variables is zero, as long as the others are known. Results are rounded with
    ''' calGen.miRedondeo.
    ''' </summary>
    Public Function calculo(laLin As DataRow, Vk As Integer) As DataRow
        Dim laLinea As DataRow
        Try
            ' Clone copies only the schema. Adding the new row to this private table gives it a
            ' table without touching dtModelos.
            Dim dt As DataTable = laLin.Table.Clone
            Dim fila As DataRow = dt.NewRow
            fila("TIPO") = laLin("TIPO")
            fila("H") = laLin("H")
            fila("L") = laLin("L")
            fila("AIRE") = laLin("AIRE")
            fila("TECHO") = laLin("TECHO")
            fila("COMPUERTA") = laLin("COMPUERTA")
            fila("OPCIONES") = laLin("OPCIONES")
            fila("TEMPERATURA") = laLin("TEMPERATURA")
            fila("LAMAS") = laLin("LAMAS")
            fila("VK") = Vk
            fila("VZU") = laLin("VZU")
            fila("LWA") = laLin("LWA")
            fila("APT") = laLin("APT")
            fila("X") = laLin("X")
            fila("Y") = laLin("Y")
            fila("VMAX") = laLin("VMAX")
            fila("ATOH") = laLin("ATOH")
            fila("ATOK") = laLin("ATOK")
            fila("XKR") = laLin("XKR")
            fila("YH") = laLin("YH")
            fila("I") = laLin("I")
            fila("TV") = laLin("TV")
            dt.Rows.Add(fila)
            ' Coefficients are looked up for this exact H, L, AIRE, TECHO, COMPUERTA, options and
            ' whole VK. buscaCoe returns a row only when exactly one row matches.
            Dim coe As DataRow = buscaCoe(fila)

            ' ATOQ is an offset from the coefficient row: f198 + f199·ln(AREA). It is added to
            ' every LWA value, and subtracted when VZU is derived from LWA.
            Dim ATOQ As Double = coe("f198") + coe("f199") * Math.Log(coe("AREA"))
            Dim mY As Double = 1
            Dim mVmax As Double = 1
            Dim mUnoMas As Double = 1
            Dim mXXKr As Double = 1
            Dim IBQfactor As Double = 1
            Select Case fila("LAMAS").ToString
                Case "44"
                    mVmax = 0.65
                    mXXKr = 0.65
                    mUnoMas = 1.3
                    mY = 1.3
                    IBQfactor = 0.77
                Case "84"
                    mVmax = 0.5
                    mXXKr = 0.5
                    mUnoMas = 2
                    mY = 2
                    IBQfactor = 0.6
            End Select

            ' In both branches, r = (L/(f101·VZU^f103))^(1/f102), and LWA = f104 + f105·ln(r) +
            ' ATOQ. In this branch APT is exponential, f108·exp(f109·r). In the other branch it is
            ' a power law, f108·r^f109.
            If fila("AIRE") = "Z" AndAlso fila("OPCIONES") = "SI" Then
                If fila("VZU") = 0 And fila("LWA") <> 0 Then
                    ' Here VZU is not solved in closed form. VzuLwa searches for the largest whole
                    ' VZU whose predicted LWA stays at or below the given LWA.
                    fila("VZU") = calGen.miRedondeo(VzuLwa(coe, fila("LWA"), ATOQ, fila("L")), 0)
                End If
                If fila("VZU") = 0 And fila("APT") <> 0 Then
                    ' This solves the exponential APT relation for VZU: r = ln(APT/f108)/f109,
                    ' then VZU = (L/(r^f102·f101))^(1/f103).
                    fila("VZU") = calGen.miRedondeo(((fila("L") / ((Math.Log(fila("APT") / coe("f108")) / coe("f109")) ^ coe("f102"))) / coe("f101")) ^ (1 / coe("f103")), 0)
                End If
                If fila("APT") = 0 And fila("VZU") <> 0 Then
                    fila("APT") = calGen.miRedondeo(coe("f108") * Math.Exp(coe("f109") * (fila("L") / (coe("f101") * (fila("VZU") ^ coe("f103")))) ^ (1 / coe("f102"))), 0)
                End If
                If fila("LWA") = 0 And fila("VZU") <> 0 Then
                    fila("LWA") = calGen.miRedondeo(coe("f104") + (coe("f105") * Math.Log((fila("L") / (coe("f101") * (fila("VZU") ^ coe("f103")))) ^ (1 / coe("f102")))) + ATOQ, 0)
                End If
            Else
                If fila("VZU") = 0 And fila("LWA") <> 0 Then
                    ' This is the closed-form inverse of the LWA relation: r = exp((LWA − f104 −
                    ' ATOQ)/f105), then VZU follows as in the APT inversion.
                    fila("VZU") = calGen.miRedondeo((fila("L") / ((Math.Exp(((fila("LWA") - coe("f104")) - ATOQ) / coe("f105")) ^ coe("f102")) * coe("f101"))) ^ (1 / coe("f103")), 0)
                End If
                If fila("VZU") = 0 And fila("APT") <> 0 Then
                    fila("VZU") = calGen.miRedondeo((fila("L") / (((fila("APT") / coe("f108")) ^ (coe("f102") / coe("f109"))) * coe("f101"))) ^ (1 / coe("f103")), 0)
                End If
                If fila("APT") = 0 And fila("VZU") <> 0 Then
                    fila("APT") = calGen.miRedondeo(coe("f108") * ((fila("L") / (coe("f101") * (fila("VZU") ^ coe("f103")))) ^ (coe("f109") / coe("f102"))), 0)
                End If
                If fila("LWA") = 0 And fila("VZU") <> 0 Then
                    fila("LWA") = calGen.miRedondeo(coe("f104") + (coe("f105") * Math.Log((fila("L") / (coe("f101") * (fila("VZU") ^ coe("f103")))) ^ (1 / coe("f102")))) + ATOQ, 0)
                End If
            End If

            ' For AIRE "A", only the VZU/APT/LWA group is solved. Exit Try skips every later
            ' block, and laLinea is returned as it stands.
            If fila("AIRE") = "A" Then
                laLinea = fila
                Exit Try
            End If

            ' VMAX, VZU and X share one relation, and any one of the three is derived from the
            ' other two. The result is scaled by mVmax, and that factor is divided back out when
            ' VMAX is an input.
            If fila("VMAX") = 0 And fila("VZU") <> 0 And fila("X") <> 0 Then
                fila("VMAX") = calGen.miRedondeo(((fila("L") / (coe("f300") * Math.Exp(coe("f301") * (coe("f302") * Math.Log(fila("X")) + coe("f303") + coe("f304") * Math.Log(fila("VZU")))))) ^ (1 / coe("f305"))) * mVmax, 2)
            End If
            If fila("VZU") = 0 And fila("VMAX") <> 0 And fila("X") <> 0 Then
                fila("VZU") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f300") * ((fila("VMAX") / mVmax) ^ coe("f305")))) / coe("f301")) - coe("f303")) - coe("f302") * Math.Log(fila("X"))) / coe("f304")), 0)
            End If
            If fila("X") = 0 And fila("VMAX") <> 0 And fila("VZU") <> 0 Then
                fila("X") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f300") * ((fila("VMAX") / mVmax) ^ coe("f305")))) / coe("f301")) - coe("f303")) - coe("f304") * Math.Log(fila("VZU"))) / coe("f302")), 2)
            End If

            ' Temperature "F" uses ATOK, and any other temperature uses ATOH, in the same X/Y/VZU
            ' relation with coefficients f400–f408. In this relation Y is stored multiplied by mY
            ' and divided by it again when used as input.
            If fila("TEMPERATURA") = "F" Then
                If fila("TECHO") = "NO" Then
                    If fila("VZU") = 0 And fila("X") <> 0 And fila("Y") <> 0 And fila("ATOK") <> 0 Then
                        fila("VZU") = calGen.miRedondeo((fila("L") / (coe("f400") * Math.Exp(coe("f401") * (coe("f402") * (coe("f403") * Math.Log(fila("Y") / mY) + coe("f404") + coe("f405") * Math.Log(fila("X"))) + coe("f406") + coe("f407") * Math.Log(fila("ATOK")))))) ^ (1 / coe("f408")), 0)
                    End If
                    If fila("ATOK") = 0 And fila("X") <> 0 And fila("Y") <> 0 And fila("VZU") <> 0 Then
                        fila("ATOK") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f402") * (coe("f403") * Math.Log(fila("Y") / mY) + coe("f404") + coe("f405") * Math.Log(fila("X")))) - coe("f406")) / coe("f407")), 0)
                    End If
                    If fila("Y") = 0 And fila("X") <> 0 And fila("ATOK") <> 0 And fila("VZU") <> 0 Then
                        fila("Y") = calGen.miRedondeo(Math.Exp((((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f406")) - coe("f407") * Math.Log(fila("ATOK"))) / coe("f402") - coe("f404")) - coe("f405") * Math.Log(fila("X"))) / coe("f403")) * mY, 2)
                    End If
                    If fila("X") = 0 And fila("Y") <> 0 And fila("ATOK") <> 0 And fila("VZU") <> 0 Then
                        fila("X") = calGen.miRedondeo(Math.Exp((((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f406")) - coe("f407") * Math.Log(fila("ATOK"))) / coe("f402") - coe("f404")) - coe("f403") * Math.Log(fila("Y") / mY)) / coe("f405")), 2)
                    End If
                Else 'TECHO "SI"
                    If fila("XKR") = 0 And fila("VZU") <> 0 And fila("ATOK") <> 0 Then
                        fila("XKR") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f500") * (fila("VZU") ^ coe("f505")))) / coe("f501")) - coe("f503")) - coe("f504") * Math.Log(fila("ATOK"))) / coe("f502")) * IBQfactor, 1)
                    End If
                    If fila("ATOK") = 0 And fila("VZU") <> 0 And fila("XKR") <> 0 Then
                        fila("ATOK") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f500") * (fila("VZU") ^ coe("f505")))) / coe("f501")) - coe("f503")) - coe("f502") * Math.Log(fila("XKR") / IBQfactor)) / coe("f504")), 0)
                    End If
                    If fila("VZU") = 0 And fila("XKR") <> 0 And fila("ATOK") <> 0 Then
                        fila("VZU") = calGen.miRedondeo(((fila("L") / (coe("f500") * Math.Exp(coe("f501") * ((coe("f502") * Math.Log(fila("XKR") / IBQfactor) + coe("f503")) + coe("f504") * Math.Log(fila("ATOK")))))) ^ (1 / coe("f505"))), 0)
                    End If
                End If
            Else
                ' For any TECHO value other than "NO" outside the "F" case, no block here runs, so
                ' ATOH, YH and the ceiling values stay as they came in.
                If fila("TECHO") = "NO" Then
                    If fila("VZU") = 0 And fila("X") <> 0 And fila("Y") <> 0 And fila("ATOH") <> 0 Then
                        fila("VZU") = calGen.miRedondeo((fila("L") / (coe("f400") * Math.Exp(coe("f401") * (coe("f402") * (coe("f403") * Math.Log(fila("Y") / mY) + coe("f404") + coe("f405") * Math.Log(fila("X"))) + coe("f406") + coe("f407") * Math.Log(fila("ATOH")))))) ^ (1 / coe("f408")), 0)
                    End If
                    If fila("ATOH") = 0 And fila("X") <> 0 And fila("Y") <> 0 And fila("VZU") <> 0 Then
                        fila("ATOH") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f402") * (coe("f403") * Math.Log(fila("Y") / mY) + coe("f404") + coe("f405") * Math.Log(fila("X")))) - coe("f406")) / coe("f407")), 0)
                    End If
                    If fila("Y") = 0 And fila("X") <> 0 And fila("ATOH") <> 0 And fila("VZU") <> 0 Then
                        fila("Y") = calGen.miRedondeo(Math.Exp((((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f406")) - coe("f407") * Math.Log(fila("ATOH"))) / coe("f402") - coe("f404")) - coe("f405") * Math.Log(fila("X"))) / coe("f403")) * mY, 2)
                    End If
                    If fila("X") = 0 And fila("Y") <> 0 And fila("ATOH") <> 0 And fila("VZU") <> 0 Then
                        fila("X") = calGen.miRedondeo(Math.Exp((((((Math.Log(fila("L") / (coe("f400") * (fila("VZU") ^ coe("f408")))) / coe("f401")) - coe("f406")) - coe("f407") * Math.Log(fila("ATOH"))) / coe("f402") - coe("f404")) - coe("f403") * Math.Log(fila("Y") / mY)) / coe("f405")), 2)
                    End If
                    ' YH, ATOH and VZU share a relation with coefficients f600–f605. It runs after
                    ' the X/Y block, so an ATOH derived just above can already feed YH in the same
                    ' pass.
                    If fila("YH") = 0 And fila("ATOH") <> 0 And fila("VZU") <> 0 Then
                        fila("YH") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f600") * (fila("ATOH") ^ coe("f605")))) / coe("f601")) - coe("f603")) - coe("f604") * Math.Log(fila("VZU"))) / coe("f602")), 2)
                    End If
                    If fila("ATOH") = 0 And fila("VZU") <> 0 And fila("YH") <> 0 Then
                        fila("ATOH") = calGen.miRedondeo((((fila("L")) / (coe("f600") * Math.Exp(coe("f601") * ((coe("f602") * Math.Log(fila("YH")) + coe("f603")) + coe("f604") * Math.Log(fila("VZU")))))) ^ (1 / coe("f605"))), 0)
                    End If
                    If fila("VZU") = 0 And fila("YH") <> 0 And fila("ATOH") <> 0 Then
                        fila("VZU") = calGen.miRedondeo(Math.Exp((((Math.Log(fila("L") / (coe("f600") * (fila("ATOH") ^ coe("f605")))) / coe("f601")) - coe("f603")) - coe("f602") * Math.Log(fila("YH"))) / coe("f604")), 0)
                    End If
                End If
            End If

            If fila("I") = 0 And fila("X") <> 0 Then
                fila("I") = calGen.miRedondeo(((fila("L") / (coe("f800") * ((fila("X")) ^ coe("f802")))) ^ (1 / coe("f801"))) * mUnoMas, 1)
            End If
            If fila("X") = 0 And fila("I") <> 0 Then
                fila("X") = calGen.miRedondeo(((fila("L") / (coe("f800") * (fila("I") / mUnoMas) ^ coe("f801"))) ^ (1 / coe("f802"))), 2)
            End If

            If fila("TV") = 0 And fila("X") <> 0 Then
                fila("TV") = calGen.miRedondeo(((fila("L") / (coe("f700") * ((fila("X")) ^ coe("f702")))) ^ (1 / coe("f701"))) * mXXKr, 2)
            End If
            If fila("X") = 0 And fila("TV") <> 0 Then
                fila("X") = calGen.miRedondeo((fila("L") / (coe("f700") * ((fila("TV") / mXXKr) ^ coe("f701")))) ^ (1 / coe("f702")), 2)
            End If
            laLinea = fila
        Catch ex As Exception
            Throw
        End Try
        Return laLinea
    End Function

    ''' <summary>
    ''' This is a linear scan from 50 to 5000. The first VZU whose rounded LWA exceeds the target
    ''' gives VZU − 1. If VZU = 50 already exceeds it (result 49), or no value ever exceeds it
    ''' (result stays 0), the function returns 0.
    ''' </summary>
    Public Function VzuLwa(k As DataRow, LWA As Integer, KF As Double, largo As Integer) As Integer
        Dim minVZU As Integer = 0
        Dim getVZu As Integer
        For getVZu = 50 To 5000
            If CInt(Math.Round(k("f104") + k("f105") * Math.Log((largo / (k("f101") * (getVZu ^ k("f103")))) ^ (1 / k("f102"))) + KF, 0)) > LWA Then
                minVZU = getVZu - 1
                Exit For
            End If
        Next
        Return IIf(minVZU < 50, 0, minVZU)
    End Function
    ''' <summary>
    ''' This is the same scan as VzuLwa, but it compares the rounded exponential APT relation
    ''' against the target APT.
    ''' </summary>
    Public Function VzuApt(k As DataRow, APT As Integer, largo As Integer) As Integer
        Dim minVZU As Integer = 0
        Dim getVZu As Integer
        For getVZu = 50 To 5000
            If CInt(Math.Round(k("f108") * Math.Exp(k("f109") * (largo / (k("f101") * (getVZu ^ k("f103")))) ^ (1 / k("f102"))), 0)) > APT Then
                minVZU = getVZu - 1
                Exit For
            End If
        Next
        Return IIf(minVZU < 50, 0, minVZU)
    End Function

    Public Function buscaCoe(linACT As DataRow) As DataRow
        ' The filter compares each field exactly. COMPUERTA is converted with CInt, and the SSK
        ' column is matched against the raw OPCIONES value, such as "SI".
        Dim filtroM As String =
       "TIPO ='IB-Q'" &
        " AND H =" & linACT("H") &
        " AND L =" & linACT("L") &
        " AND AIRE='" & linACT("AIRE") & "'" &
        " AND TECHO ='" & linACT("TECHO") & "'" &
        " AND COMPUERTA=" & CInt(linACT("COMPUERTA")) &
        " AND  SSK ='" & linACT("OPCIONES") & "'" &
        " AND VK=" & linACT("VK")

        Dim linlin() As DataRow = Coef.Tables(1).Select(filtroM)
        ' Zero matches or several matches both give Nothing. Callers index the result directly.
        If linlin.Length = 1 Then
            buscaCoe = linlin(0)
        Else
            buscaCoe = Nothing
        End If
    End Function
#Region "Iniciar Limites"
    ''' <summary>
    ''' Each array is a {minimum, maximum} pair for one quantity. VZULim uses the same 50–5000 range
    ''' that VzuLwa and VzuApt scan.
    ''' </summary>
    Public Sub iniLimites()
        Dim VKBASE() As Double = {3, 12}
        VkLim = VKBASE

        Dim VZUBASE() As Integer = {50, 5000}
        VZULim = VZUBASE

        Dim APTBASE() As Integer = {4, 200}
        AptLim = APTBASE

        Dim LWABASE() As Integer = {25, 65}
        LwaLim = LWABASE

        Dim XBase() As Double = {1, 20}
        XLim = XBase

        Dim YBase() As Double = {0.5, 10}
        YLim = YBase

        Dim VMAXBase() As Double = {0.2, 5}
        VmaxLim = VMAXBase

        Dim AthBase() As Double = {4, 30}
        AthLim = AthBase

        Dim ATKBase() As Double = {4, 30}
        AtkLim = ATKBase

        Dim XKRBase() As Double = {1, 10}
        XkrLim = XKRBase

        Dim YHBASE() As Double = {0.5, 10}
        YhLim = YHBASE

        Dim IBASE() As Double = {2.5, 30}
        ILim = IBASE

        Dim TVBASE() As Double = {0.04, 0.7}
        TvLim = TVBASE

    End Sub
#End Region

    ''' <summary>
    ''' Adds string columns for the eleven code segments that nuevalinea fills and CreaCodigo reads.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xLamas", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xAltura", GetType(String))
        dtModelos.Columns.Add("xLinea", GetType(String))
        dtModelos.Columns.Add("xVena", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xMarco", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    Protected Function CreaCodigo(l As DataRow) As String

        ' Rejoins the segments with dashes and zero-pads length to five characters and height to
        ' three. For example, L 600 and H 75 become "00600" and "075".
        CreaCodigo = $"{l("xTipo")}-{l("xEjecucion")}-{l("xLamas")}-{l("xLongitud").ToString.Trim.PadLeft(5, "0"c)}-{l("xAltura").ToString.Trim.PadLeft(3, "0"c)}-{l("xLinea")}-{l("xVena")}-{l("xMaterial")}-{l("xBarniz")}-{l("xMontaje")}-{l("xMarco")}"
    End Function
    Protected Function TextoDC(l As DataRow) As String
        ' The VK part appears only when VK converts to a non-zero integer, the TECHO part only for
        ' AIRE "Z", and the COMPUERTA part only when it is non-zero. Each part has its placeholder
        ' ([VK], [DRS]) replaced with the row value.
        TextoDC = $"{If(CInt(l("VK")) <> 0, oTxt("DC_VK", "--").Replace("[VK]", l("VK")) & "| ", "")} {oTxt("DC_AIRE", l("AIRE"))} {If(l("AIRE") = "Z", "| " & oTxt("DC_TECHO", l("TECHO")), "")} {If(CInt(l("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", l("COMPUERTA")), "")}"
    End Function

    Overrides Function Descripcion(codigo As String) As String
        Dim cod() As String
        cod = codigo.Split("-")
        ' CInt removes the zero padding that CreaCodigo added, so "00600" appears as 600 in the
        ' length text. The code must contain at least eleven segments.
        Descripcion = $"{oTxt("TIPO", cod(0))} | {oTxt("EJECUCION", cod(1))} | {oTxt("LAMAS", cod(2))} | {oTxt("LONGITUD", "--").Replace("[L]", CInt(cod(3)))} | {oTxt("ALTURA", "--").Replace("[H]", CInt(cod(4)))} | {oTxt("LINEA", cod(5))} | {oTxt("VENA", cod(6))} | {oTxt("MATERIAL", cod(7))} | {oTxt("BARNIZ", cod(8))} | {oTxt("MONTAJE", cod(9))} | {oTxt("MARCO", cod(10))}"
    End Function


End Class
End Namespace
