' Builds the list of grid models for one requested type. The constructor loads model and
' coefficient data sets, and misModelos adds the code-text columns to dtModelos, copies the model
' rows matching the requested TIPO and optional H and L into dtPatron, then turns each one into a
' candidate row. For every candidate, calculo looks up one coefficient row and fills whichever
' columns are still zero from relations with the nonzero ones. calculoBSG repeats that four times,
' and interpolates between the neighbouring whole VK values when VK is fractional. Rows that pass
' lineaValida get a code, description and DC text, are added to dtModelos, counted in miConteo and
' handed to RowToObject.
Imports GalvaVia.datos
Imports GalvaVia.COMUN
Imports GalvaVia.REJILLAS
Namespace REJILLAS

    Public Class BSG
        Inherits BaseREJ
        Implements IBSG


        ''' <summary>
        ''' Holds only the TIPO, H and L columns of the model rows chosen by creaPatron; llenaTIPOs
        ''' builds one candidate per row of it.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient data, replaced in the constructor; buscaCoe filters its second table (index
        ''' 1).
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Loads the "BSG" data: model rows into Rejillas ("MOD") and coefficients into Coef
        ''' ("COE"), then sets the value ranges and resets the count of accepted rows.
        ''' </summary>
        Sub New()
            MyBase.New()
            SLdata = New datos.DatosRejillas("BSG")
            Rejillas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")

            iniLimites()
            miConteo = 0
        End Sub


        ''' <summary>
        ''' Order matters: adaptaTable adds the x columns that nuevalinea writes, and creaPatron
        ''' fills the dtPatron that llenaTIPOs walks. A second call on the same dtModelos would add
        ''' the same column names again, which DataColumnCollection rejects with an exception.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            ' Creamos un DataTable con solo el MODELO 
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("H", GetType(Integer))
            dtPatron.Columns.Add("L", GetType(Integer))
            dtPatron.AcceptChanges()

            ' A zero miH or miL means no filter on that dimension. For example, miTIPO "A", miH 0
            ' and miL 600 give "TIPO = 'A' AND L = 600", so every height of that type with length
            ' 600 is kept.
            Dim laExpresion As String = ""
            laExpresion &= "TIPO = '" & miTIPO & "'"
            If miH <> 0 Then
                laExpresion &= " AND H = " & miH
            End If
            If miL <> 0 Then
                laExpresion &= " AND L = " & miL
            End If
            Dim datosPatron() As DataRow
            datosPatron = Rejillas.Tables(1).Select(laExpresion)

            ' tenemos el patron del MODELO pedido
            For Each datosPatron1 In datosPatron
                ' ImportRow copies only the columns whose names exist in dtPatron, so the other
                ' model columns are dropped.
                dtPatron.ImportRow(datosPatron1)
            Next
        End Sub
        ''' <summary>
        ''' Each pattern row yields at most one row in dtModelos; an empty pattern leaves dtModelos
        ''' unchanged.
        ''' </summary>
        Public Sub llenaTIPOs()
            ' Partimos del patrón

            For Each laLinea As DataRow In dtPatron.Rows
                ' cada linea del patrón es un TIPO.
                ' Hay que multiplicar por los coeficientes
                unBSG(laLinea)
            Next
        End Sub

        Private Sub unBSG(linea As DataRow)
            ' ROW SIMULA LA LINEA A CALCULAR
            '-------------------------------
            Dim laLinEst As DataRow = nuevalinea(dtModelos)

            ' miTIPO equals the pattern row's TIPO, because creaPatron filtered on it.
            laLinEst.Item("TIPO") = miTIPO
            laLinEst.Item("H") = linea.Item("H")
            laLinEst.Item("L") = linea.Item("L")
            ' H and L replace the height and length parts taken from _xCodigo in nuevalinea, so
            ' the generated code carries this size.
            laLinEst.Item("xAltura") = linea.Item("H")
            laLinEst.Item("xLongitud") = linea.Item("L")

            ' Each pass feeds the values derived by the previous pass back into calculo as known
            ' inputs, so a value that depends on another derived value appears on a later pass.
            ' For example, with only LWA known, the first pass derives VZU and the second derives
            ' APT from it. A failing pass ends the sub before the row is added.
            For nVk As Integer = 1 To 4  ' 1 2 3 4
                If Not calculoBSG(laLinEst) Then Exit Sub
            Next

            ' Only rows accepted by lineaValida get a code and texts, are added to dtModelos,
            ' counted in miConteo and passed to RowToObject.
            If lineaValida(laLinEst) Then
                laLinEst("CODIGO") = CreaCodigo(laLinEst)
                ' Descripcion parses the code just built, so CODIGO must be set first.
                laLinEst("TEXTO") = Descripcion(laLinEst("CODIGO"))
                laLinEst("DC_TEXTO") = TextoDC(laLinEst)
                dtModelos.Rows.Add(laLinEst)
                miConteo += 1

                RowToObject(laLinEst)
            End If
        End Sub
        ''' <summary>
        ''' Builds a row that carries the current selection values. TIPO, H, L, PRECIO and PG start
        ''' empty or zero, and the x columns come from splitting _xCodigo.
        ''' </summary>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            ' Añadimos una linea vacía y se añade a una tabla como si fuera un DataRow y se crea cuando creamos el Model zMODES

            Dim fila As DataRow = addLin(dtModelos)
            fila("TIPO") = ""

            fila("H") = 0

            fila("L") = 0
            ' An empty miAire is stored as "Z", which selects the AIRE "Z" branches in calculo and
            ' TextoDC.
            fila("AIRE") = If(miAire = "", "Z", miAire)
            fila("TECHO") = miTecho
            fila("OPCIONES") = miOpc
            fila("COMPUERTA") = miCompuerta
            ' Upper-casing lets calculo compare TEMPERATURA with "F" whatever case miTemperatura
            ' uses.
            fila("TEMPERATURA") = miTemperatura.ToString.ToUpper
            fila("LAMAS") = miLama
            fila("VK") = miVk  ' aqui al ser para 1000 1500 etc... sólo vale 1000, 1500 ...
            ' Values left at zero here are the unknowns that calculo fills in; nonzero values are
            ' kept as given.
            fila("VZU") = miVzu
            fila("LWA") = miLwa
            fila("APT") = miAPT
            fila("X") = miX
            fila("Y") = miY
            fila("VMAX") = miVMAX
            fila("ATOH") = miATOH
            fila("ATOK") = miATOK
            fila("XKR") = miXKR
            fila("YH") = miYH
            fila("I") = miI
            fila("TV") = miTV
            fila("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
            fila("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
            fila("PRECIO") = 0
            fila("PG") = ""

            ' _xCodigo must split into at least eight hyphen-separated parts, or reading
            ' xCodigo(7) throws; parts beyond the eighth are ignored.
            Dim xCodigo() As String = _xCodigo.Split("-"c)
            fila("xTipo") = xCodigo(0)
            fila("xEjecucion") = xCodigo(1)
            fila("xLongitud") = xCodigo(2)
            fila("xAltura") = xCodigo(3)
            fila("xMaterial") = xCodigo(4)
            fila("xBarniz") = xCodigo(5)
            fila("xCompuerta") = xCodigo(6)
            fila("xMarco") = xCodigo(7)



            Return fila
        End Function
        ''' <summary>
        ''' Results are written into la in place. A later call sees them as known inputs. False
        ''' when calculo gives Nothing, e.g. for a missing coefficient row, so unBSG leaves the
        ''' size out.
        ''' </summary>
        Public Function calculoBSG(ByRef la As DataRow) As Boolean
            Dim laLin As DataRow ' la original de la tabla
            ' 
            'el ABMA De INT 

            Dim r_inf As DataRow
            Dim r_sup As DataRow

            Dim lVAk As Boolean
            ' VK counts as whole when truncating it changes nothing: 7 is whole, 7.5 is not.
            ' calculo takes an Integer VK, so whole values need a single lookup.
            lVAk = (Int(la.Item("VK")) = la.Item("VK"))
            If lVAk Then
                ' SI NO HAY AK no se hace un rango
                'para que no guarde en la calculadora.orgdata lo que estoy calculando
                laLin = calculo(la, la.Item("VK"))
                If laLin Is Nothing Then Return False

                ' All twelve result columns are copied back, including those that were already
                ' known, which calculo leaves unchanged.
                la.Item("VZU") = laLin.Item("VZU")
                la.Item("LWA") = laLin.Item("LWA")
                la.Item("APT") = laLin.Item("APT")
                la.Item("X") = laLin.Item("X")
                la.Item("Y") = laLin.Item("Y")
                la.Item("VMAX") = laLin.Item("VMAX")
                la.Item("ATOH") = laLin.Item("ATOH")
                la.Item("ATOK") = laLin.Item("ATOK")
                la.Item("XKR") = laLin.Item("XKR")
                la.Item("YH") = laLin.Item("YH")
                la.Item("I") = laLin.Item("I")
                la.Item("TV") = laLin.Item("TV")

                Return True
            Else
                ' Si hay AK  (la.Item("VK")),  miAk


                Dim vkNum As Integer

                ' For a fractional VK such as 7.5, vkNum is 7 and vkDaux is 8. Both neighbouring
                ' whole values are calculated, and each result column comes from calGen.interpolar
                ' given miVk, the two whole values and the two results.
                vkNum = Math.Floor(la.Item("VK"))


                Dim vkDaux As Integer = Math.Ceiling(la.Item("VK"))  ' Lo subo

                'para que no guarde en la calculadora.orgdata lo que estoy calculando
                r_inf = calculo(la, vkNum)
                'para que no guarde en la calculadora.orgdata lo que estoy calculando
                r_sup = calculo(la, vkDaux)
                ' A size needs both neighbours; if either has no coefficient row or its
                ' calculation throws, the size is dropped.
                If r_inf Is Nothing OrElse r_sup Is Nothing Then Return False

                ' PARTIMOS DE QUE ELEGIMOS UN VALOR AK(2000) y "r_inf" COMO LOS VALORES "less" Y "r_sup" SON los "more"
                la.Item("VZU") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("VZU"), r_sup.Item("VZU"), 0)
                la.Item("LWA") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("LWA"), r_sup.Item("LWA"), 0)
                la.Item("APT") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("APT"), r_sup.Item("APT"), 0)
                la.Item("X") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("X"), r_sup.Item("X"), 2)
                la.Item("Y") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("Y"), r_sup.Item("Y"), 2)
                la.Item("VMAX") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("VMAX"), r_sup.Item("VMAX"), 2)
                la.Item("ATOH") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("ATOH"), r_sup.Item("ATOH"), 0)
                la.Item("ATOK") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("ATOK"), r_sup.Item("ATOK"), 0)
                la.Item("XKR") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("XKR"), r_sup.Item("XKR"), 1)
                la.Item("YH") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("YH"), r_sup.Item("YH"), 1)
                la.Item("I") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("I"), r_sup.Item("I"), 2)
                la.Item("TV") = calGen.interpolar(miVk, vkNum, vkDaux, r_inf.Item("TV"), r_sup.Item("TV"), 2)
            End If

            Return True
        End Function
        ''' <summary>
        ''' Works on a copy of laLin in a cloned table, so laLin stays unchanged and only calculoBSG
        ''' writes results back. Each zero column is treated as unknown and filled from the
        ''' coefficient row when the other terms of its relation are nonzero; nonzero columns are
        ''' never changed. Any exception returns Nothing, including the one raised when buscaCoe
        ''' finds no single row and linCoe is Nothing.
        ''' </summary>
        Public Function calculo(laLin As DataRow, Vk As Integer) As DataRow
            '---------------------------------------------------------
            ' Calculos
            '---------------------------------------------------------
            Try
                ' Creamos un fila con los datos del patron, que será la row de datos necesaria para buscar en Coef y calcular
                Dim dtTemp As DataTable = laLin.Table.Clone
                Dim filaCalculo As DataRow = dtTemp.NewRow

                filaCalculo("TIPO") = laLin.Item("TIPO")
                filaCalculo("H") = laLin.Item("H")
                filaCalculo("L") = laLin.Item("L")
                filaCalculo("AIRE") = laLin.Item("AIRE")
                filaCalculo("TECHO") = laLin.Item("TECHO")
                ' VK is replaced by the whole value being calculated, so buscaCoe looks up that
                ' exact coefficient row.
                filaCalculo("VK") = Vk  ' Únicamente!!
                filaCalculo("COMPUERTA") = laLin.Item("COMPUERTA")
                filaCalculo("OPCIONES") = laLin.Item("OPCIONES")
                filaCalculo("TEMPERATURA") = laLin.Item("TEMPERATURA")
                filaCalculo("LAMAS") = laLin.Item("LAMAS")
                filaCalculo("VZU") = laLin.Item("VZU")
                filaCalculo("LWA") = laLin.Item("LWA")
                filaCalculo("APT") = laLin.Item("APT")
                filaCalculo("X") = laLin.Item("X")
                filaCalculo("Y") = laLin.Item("Y")
                filaCalculo("VMAX") = laLin.Item("VMAX")
                filaCalculo("ATOH") = laLin.Item("ATOH")
                filaCalculo("ATOK") = laLin.Item("ATOK")
                filaCalculo("XKR") = laLin.Item("XKR")
                filaCalculo("YH") = laLin.Item("YH")
                filaCalculo("I") = laLin.Item("I")
                filaCalculo("TV") = laLin.Item("TV")

                dtTemp.Rows.Add(filaCalculo)

                Dim linCoe As DataRow = buscaCoe(filaCalculo)

                ' al is f199 plus f198 times the natural log of the coefficient row's AREA. It is
                ' added into the LWA relation and subtracted when that relation is inverted.
                Dim al As Double = linCoe.Item("f199") + (linCoe.Item("f198") * Math.Log(linCoe.Item("AREA")))

                ' Calculamos con ts
                '----------------------

                ' aqui pongo el analogo a los H que tenia pa calcular en puntos MC PH
                Dim sinMC As Double = 1 '0.65
                Dim sinPI As Double = 1 '0.77 EK CAUDAL FIJO
                Dim sinRG As Double = 1 '0.65 MVRI
                Dim sinX As Double = 1 '1.3 BSG
                Dim sinY As Double = 1 '1.3

                Select Case filaCalculo("LAMAS").ToString
                    Case "44"
                        sinMC = 0.65
                        sinPI = 0.77
                        sinRG = 0.65
                        sinX = 1.3
                        sinY = 1.3
                    Case "84"
                        sinMC = 0.5
                        sinPI = 0.6
                        sinRG = 0.5
                        sinX = 2
                        sinY = 2
                End Select

                ' Compuerta = 0 nos lo carga
                If filaCalculo("AIRE") = "Z" And filaCalculo("COMPUERTA") <> 0 Then
                    If filaCalculo("LWA") = 0 And filaCalculo("VZU") <> 0 Then
                        filaCalculo("LWA") = calGen.miRedondeo(linCoe.Item("f103") + linCoe.Item("f104") * Math.Log(linCoe.Item("f101") * filaCalculo("VZU") ^ linCoe.Item("f102")) + al, 0)
                    End If
                    If filaCalculo("APT") = 0 And filaCalculo("VZU") <> 0 Then
                        filaCalculo("APT") = calGen.miRedondeo(linCoe.Item("f105") * Math.Exp(linCoe.Item("f106") * (linCoe.Item("f101") * filaCalculo("VZU") ^ linCoe.Item("f102"))), 0)
                    End If
                    If filaCalculo("VZU") = 0 And filaCalculo("LWA") <> 0 Then
                        ' Inverts the LWA relation: q = exp((LWA - al - f103) / f104), then VZU =
                        ' (q / f101) ^ (1 / f102).
                        filaCalculo("VZU") = calGen.miRedondeo(((Math.Exp((filaCalculo("LWA") - al - linCoe.Item("f103")) / linCoe.Item("f104")) / linCoe.Item("f101")) ^ (1 / linCoe.Item("f102"))), 0)
                    End If
                    If filaCalculo("VZU") = 0 And filaCalculo("APT") <> 0 Then
                        filaCalculo("VZU") = calGen.miRedondeo((((Math.Log(filaCalculo("APT") / linCoe.Item("f105"))) / (linCoe.Item("f106"))) / linCoe.Item("f101")) ^ (1 / linCoe.Item("f102")), 0)
                    End If
                Else
                    If filaCalculo("LWA") = 0 And filaCalculo("VZU") <> 0 Then
                        filaCalculo("LWA") = calGen.miRedondeo(linCoe.Item("f103") + linCoe.Item("f104") * Math.Log(linCoe.Item("f101") * filaCalculo("VZU") ^ linCoe.Item("f102")) + al, 0)
                    End If
                    If filaCalculo("APT") = 0 And filaCalculo("VZU") <> 0 Then
                        filaCalculo("APT") = calGen.miRedondeo((linCoe.Item("f105") * (linCoe.Item("f101") * filaCalculo("VZU") ^ linCoe.Item("f102")) ^ linCoe.Item("f106")), 0)
                    End If
                    If filaCalculo("VZU") = 0 And filaCalculo("LWA") <> 0 Then
                        filaCalculo("VZU") = calGen.miRedondeo(((Math.Exp((filaCalculo("LWA") - al - linCoe.Item("f103")) / linCoe.Item("f104")) / linCoe.Item("f101")) ^ (1 / linCoe.Item("f102"))), 0)
                    End If
                    If filaCalculo("VZU") = 0 And filaCalculo("APT") <> 0 Then
                        filaCalculo("VZU") = calGen.miRedondeo((((filaCalculo("APT") / linCoe.Item("f105")) ^ (1 / linCoe.Item("f106"))) / linCoe.Item("f101")) ^ (1 / linCoe.Item("f102")), 0)
                    End If

                End If

                If filaCalculo("AIRE") = "A" Then
                    calculo = filaCalculo
                    Exit Function
                End If

                ' Relation X = f201 * (VMAX / sinMC) ^ f202 * VZU ^ f203. Each of the three is
                ' solved for when it is zero and the other two are nonzero.
                If filaCalculo("VMAX") = 0 And filaCalculo("VZU") <> 0 And filaCalculo("X") <> 0 Then
                    filaCalculo("VMAX") = calGen.miRedondeo((((filaCalculo("X") / (linCoe.Item("f201") * filaCalculo("VZU") ^ linCoe.Item("f203"))) ^ (1 / linCoe.Item("f202"))) * sinMC), 2)
                End If
                If filaCalculo("VZU") = 0 And filaCalculo("VMAX") <> 0 And filaCalculo("X") <> 0 Then
                    filaCalculo("VZU") = calGen.miRedondeo(((filaCalculo("X") / (linCoe.Item("f201") * (filaCalculo("VMAX") / sinMC) ^ linCoe.Item("f202"))) ^ (1 / linCoe.Item("f203"))), 0)
                End If
                If filaCalculo("X") = 0 And filaCalculo("VMAX") <> 0 And filaCalculo("VZU") <> 0 Then
                    filaCalculo("X") = calGen.miRedondeo(((linCoe.Item("f201") * ((filaCalculo("VMAX") / sinMC) ^ linCoe.Item("f202")) * filaCalculo("VZU") ^ linCoe.Item("f203"))), 2)
                End If

                ' TEMPERATURA "F" uses ATOK and any other value uses ATOH. TECHO "NO" selects the
                ' relation with X and Y; any other TECHO value selects the XKR relation for "F"
                ' and nothing for other temperatures.
                If filaCalculo("TEMPERATURA") = "F" Then

                    If filaCalculo("TECHO") = "NO" Then
                        ' then calculan. Antes solo calculaba con F , no miraba si es con TECHO
                        If filaCalculo("VZU") = 0 And filaCalculo("X") <> 0 And filaCalculo("Y") <> 0 And filaCalculo("ATOK") <> 0 Then
                            filaCalculo("VZU") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOK")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f300")), 0)
                        End If
                        If filaCalculo("ATOK") = 0 And filaCalculo("X") <> 0 And filaCalculo("Y") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("ATOK") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f302")), 0)
                        End If
                        If filaCalculo("Y") = 0 And filaCalculo("X") <> 0 And filaCalculo("ATOK") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("Y") = calGen.miRedondeo(Math.Exp((linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f301") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOK")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f303")) * linCoe.Item("f599") * sinY, 2)
                        End If
                        If filaCalculo("X") = 0 And filaCalculo("Y") <> 0 And filaCalculo("ATOK") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("X") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOK"))) / -linCoe.Item("f305")), 2)
                        End If

                    Else
                        ' Techo = Si
                        If filaCalculo("XKR") = 0 And filaCalculo("VZU") <> 0 And filaCalculo("ATOK") <> 0 Then
                            ' Relation XKR = f400 * VZU ^ f401 * ATOK ^ f402 * f499 * sinPI,
                            ' solved here for XKR, ATOK or VZU.
                            filaCalculo("XKR") = calGen.miRedondeo(((linCoe.Item("f400") * filaCalculo("VZU") ^ linCoe.Item("f401") * filaCalculo("ATOK") ^ linCoe.Item("f402") * linCoe.Item("f499")) * sinPI), 1)
                        End If
                        If filaCalculo("ATOK") = 0 And filaCalculo("VZU") <> 0 And filaCalculo("XKR") <> 0 Then
                            filaCalculo("ATOK") = calGen.miRedondeo((((filaCalculo("XKR") / sinPI / linCoe.Item("f499")) / (linCoe.Item("f400") * filaCalculo("VZU") ^ linCoe.Item("f401"))) ^ (1 / linCoe.Item("f402"))), 0)
                        End If
                        If filaCalculo("VZU") = 0 And filaCalculo("XKR") <> 0 And filaCalculo("ATOK") <> 0 Then
                            filaCalculo("VZU") = calGen.miRedondeo((((filaCalculo("XKR") / sinPI / linCoe.Item("f499")) / (linCoe.Item("f400") * filaCalculo("ATOK") ^ linCoe.Item("f402"))) ^ (1 / linCoe.Item("f401"))), 0)
                        End If
                    End If

                Else
                    If filaCalculo("TECHO") = "NO" Then
                        ' => TECHO = NO
                        If filaCalculo("VZU") = 0 And filaCalculo("X") <> 0 And filaCalculo("Y") <> 0 And filaCalculo("ATOH") <> 0 Then
                            filaCalculo("VZU") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOH")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f300")), 0)
                        End If
                        If filaCalculo("ATOH") = 0 And filaCalculo("X") <> 0 And filaCalculo("Y") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("ATOH") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f302")), 0)
                        End If
                        If filaCalculo("Y") = 0 And filaCalculo("X") <> 0 And filaCalculo("ATOH") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("Y") = calGen.miRedondeo(Math.Exp((linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f301") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOH")) + linCoe.Item("f304") + linCoe.Item("f305") * Math.Log(filaCalculo("X"))) / -linCoe.Item("f303")) * linCoe.Item("f599") * sinY, 2)
                        End If
                        If filaCalculo("X") = 0 And filaCalculo("Y") <> 0 And filaCalculo("ATOH") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("X") = calGen.miRedondeo(Math.Exp((linCoe.Item("f301") + linCoe.Item("f300") * Math.Log(filaCalculo("VZU")) + linCoe.Item("f303") * Math.Log(filaCalculo("Y") / sinY / linCoe.Item("f599")) + linCoe.Item("f304") + linCoe.Item("f302") * Math.Log(filaCalculo("ATOH"))) / -linCoe.Item("f305")), 2)
                        End If

                        ' busca yh 
                        If filaCalculo("YH") = 0 And filaCalculo("ATOH") <> 0 And filaCalculo("VZU") <> 0 Then
                            filaCalculo("YH") = calGen.miRedondeo(((linCoe.Item("f500") * filaCalculo("VZU") ^ linCoe.Item("f501") * filaCalculo("ATOH") ^ linCoe.Item("f502") * linCoe.Item("f599"))), 2)
                        End If
                        If filaCalculo("ATOH") = 0 And filaCalculo("VZU") <> 0 And filaCalculo("YH") <> 0 Then
                            filaCalculo("ATOH") = calGen.miRedondeo((((filaCalculo("YH") / linCoe.Item("f599") / (linCoe.Item("f500") * filaCalculo("VZU") ^ linCoe.Item("f501"))) ^ (1 / linCoe.Item("f502")))), 0)
                        End If
                        If filaCalculo("VZU") = 0 And filaCalculo("YH") <> 0 And filaCalculo("ATOH") <> 0 Then
                            filaCalculo("VZU") = calGen.miRedondeo((((filaCalculo("YH") / linCoe.Item("f599") / (linCoe.Item("f500") * filaCalculo("ATOH") ^ linCoe.Item("f502"))) ^ (1 / linCoe.Item("f501")))), 0)
                        End If
                    End If

                End If

                If filaCalculo("I") = 0 And filaCalculo("X") <> 0 Then
                    filaCalculo("I") = calGen.miRedondeo(linCoe.Item("f700") * (filaCalculo("X") ^ linCoe.Item("f701")) * sinX, 1)
                End If
                If filaCalculo("X") = 0 And filaCalculo("I") <> 0 Then
                    filaCalculo("X") = calGen.miRedondeo(((filaCalculo("I") / sinX) / linCoe.Item("F700")) ^ (1 / linCoe.Item("f701")), 2)
                End If

                If filaCalculo("TV") = 0 And filaCalculo("X") <> 0 Then
                    filaCalculo("TV") = calGen.miRedondeo(linCoe.Item("f600") * (filaCalculo("X") ^ linCoe.Item("f601")) * sinRG, 2)
                End If
                If filaCalculo("X") = 0 And filaCalculo("TV") <> 0 Then
                    filaCalculo("X") = calGen.miRedondeo(((filaCalculo("TV") / sinRG) / linCoe.Item("F600")) ^ (1 / linCoe.Item("f601")), 2)
                End If

                Return filaCalculo
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds a filter from the row's TIPO, H, L, AIRE, TECHO, COMPUERTA, OPCIONES and VK, with
        ''' OPCIONES matched against the MATERIAL column, and returns the single matching
        ''' coefficient row. No match, or more than one, returns Nothing, which calculo turns into a
        ''' failed calculation.
        ''' </summary>
        Public Function buscaCoe(linACT As DataRow) As DataRow
            ' pasa los datos como parametro de busqueda de coeficientes
            Dim expresion As String = "TIPO ='" & linACT.Item("TIPO") & "'" _
                & " AND H =" & linACT.Item("H") _
                & " AND L =" & linACT.Item("L") _
                & " AND AIRE='" & linACT.Item("AIRE") & "'" _
                & " AND TECHO ='" & linACT.Item("TECHO") & "'" _
                & " AND COMPUERTA=" & CInt(linACT.Item("COMPUERTA")) _
                & " AND MATERIAL ='" & linACT.Item("OPCIONES") & "'" _
                & " AND VK=" & linACT.Item("VK")

            Dim dataR() As DataRow = Coef.Tables(1).Select(expresion)
            If dataR.Length = 1 Then
                Return dataR(0)
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Sets each allowed range as a two-element array with the smaller value first. Each array
        ''' literal creates a new array, so reusing lim and limI does not make the ranges share
        ''' storage.
        ''' </summary>
        Public Sub iniLimites()
            Dim lim() As Double

            lim = {3, 12}
            VkLim = lim

            Dim limI() As Integer

            ' The VZU, APT and LWA ranges are Integer arrays; the others are Double.
            limI = {100, 10000}
            VZULim = limI

            limI = {0, 200}
            AptLim = limI

            limI = {0, 70}
            LwaLim = limI

            lim = {2, 20}
            XLim = lim

            lim = {0.5, 5}
            YLim = lim

            lim = {0.1, 5}
            VmaxLim = lim

            lim = {4, 30}
            AthLim = lim

            lim = {4, 20}
            AtkLim = lim

            lim = {1, 10}
            XkrLim = lim

            lim = {1, 10}
            YhLim = lim

            lim = {2.5, 40}
            ILim = lim

            lim = {0.04, 0.7}
            TvLim = lim

        End Sub
        ''' <summary>
        ''' Adds the eight text columns that hold the code parts: nuevalinea writes them and
        ''' CreaCodigo reads them.
        ''' </summary>
        Private Sub adaptaTable()
            ' A partir de los Modelos y la rowActual creamos el Modelo correspondiente a cada linea del Model
            ' Primero le a;ademos las columnas de Texto

            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xLongitud", GetType(String))
            dtModelos.Columns.Add("xAltura", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xCompuerta", GetType(String))
            dtModelos.Columns.Add("xMarco", GetType(String))

            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Joins the eight code parts with hyphens, zero-padding length to four characters and
        ''' height to three. L 525 and H 75 give "...-0525-075-...", and values longer than the
        ''' width are kept whole.
        ''' </summary>
        Protected Function CreaCodigo(fila As DataRow) As String

            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}",
                                      fila.Item("xTipo"),
                                      fila.Item("xEjecucion"),
                                      fila.Item("xLongitud").ToString.Trim.PadLeft(4, "0"c),
                                      fila.Item("xAltura").ToString.Trim.PadLeft(3, "0"c),
                                      fila.Item("xMaterial"),
                                      fila.Item("xBarniz"),
                                      fila.Item("xCompuerta"),
                                          fila.Item("xMarco"))

        End Function

        ''' <summary>
        ''' Joins three parts with single spaces: the AIRE text, the TECHO text only for AIRE "Z",
        ''' and, for a nonzero COMPUERTA, the DC_COMPUERTA text with "[DRS]" replaced by that
        ''' number. Omitted parts leave empty slots, so their separator spaces remain.
        ''' </summary>
        Protected Function TextoDC(fila As DataRow) As String

            Return String.Format("{0} {1} {2}",
                                 oTxt("DC_AIRE", fila.Item("AIRE")),
                                (If(fila.Item("AIRE") = "Z", "| " & oTxt("DC_TECHO", fila.Item("TECHO")), "")),
                                (If(CInt(fila.Item("COMPUERTA")) = 0, "", "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", fila.Item("COMPUERTA")))))

        End Function

        ''' <summary>
        ''' Splits a code from CreaCodigo back into its eight parts, so it relies on no part
        ''' containing a hyphen, and turns each part into text with oTxt. Length and height go
        ''' through CInt, so "0525" shows as 525 in place of "[L]" and "075" as 75 in place of
        ''' "[H]".
        ''' </summary>
        Public Overrides Function Descripcion(codigo As String) As String
            Dim calu() As String = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}",
                                 oTxt("TIPO", calu(0)),
                               oTxt("EJECUCION", calu(1)),
                                 oTxt("LONGITUD", "--").Replace("[L]", CInt(calu(2))),
                                  oTxt("ALTURA", "--").Replace("[H]", CInt(calu(3))),
                               oTxt("MATERIAL", calu(4)),
                               oTxt("BARNIZ", calu(5)),
                               oTxt("COMPUERTA", calu(6)),
                               oTxt("MARCO", calu(7)))

        End Function




    End Class

End Namespace
