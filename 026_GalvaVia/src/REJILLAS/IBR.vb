' Generates the IB-R grille models. For each size row in the model table that matches the
' requested height and length, it builds an offer row seeded with the current inputs, then
' repeatedly fills in whichever performance columns are still zero from the ones that are known. A
' row is kept only when it passes validation. misModelos drives the sequence adaptaTable,
' creaPatron, llenaTIPOs, and every pattern row flows through unIBR, nuevalinea and four passes of
' calculoIBR. calculoIBR handles a fractional VK by running calculo at the two neighbouring whole
' VK values and interpolating; calculo fetches one coefficient row through buscaCoe and applies
' closed-form formulas and their inverses. Accepted rows receive an 11-part dash code, a
' description and a summary text, and are counted in miConteo.
Namespace REJILLAS

    ''' <summary>
    ''' misModelos and Descripcion override BaseREJ. The constructor must have loaded Rejillas and
    ''' Coef before misModelos runs, because creaPatron and buscaCoe read their second tables (index
    ''' 1).
    ''' </summary>
    Public Class IBR
        Inherits BaseREJ
        Implements IIBR

        ' parametros calculo
        Protected dtPatron As DataTable
        ''' <summary>
        ''' The empty DataSet created here is replaced in the constructor by the "COE" data. Only
        ''' buscaCoe reads it.
        ''' </summary>
        Protected Coef As New DataSet

        Public Sub New()
            ' Both data sets come from the same DatosRejillas source created for "IBR": "MOD"
            ' supplies the sizes and "COE" supplies the formula coefficients.
            SLdata = New datos.DatosRejillas("IBR")
            Rejillas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            ' Fills the min/max pairs for every output column. Note that the VZU range 50..5000 is
            ' the same range that VzuLwa and VzuApt search.
            iniLimites()
            miConteo = 0
        End Sub

        ' Rutina generar todos los modelos del patron
        Public Overrides Sub misModelos()
            ' adaptaTable must come first because nuevalinea writes the eleven x* columns. Calling
            ' misModelos twice on the same dtModelos would try to add those columns again, and
            ' DataColumnCollection rejects duplicate names.
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        ' Crear el patron
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("H", GetType(Integer))
            dtPatron.Columns.Add("L", GetType(Integer))
            dtPatron.AcceptChanges()

            ' A zero miH or miL drops that condition. For example, miH = 300 and miL = 0 gives
            ' "TIPO = 'IB-R'  AND H = 300 ", which selects every length at that height.
            Dim capa As String =
                String.Format("TIPO = '{0}' {1} {2}",
                 "IB-R",
                    IIf(miH <> 0, " AND H = " & miH, ""),
                    IIf(miL <> 0, " AND L = " & miL, ""))

            ' Llena Tabla
            Dim rs = Rejillas.Tables(1).Select(capa)
            For Each linRS In rs
                ' ImportRow copies values by column name, so only TIPO, H and L of each matching
                ' model row survive in dtPatron.
                dtPatron.ImportRow(linRS)
            Next
        End Sub

        ' Loop sobre Patron
        ' y llena tabla de tipos
        Public Sub llenaTIPOs()
            Dim linTipo As DataRow
            For Each linTipo In dtPatron.Rows
                ' Each pattern row is computed and, if valid, added independently. A row that
                ' fails validation does not stop the loop.
                unIBR(linTipo)
            Next
        End Sub

        Private Sub unIBR(linea As DataRow)
            Dim LinOfer As DataRow = nuevalinea(dtModelos)
            LinOfer("TIPO") = miTIPO
            LinOfer("H") = linea("H")
            LinOfer("L") = linea("L")
            ' These replace the length and height parts that nuevalinea split from _xCodigo, so
            ' the final code carries the real size of this pattern row.
            LinOfer("xAltura") = linea("H")
            LinOfer("xLongitud") = linea("L")
            ' calculo only derives a column that is zero and whose inputs are non-zero, and later
            ' blocks can produce inputs for earlier ones (for example VZU found from VMAX after
            ' the VZU block has already run). Repeating the pass lets such values feed back, and
            ' each pass starts from the previous pass's results.
            For j = 1 To 4
                calculoIBR(LinOfer)
            Next
            If lineaValida(LinOfer) Then
                ' OPCIONES must keep the raw miSS value during calculation because buscaCoe
                ' matches it against the SSK column. It is turned into the display value "SSK" or
                ' "" only after the numbers are final.
                LinOfer("OPCIONES") = IIf(miSS = "SI", "SSK", "")
                ' CreaCodigo must run before Descripcion, which parses that code back into its
                ' eleven parts.
                LinOfer("CODIGO") = CreaCodigo(LinOfer)
                LinOfer("TEXTO") = Descripcion(LinOfer("CODIGO"))
                LinOfer("DC_TEXTO") = TextoDC(LinOfer)
                Me.dtModelos.Rows.Add(LinOfer)
                ' miConteo counts only rows that passed lineaValida and were added to dtModelos.
                miConteo += 1
                RowToObject(LinOfer)
            End If
        End Sub

        ' Trae una linea con formato de la tabla
        ' ya con los datos comunes a todos los rejillas del modelo
        ' e inicializados.
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            ' The ByRef parameter shadows the field of the same name; unIBR passes the field
            ' itself. Every row starts from the same user inputs, so any column left at zero is
            ' one that calculo is expected to derive.
            Dim newL As DataRow = addLin(dtModelos)
            newL("TIPO") = "" ' El código del tipo
            newL("H") = 0
            newL("L") = 0
            ' An empty air type defaults to "Z", which selects the zone branch in calculo and the
            ' TECHO part in TextoDC.
            newL("AIRE") = If(miAire = "", "Z", miAire) ' Aire zona o aire pasillo
            newL("TECHO") = miTecho ' regulación - estándar - Norma
            newL("VK") = miVk ' Índice de regulación
            newL("COMPUERTA") = miCompuerta ' altura de la compuerta
            newL("OPCIONES") = miSS ' opciones -- SSK
            newL("TEMPERATURA") = miTemperatura.ToString.ToUpper ' temperatura fria o caliente
            newL("LAMAS") = miLama
            newL("VK") = miVk
            newL("VZU") = miVzu
            newL("LWA") = miLwa
            newL("APT") = miAPT
            newL("X") = miX
            newL("Y") = miY
            newL("VMAX") = miVMAX
            newL("ATOH") = miATOH
            newL("ATOK") = miATOK
            newL("XKR") = miXKR
            newL("YH") = miYH
            newL("I") = miI
            newL("TV") = miTV
            ' Null or empty accessory values are stored as "" so the row never holds Nothing in
            ' these text columns.
            newL("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
            newL("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
            newL("PRECIO") = 0
            newL("PG") = ""
            ' _xCodigo must contain at least eleven dash-separated parts, or the index reads below
            ' throw. For a code "p0-p1-...-p10", p0 goes to xTipo, p3 to xLongitud and p4 to
            ' xAltura, and unIBR later overwrites those last two.
            Dim mas() As String = _xCodigo.Split("-"c)
            newL("xTipo") = mas(0)
            newL("xEjecucion") = mas(1)
            newL("xLamas") = mas(2)
            newL("xLongitud") = mas(3)
            newL("xAltura") = mas(4)
            newL("xLinea") = mas(5)
            newL("xVena") = mas(6)
            newL("xMaterial") = mas(7)
            newL("xBarniz") = mas(8)
            newL("xMontaje") = mas(9)
            newL("xMarco") = mas(10)
            Return newL
        End Function

#Region "Cálculo --"

        Public Sub calculoIBR(ByRef la As DataRow)

            ' Any exception is swallowed. When calculo returns Nothing, the first read of
            ' laCalculada or calInf throws before any column is written, so the row keeps the
            ' values it had before this pass.
            Try

                ' obtenemos el valor del Vk intermedio
                If Int(la("VK")) = la("VK") Then ' es	exacto
                    Dim laCalculada = calculo(la, la("VK"))
                    la("VZU") = laCalculada("VZU")
                    la("LWA") = laCalculada("LWA")
                    la("APT") = laCalculada("APT")
                    la("X") = laCalculada("X")
                    la("Y") = laCalculada("Y")
                    la("VMAX") = laCalculada("VMAX")
                    la("ATOH") = laCalculada("ATOH")
                    la("ATOK") = laCalculada("ATOK")
                    la("XKR") = laCalculada("XKR")
                    la("YH") = laCalculada("YH")
                    la("I") = laCalculada("I")
                    la("TV") = laCalculada("TV")
                Else 'Es inferior hay que interpolar
                    ' For VK = 6.5, vkInf is 6 and vkSup is 7, and calculo runs once with each
                    ' against the same current row values.
                    Dim vkInf As Integer = Math.Floor(la("VK"))
                    Dim vkSup As Integer = Math.Ceiling(la("VK"))
                    Dim calInf = calculo(la, vkInf)
                    Dim calSup = calculo(la, vkSup)

                    ' Interpolation uses the field miVk, which nuevalinea stored as this row's VK.
                    ' The last argument differs per column (0, 1 or 2) and is kept the same for
                    ' every interpolated column of one kind.
                    Dim interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("VZU"), calSup("VZU"), 0)
                    la("VZU") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("LWA"), calSup("LWA"), 0)
                    la("LWA") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("APT"), calSup("APT"), 0)
                    la("APT") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("X"), calSup("X"), 2)
                    la("X") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("Y"), calSup("Y"), 2)
                    la("Y") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("VMAX"), calSup("VMAX"), 2)
                    la("VMAX") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("ATOH"), calSup("ATOH"), 0)
                    la("ATOH") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("ATOK"), calSup("ATOK"), 0)
                    la("ATOK") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("XKR"), calSup("XKR"), 1)
                    la("XKR") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("YH"), calSup("YH"), 1)
                    la("YH") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("I"), calSup("I"), 2)
                    la("I") = interpol

                    interpol = calGen.interpolar(miVk, vkInf, vkSup, calInf("TV"), calSup("TV"), 2)
                    la("TV") = interpol

                End If
            Catch ex As Exception
            End Try

        End Sub

        ' La función de cálculo: recibe una linea, hace el cálculo y devuelve una linea con los cálculos hechos
        Public Function calculo(laLin As DataRow, Vk As Integer) As DataRow
            Try
                ' Obtenemos una tabla temporal donde saldrá nuestro resultado
                Dim tbSalida As DataTable = laLin.Table.Clone
                ' The clone gives the scratch row the same schema as dtModelos without touching
                ' the caller's row, so calculo can fill columns freely and hand back a separate
                ' result.
                Dim miNW As DataRow = tbSalida.NewRow

                '(0)Copia los valores a esta nueva linea
                miNW("TIPO") = laLin("TIPO")
                miNW("H") = laLin("H")
                miNW("L") = laLin("L")
                miNW("AIRE") = laLin("AIRE")
                miNW("TECHO") = laLin("TECHO")
                miNW("COMPUERTA") = laLin("COMPUERTA")
                miNW("OPCIONES") = laLin("OPCIONES")
                miNW("TEMPERATURA") = laLin("TEMPERATURA")
                miNW("LAMAS") = laLin("LAMAS")
                ' .(1)Excepto el valor del  VK de la original
                miNW("VK") = Vk
                ' Values already known, including zeros, are copied as they are. A zero marks a
                ' column that the blocks below may derive.
                miNW("VZU") = laLin("VZU")
                miNW("LWA") = laLin("LWA")
                miNW("APT") = laLin("APT")
                miNW("X") = laLin("X")
                miNW("Y") = laLin("Y")
                miNW("VMAX") = laLin("VMAX")
                miNW("ATOH") = laLin("ATOH")
                miNW("ATOK") = laLin("ATOK")
                miNW("XKR") = laLin("XKR")
                miNW("YH") = laLin("YH")
                miNW("I") = laLin("I")
                miNW("TV") = laLin("TV")

                ' The scratch row is attached to the temporary table and returned from it. The
                ' caller copies values out rather than adding this row to dtModelos.
                tbSalida.Rows.Add(miNW)

                ' Buscamos el coeficiente asociado a cada posible linea
                Dim laCoe = buscaCoe(miNW)
                ' esto se lee con excel b + m*Log(S)
                ' por eso solo puedo integrar el parametro 198 y 199
                Dim Beap As Double = laCoe("f198") + (laCoe("f199") * Math.Log(laCoe("AREA")))
                ''' Parametros Setables
                ' Correcion debido a tipo de lama en modelos 44  84
                ' Correccion debido a longitud
                Dim coef1 As Double = 1
                ' Correccion 1/4 T
                Dim coef2 As Double = 1
                Dim coef3 As Double = 1
                ' Conversion debido a ATOK ATOH
                Dim coef4 As Double = 1
                ' coefsk is never changed from 1, so multiplying or dividing XKR by it has no
                ' effect.
                Dim coefsk As Double = 1
                ' lamas Verticales
                Select Case miNW("LAMAS").ToString
                    Case "44"
                        coef2 = 0.65
                        coef4 = 0.65
                        coef3 = 1.3
                        coef1 = 1.3
                    Case "84"
                        coef2 = 0.5
                        coef4 = 0.5
                        coef3 = 2
                        coef1 = 2
                End Select

                ''' fin parámetros setables

#Region ":::"

                ':::::::: trabajo con la VZU
                If miNW("AIRE") = "Z" Then ' Aire en Zona
                    ' In this branch, with T = (L / (f101·VZU^f103))^(1/f102), APT is
                    ' f108·exp(f109·T) and LWA is f104 + f105·ln(T) + Beap. The other statements
                    ' are the same relations solved for VZU.
                    If miNW("OPCIONES") = "SI" Then ' Si existen opciones: cálculo desde simétrico sin limites
                        ' Each derivation needs its source non-zero and its target zero, so one
                        ' known value among VZU, APT and LWA fills the other two. Because APT and
                        ' LWA both come from VZU, the order matters.
                        If miNW("APT") = 0 And miNW("VZU") <> 0 Then
                            miNW("APT") = calGen.miRedondeo(laCoe("f108") * Math.Exp(laCoe("f109") * (miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (1 / laCoe("f102"))), 0)
                            ' ======================= SUSTITUYE APT EN CASO DE SER 0 CON LO CALCULADO EN FUNCION DE LA VZU
                        End If
                        If miNW("VZU") = 0 And miNW("APT") <> 0 Then
                            ' Inverse of the exponential APT form: ln(APT/f108)/f109 gives T, and
                            ' T is then solved for VZU.
                            miNW("VZU") = calGen.miRedondeo(((miNW("L") / (Math.Log(miNW("APT") / laCoe("f108")) / laCoe("f109")) ^ laCoe("f102")) / laCoe("f101")) ^ (1 / laCoe("f103")), 0)
                        End If
                        If miNW("VZU") = 0 And miNW("LWA") <> 0 Then
                            ' This LWA relation is inverted by the integer search in VzuLwa
                            ' instead of a closed form.
                            miNW("VZU") = calGen.miRedondeo(VzuLwa(laCoe, miNW("LWA"), Beap, miNW("L")), 0)
                            ' ======================= SUSTITUYE La VZU en CASO DE SER 0 CON LO CALCULADO EN FUNCION DEL LWA
                        End If
                        If miNW("LWA") = 0 And miNW("VZU") <> 0 Then
                            ' Math.Log is the natural logarithm, so LWA grows with f105 times
                            ' ln(T), shifted by the area term Beap.
                            miNW("LWA") = calGen.miRedondeo(laCoe("f104") + (laCoe("f105") * Math.Log((miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (1 / laCoe("f102")))) + Beap, 0)
                            ' ======================= SUSTITUYE el LWA en caso de ser 0 con lo calculado en funcion de la VZU
                        End If
                    Else ' SI NO Existen Opciones:
                        If miNW("APT") = 0 And miNW("VZU") <> 0 Then
                            ' Without options, APT uses the power form f108·T^f109 instead of the
                            ' exponential one. The inverse below raises APT/f108 to f102/f109.
                            miNW("APT") = calGen.miRedondeo(laCoe("f108") * (miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (laCoe("f109") / laCoe("f102")), 0)
                        End If
                        If miNW("VZU") = 0 And miNW("APT") <> 0 Then
                            ' This is the closed-form inverse of the power APT form, solved for
                            ' VZU.
                            miNW("VZU") = calGen.miRedondeo((miNW("L") / (((miNW("APT") / laCoe("f108")) ^ (laCoe("f102") / laCoe("f109"))) * laCoe("f101"))) ^ (1 / laCoe("f103")), 0)
                            ' ================================================= AQUI CALCULA LA PRIMERA VELOCIDAD DE ZONA
                        End If
                        If miNW("LWA") = 0 And miNW("VZU") <> 0 Then
                            miNW("LWA") = calGen.miRedondeo(laCoe("f104") + (laCoe("f105") * Math.Log((miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (1 / laCoe("f102")))) + Beap, 0)
                            ' ======================= SUSTITUYE el LWA en caso de ser 0 con lo calculado en funcion de la VZU
                        End If
                        If miNW("VZU") = 0 And miNW("LWA") <> 0 Then
                            ' Closed-form inverse of the LWA relation: exp((LWA − f104 −
                            ' Beap)/f105) recovers T, which is then solved for VZU.
                            miNW("VZU") = calGen.miRedondeo((miNW("L") / (Math.Exp((miNW("LWA") - laCoe("f104") - Beap) / laCoe("f105")) ^ laCoe("f102") * laCoe("f101"))) ^ (1 / laCoe("f103")), 0)
                            ' ======================= SUSTITUYE La VZU en CASO DE SER 0 CON LO CALCULADO EN FUNCION DEL LWA
                        End If
                    End If
                Else ' Aqui el aire es de Impulsión
                    ' Every AIRE value other than "Z" comes here. APT from VZU uses the power
                    ' form, while VZU from APT is found through VzuApt.
                    If miNW("APT") = 0 And miNW("VZU") <> 0 Then
                        miNW("APT") = calGen.miRedondeo(laCoe("f108") * (miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (laCoe("f109") / laCoe("f102")), 0)
                    End If
                    If miNW("VZU") = 0 And miNW("APT") <> 0 Then
                        ' VzuApt searches VZU over 50..5000 and returns 0 when no value qualifies,
                        ' which leaves VZU open for the LWA step below.
                        miNW("VZU") = calGen.miRedondeo(VzuApt(laCoe, miNW("APT"), miNW("L")), 0)
                    End If
                    If miNW("VZU") = 0 And miNW("LWA") <> 0 Then
                        miNW("VZU") = calGen.miRedondeo(VzuLwa(laCoe, miNW("LWA"), Beap, miNW("L")), 0)
                        ' ======================= SUSTITUYE La VZU en CASO DE SER 0 CON LO CALCULADO EN FUNCION DEL LWA
                    End If
                    If miNW("LWA") = 0 And miNW("VZU") <> 0 Then
                        miNW("LWA") = calGen.miRedondeo(laCoe("f104") + (laCoe("f105") * Math.Log((miNW("L") / (laCoe("f101") * miNW("VZU") ^ laCoe("f103"))) ^ (1 / laCoe("f102")))) + Beap, 0)
                        ' ======================= SUSTITUYE el LWA en caso de ser 0 con lo calculado en funcion de la VZU
                    End If
                End If
#End Region

                'Queda la VZU definida

                ' Con aire de pasillo no se sigue calculando
                If miNW("AIRE") = "A" Then
                    ' Only AIRE "A" stops here, returning VZU, APT and LWA without the throw,
                    ' temperature, noise or TV columns. Other non-zone values continue.
                    calculo = miNW
                    Exit Function
                End If

                ':::::: trabajo con la VMAX
                If miNW("VMAX") = 0 And miNW("VZU") <> 0 And miNW("X") <> 0 Then
                    ' LOS PARAMETROS IdVzuMAX ESTAN NORMALMENTE RELACIONADAS CON EL VALOR DE XPARAMETRO ES PROBLEMATICO
                    ' lo hemos definido que ocurra lo mimo con los paramaros de las rejillas
                    'Vzumax
                    miNW("VMAX") =
                        calGen.miRedondeo((miNW("L") / (laCoe("f300") * Math.Exp(laCoe("f301") *
                        ((laCoe("f302") * Math.Log(miNW("X"))) + laCoe("f303") + (laCoe("f304") * Math.Log(miNW("VZU"))))))) ^
                        (1 / laCoe("f305")) * coef2, 2)
                End If
                ' Inverse of the VMAX formula: VMAX/coef2 removes the lamas factor, and the log
                ' terms for f303 and X are then subtracted to isolate ln VZU.
                If miNW("VZU") = 0 And miNW("VMAX") <> 0 And miNW("X") <> 0 Then
                    miNW("VZU") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f300") * (miNW("VMAX") / coef2) ^ laCoe("f305"))) / laCoe("f301") - laCoe("f303") - (laCoe("f302") * Math.Log(miNW("X")))) / laCoe("f304")), 0)
                End If
                ' The same inverse solved for X, rounded to 2 digits like VMAX and the X derived
                ' elsewhere.
                If miNW("X") = 0 And miNW("VMAX") <> 0 And miNW("VZU") <> 0 Then
                    miNW("X") =
                        calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f300") * (miNW("VMAX") / coef2) ^ laCoe("f305"))) / laCoe("f301") - laCoe("f303") - (laCoe("f304") * Math.Log(miNW("VZU")))) / laCoe("f302")), 2)
                End If

                'Queda la VMAX definida

                ':::::: trabajo con las temperaturas

                If miNW("TEMPERATURA") = "F" Then ' Si temp Fria:
                    ' Cold air with TECHO "NO" uses the f400–f408 group linking VZU, X, Y and
                    ' ATOK. Any one of these can be derived from the other three, but only if it
                    ' is still zero.
                    If miNW("TECHO") = "NO" Then ' si la regulacion viene por lamas
                        ' La AthVzu
                        If miNW("VZU") = 0 And miNW("X") <> 0 And miNW("Y") <> 0 And miNW("ATOK") <> 0 Then
                            ' Y enters as ln(Y/coef1), so the lamas factor is removed before use
                            ' and reapplied when Y itself is derived.
                            miNW("VZU") = calGen.miRedondeo((miNW("L") / (laCoe("f400") * Math.Exp(laCoe("f401") * ((laCoe("f402") * ((laCoe("f403") * Math.Log(miNW("Y") / coef1)) + laCoe("f404") + (laCoe("f405") * Math.Log(miNW("X"))))) + laCoe("f406") + (laCoe("f407") * Math.Log(miNW("ATOK"))))))) ^ (1 / laCoe("f408")), 0)
                        End If
                        ' La Athy
                        If miNW("ATOK") = 0 And miNW("X") <> 0 And miNW("Y") <> 0 And miNW("VZU") <> 0 Then
                            miNW("ATOK") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - (laCoe("f402") * ((laCoe("f403") * Math.Log(miNW("Y") / coef1)) + laCoe("f404") + (laCoe("f405") * Math.Log(miNW("X"))))) - laCoe("f406")) / laCoe("f407")), 0)
                        End If
                        ' La Y
                        If miNW("Y") = 0 And miNW("X") <> 0 And miNW("ATOK") <> 0 And miNW("VZU") <> 0 Then
                            miNW("Y") = calGen.miRedondeo(Math.Exp(((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - laCoe("f406") - (laCoe("f407") * Math.Log(miNW("ATOK")))) / laCoe("f402") - laCoe("f404") - (laCoe("f405") * Math.Log(miNW("X")))) / laCoe("f403")) * coef1, 2)
                        End If
                        ' La X
                        If miNW("X") = 0 And miNW("Y") <> 0 And miNW("ATOK") <> 0 And miNW("VZU") <> 0 Then
                            miNW("X") = calGen.miRedondeo(Math.Exp(((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - laCoe("f406") - (laCoe("f407") * Math.Log(miNW("ATOK")))) / laCoe("f402") - laCoe("f404") - (laCoe("f403") * Math.Log(miNW("Y") / coef1))) / laCoe("f405")), 2)
                        End If
                    Else ' regulacion de aletas
                        ' With any other TECHO value, cold air uses the f500–f505 group linking
                        ' VZU, XKR and ATOK instead.
                        If miNW("XKR") = 0 And miNW("VZU") <> 0 And miNW("ATOK") <> 0 Then
                            ' el Xir
                            miNW("XKR") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f500") * miNW("VZU") ^ laCoe("f505"))) / laCoe("f501") - laCoe("f503") - (laCoe("f504") * Math.Log(miNW("ATOK")))) / laCoe("f502")) * coefsk, 1)
                        End If
                        If miNW("ATOK") = 0 And miNW("VZU") <> 0 And miNW("XKR") <> 0 Then
                            ' la Athk
                            miNW("ATOK") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f500") * miNW("VZU") ^ laCoe("f505"))) / laCoe("f501") - laCoe("f503") - (laCoe("f502") * Math.Log(miNW("XKR") / coefsk))) / laCoe("f504")), 0)
                        End If
                        If miNW("VZU") = 0 And miNW("XKR") <> 0 And miNW("ATOK") <> 0 Then
                            miNW("VZU") = calGen.miRedondeo((miNW("L") / (laCoe("f500") * Math.Exp(laCoe("f501") * ((laCoe("f502") * Math.Log(miNW("XKR") / coefsk)) + laCoe("f503") + (laCoe("f504") * Math.Log(miNW("ATOK"))))))) ^ (1 / laCoe("f505")), 0)
                        End If
                    End If
                ElseIf miNW("TECHO") = "NO" Then ' La VZU Cuando es de Pasillo
                    ' Non-cold air with TECHO "NO" reuses the f400 group with ATOH in place of
                    ' ATOK, and adds the f600 group for YH. Non-cold air with any other TECHO
                    ' value derives none of these columns.
                    If miNW("VZU") = 0 And miNW("X") <> 0 And miNW("Y") <> 0 And miNW("ATOH") <> 0 Then
                        miNW("VZU") = calGen.miRedondeo((miNW("L") / (laCoe("f400") * Math.Exp(laCoe("f401") * ((laCoe("f402") * ((laCoe("f403") * Math.Log(miNW("Y") / coef1)) + laCoe("f404") + (laCoe("f405") * Math.Log(miNW("X"))))) + laCoe("f406") + (laCoe("f407") * Math.Log(miNW("ATOH"))))))) ^ (1 / laCoe("f408")), 0)
                    End If
                    ' La Athy
                    If miNW("ATOH") = 0 And miNW("X") <> 0 And miNW("Y") <> 0 And miNW("VZU") <> 0 Then
                        miNW("ATOH") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - (laCoe("f402") * ((laCoe("f403") * Math.Log(miNW("Y") / coef1)) + laCoe("f404") + (laCoe("f405") * Math.Log(miNW("X"))))) - laCoe("f406")) / laCoe("f407")), 0)
                    End If
                    ' ================================================= aqui calculamos La ATOH despejando de vzu
                    ' La Y
                    If miNW("Y") = 0 And miNW("X") <> 0 And miNW("ATOH") <> 0 And miNW("VZU") <> 0 Then
                        miNW("Y") = calGen.miRedondeo(Math.Exp(((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - laCoe("f406") - (laCoe("f407") * Math.Log(miNW("ATOH")))) / laCoe("f402") - laCoe("f404") - (laCoe("f405") * Math.Log(miNW("X")))) / laCoe("f403")) * coef1, 2)
                    End If
                    ' La X
                    If miNW("X") = 0 And miNW("Y") <> 0 And miNW("ATOH") <> 0 And miNW("VZU") <> 0 Then
                        miNW("X") = calGen.miRedondeo(Math.Exp(((Math.Log(miNW("L") / (laCoe("f400") * miNW("VZU") ^ laCoe("f408"))) / laCoe("f401") - laCoe("f406") - (laCoe("f407") * Math.Log(miNW("ATOH")))) / laCoe("f402") - laCoe("f404") - (laCoe("f403") * Math.Log(miNW("Y") / coef1))) / laCoe("f405")), 2)
                    End If
                    ' YH needs both ATOH and VZU. ATOH may have been set just above from X and Y,
                    ' which lets YH follow in the same pass.
                    If miNW("YH") = 0 And miNW("ATOH") <> 0 And miNW("VZU") <> 0 Then
                        ' YH Cuando es patio
                        miNW("YH") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f600") * miNW("ATOH") ^ laCoe("f605"))) / laCoe("f601") - laCoe("f603") - (laCoe("f604") * Math.Log(miNW("VZU")))) / laCoe("f602")), 2)
                    End If
                    ' ===============  Aqui calculamos La YH   en patio
                    If miNW("ATOH") = 0 And miNW("VZU") <> 0 And miNW("YH") <> 0 Then
                        miNW("ATOH") = calGen.miRedondeo((miNW("L") / (laCoe("f600") * Math.Exp(laCoe("f601") * ((laCoe("f602") * Math.Log(miNW("YH"))) + laCoe("f603") + (laCoe("f604") * Math.Log(miNW("VZU"))))))) ^ (1 / laCoe("f605")), 0)
                    End If
                    ' ===============================   Aqui calculamos el ATHH  en patio
                    If miNW("VZU") = 0 And miNW("YH") <> 0 And miNW("ATOH") <> 0 Then
                        miNW("VZU") = calGen.miRedondeo(Math.Exp((Math.Log(miNW("L") / (laCoe("f600") * miNW("ATOH") ^ laCoe("f605"))) / laCoe("f601") - laCoe("f603") - (laCoe("f602") * Math.Log(miNW("YH")))) / laCoe("f604")), 0)
                    End If
                End If
                ' calculamos El ruido
                ' El ruido
                If miNW("I") = 0 And miNW("X") <> 0 Then
                    ' I = (L/(f800·X^f802))^(1/f801)·coef3, rounded to 1 digit. The next statement
                    ' is its inverse for X.
                    miNW("I") = calGen.miRedondeo((miNW("L") / (laCoe("f800") * miNW("X") ^ laCoe("f802"))) ^ (1 / laCoe("f801")) * coef3, 1)
                End If
                If miNW("X") = 0 And miNW("I") <> 0 Then
                    miNW("X") = calGen.miRedondeo((miNW("L") / (laCoe("f800") * (miNW("I") / coef3) ^ laCoe("f801"))) ^ (1 / laCoe("f802")), 2)
                End If
                ' Sobre el ratio la tolerancia al desequilibrio Ta
                If miNW("TV") = 0 And miNW("X") <> 0 Then
                    miNW("TV") = calGen.miRedondeo((miNW("L") / (laCoe("f700") * miNW("X") ^ laCoe("f702"))) ^ (1 / laCoe("f701")) * coef4, 2)
                End If
                If miNW("X") = 0 And miNW("TV") <> 0 Then
                    miNW("X") = calGen.miRedondeo((miNW("L") / (laCoe("f700") * (miNW("TV") / coef4) ^ laCoe("f701"))) ^ (1 / laCoe("f702")), 2)
                End If

                ' Assigning the function name sets the value returned by the final Return.
                calculo = miNW
            Catch ex As Exception
                ' When buscaCoe finds no single coefficient row, laCoe is Nothing and the first
                ' coefficient read throws. The caller then gets Nothing and leaves its row
                ' unchanged.
                calculo = Nothing
            End Try

            Return calculo
        End Function

        ''' <summary>
        ''' Finds the integer VZU for a target LWA by trying i = 50, 51, … 5000 with the zone LWA
        ''' formula and returning one less than the first i whose rounded LWA exceeds the target.
        ''' For example, if 420 is the first value to exceed, the result is 419.
        ''' </summary>
        Public Function VzuLwa(k As DataRow, LWA As Integer, KF As Double, largo As Integer) As Integer
            Dim xdevuelve As Integer = 0
            For i As Integer = 50 To 5000
                ' KF is the Beap area term computed by calculo, added exactly as in the forward
                ' LWA formula.
                If CInt(Math.Round(k("f104") + (k("f105") * Math.Log((largo / (k("f101") * i ^ k("f103"))) ^ (1 / k("f102")))) + KF, 0)) > LWA Then
                    xdevuelve = i - 1
                    Exit For
                End If
            Next i
            ' The result is 0 when no candidate exceeds the target (xdevuelve stays 0) or when the
            ' first candidate, 50, already exceeds it (49 is below the range).
            Return IIf(xdevuelve < 50, 0, xdevuelve)
        End Function

        ''' <summary>
        ''' Same search as VzuLwa but against the exponential APT form f108·exp(f109·T). It returns
        ''' one less than the first VZU in 50..5000 whose rounded APT exceeds the target, or 0
        ''' otherwise.
        ''' </summary>
        Public Function VzuApt(k As DataRow, APT As Integer, largo As Integer) As Integer
            Dim xdevuelve As Integer = 0
            For i As Integer = 50 To 5000
                If CInt(Math.Round(k("f108") * Math.Exp(k("f109") * (largo / (k("f101") * i ^ k("f103"))) ^ (1 / k("f102"))), 0)) > APT Then
                    xdevuelve = i - 1
                    Exit For
                End If
            Next i

            Return IIf(xdevuelve < 50, 0, xdevuelve)
        End Function

        ' Cargar los coeficientes en una linea con estructura dataRow
        Public Function buscaCoe(linACT As DataRow) As DataRow
            ' The match uses size, air type, ceiling, integer damper, the raw OPCIONES value
            ' compared with the SSK column, and the whole VK passed to calculo. For this reason
            ' calculoIBR never looks up a fractional VK.
            Dim capa As String =
                "TIPO ='IB-R' AND H =" & linACT("H") & " AND L =" & linACT("L") & " AND AIRE='" & linACT("AIRE") & "'" & " AND TECHO ='" & linACT("TECHO") & "'" & " AND COMPUERTA=" & CInt(linACT("COMPUERTA")) & " AND  SSK ='" & linACT("OPCIONES") & "'" & " AND VK=" & linACT("VK")
            Dim laLinea = Coef.Tables(1).Select(capa)
            ' Zero or several matching rows both give Nothing, so an ambiguous coefficient table
            ' produces no result for that case rather than an arbitrary pick.
            If laLinea.Length = 1 Then
                Return laLinea(0)
            Else
                Return Nothing
            End If
        End Function
#End Region

#Region "Limites"

        ''' <summary>
        ''' Each pair is [minimum, maximum] for one computed column, stored in the limit arrays that
        ''' this class does not read itself. VK is bounded to 3..12, and the VZU range matches the
        ''' VzuLwa and VzuApt search bounds.
        ''' </summary>
        Public Sub iniLimites()
            Dim limites1(1) As Double '   VK
            limites1(0) = 3
            limites1(1) = 12
            VkLim = limites1

            Dim limites2(1) As Integer '   VZU
            ' VZU is bounded to 50..5000 as whole numbers; calculo rounds VZU to 0 digits.
            limites2(0) = 50
            limites2(1) = 5000
            VZULim = limites2

            Dim limites3(1) As Integer '   APT
            limites3(0) = 4
            limites3(1) = 200
            AptLim = limites3

            Dim limites4(1) As Integer '   LWA
            limites4(0) = 25
            limites4(1) = 65
            LwaLim = limites4

            Dim limites5(1) As Double '   X
            limites5(0) = 1
            limites5(1) = 20
            XLim = limites5

            Dim limites6(1) As Double '        Y
            limites6(0) = 0.5
            limites6(1) = 10
            YLim = limites6

            Dim limites7(1) As Double '   VMAX
            limites7(0) = 0.2
            limites7(1) = 5
            VmaxLim = limites7

            Dim limites8(1) As Double '   ATOH
            limites8(0) = 4
            limites8(1) = 30
            AthLim = limites8

            Dim limites9(1) As Double '   ATOK
            limites9(0) = 4
            limites9(1) = 30
            AtkLim = limites9

            Dim limites10(1) As Double '  XKR iv
            limites10(0) = 1
            limites10(1) = 10
            XkrLim = limites10

            Dim limites11(1) As Double '  Yhorizon
            limites11(0) = 0.5
            limites11(1) = 10
            YhLim = limites11

            Dim limites12(1) As Double '  I
            limites12(0) = 2.5
            limites12(1) = 30
            ILim = limites12

            Dim limites13(1) As Double '  TV
            limites13(0) = 0.04
            limites13(1) = 0.7
            TvLim = limites13
        End Sub

        ''' <summary>
        ''' Adds the eleven string columns that hold the parts of _xCodigo. CreaCodigo joins them in
        ''' this order and Descripcion splits them again.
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

        Protected Function CreaCodigo(linea As DataRow) As String
            ' Length is zero-padded to 4 characters and height to 3, so the code parts have a
            ' fixed width; for example L = 600 gives "0600" and H = 75 gives "075". Exactly eleven
            ' parts are joined, matching what Descripcion indexes.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
            linea("xTipo"),
            linea("xEjecucion"),
            linea("xLamas"),
            linea("xLongitud").ToString.Trim.PadLeft(4, "0"c),
            linea("xAltura").ToString.Trim.PadLeft(3, "0"c),
            linea("xLinea"),
            linea("xVena"),
            linea("xMaterial"),
            linea("xBarniz"),
            linea("xMontaje"),
            linea("xMarco"))
        End Function

        Protected Function TextoDC(linea As DataRow) As String
            ' The pieces are joined with single spaces, and an empty piece still leaves its space.
            ' The VK piece appears only when CInt of VK is non-zero, while the text shows the full
            ' VK value. TECHO is shown only for zone air, and the damper only when it is non-zero.
            Return String.Format("{0} {1} {2} {3}",
                If(CInt(linea("VK")) <> 0, oTxt("DC_VK", "--").Replace("[VK]", CStr(linea("VK"))) & "| ", ""),
                oTxt("DC_AIRE", linea("AIRE")),
                If(linea("AIRE") = "Z", "| " & oTxt("DC_TECHO", linea("TECHO")), ""),
                If(CInt(linea("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", CStr(linea("COMPUERTA"))), "")
                )
        End Function

        Public Overrides Function Descripcion(codigo As String) As String
            ' Expects the eleven-part code from CreaCodigo. CInt removes the zero padding from
            ' length and height, so "0600" is shown as 600, and fewer than eleven parts would make
            ' the indexing throw.
            Dim xa() As String = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}",
            oTxt("TIPO", xa(0)),
            oTxt("EJECUCION", xa(1)),
            oTxt("LAMAS", xa(2)),
            oTxt("LONGITUD", "--").Replace("[L]", CInt(xa(3))),
            oTxt("ALTURA", "--").Replace("[H]", CInt(xa(4))),
            oTxt("LINEA", xa(5)),
            oTxt("VENA", xa(6)),
            oTxt("MATERIAL", xa(7)),
            oTxt("BARNIZ", xa(8)),
            oTxt("MONTAJE", xa(9)),
            oTxt("MARCO", xa(10))
            )
        End Function
#End Region

    End Class

End Namespace
