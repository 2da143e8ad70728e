' Generates the KG grille models. For each catalogue size it solves airflow, sound and air-throw
' values from whichever of them were supplied, and adds each row that passes validation to
' dtModelos. The constructor loads the MOD (sizes) and COE (coefficients) datasets and sets the
' limits, and must run before misModelos. misModelos adds the code-part columns, filters the sizes
' into dtPatron, then calls unKG per size: nuevalinea seeds a row from the mi* inputs, where zero
' marks an unknown. calculoKG, via calculo and buscaCoe, fills the unknowns over four passes. Rows
' with LWA up to 65 get octave-band levels from listFrs before their code, description and DC text
' are added.
Namespace REJILLAS


    Public Class KG
        Inherits BaseREJ
        Implements IKG

#Region "Propias"
        ''' <summary>
        ''' Filled by creaPatron with the TIPO, H and L of each matching size row. Every row of it
        ''' leads to exactly one unKG call.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' COE dataset. buscaCoe selects from its second table the single coefficient row
        ''' (f101…f805, AREA) for one size, configuration and whole VK.
        ''' </summary>
        Protected Coef As New DataSet
#End Region

#Region "Propiedades de la linea"

#End Region

#Region "Sobre las laminas frontales"
        ''' <summary>
        ''' Per-octave sound offsets for the front blades, keyed by model, AIRE and COMPUERTA. As a
        ''' field initializer it is ready before the constructor body runs, so FrLwa can use it on
        ''' any call.
        ''' </summary>
        Private listFrs As List(Of Frs) = cargaFrs()
#End Region

        ''' <summary>
        ''' Loads both datasets through SLdata for "KG" and resets miConteo, so a new instance
        ''' starts with zero added models. creaPatron reads Rejillas.Tables(1), so this must have
        ''' run first.
        ''' </summary>
        Sub New()
            SLdata = New datos.DatosRejillas("KG")
            Rejillas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The order is required. adaptaTable must add the x* columns before nuevalinea writes
        ''' them, and dtPatron must exist before llenaTIPOs loops over it. A second call on the same
        ''' dtModelos throws in adaptaTable, because DataTable rejects a column name that is already
        ''' present.
        ''' </summary>
        Overrides Sub misModelos()
            '****Adaptar la tabla estructurada
            adaptaTable()
            '*** obtensión del patrón
            creaPatron()

            '*** Llenado de los modelos
            llenaTIPOs()
        End Sub

        ''' <summary>
        ''' Only TIPO, H and L are kept. ImportRow copies values by column name, so any other column
        ''' of the source row is dropped.
        ''' </summary>
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("H", GetType(Integer))
            dtPatron.Columns.Add("L", GetType(Integer))
            dtPatron.AcceptChanges()
            ' A zero miH or miL means no filter on that dimension. Example: miH = 0, miL = 600
            ' gives "TIPO = 'KG'  AND L = 600", so every height of length 600 is returned.
            Dim sql As String = String.Format("TIPO = '{0}' {1} {2}", "KG", IIf(miH <> 0, " AND H = " & miH, ""), IIf(miL <> 0, " AND L = " & miL, ""))
            For Each linPat As DataRow In Rejillas.Tables(1).Select(sql)
                dtPatron.ImportRow(linPat)
            Next
        End Sub

        ''' <summary>
        ''' Sizes are processed in pattern order. A size whose calculation fails, or whose row
        ''' lineaValida rejects, is skipped without any error reaching the caller.
        ''' </summary>
        Sub llenaTIPOs()
            For Each linea As DataRow In dtPatron.Rows
                '***Unidad Estandar
                unKG(linea)
            Next
        End Sub

        ''' <summary>
        ''' Builds, solves and, if valid, stores one model row for a pattern size. The row only
        ''' reaches dtModelos at the Rows.Add below, so an early Exit Sub leaves the table
        ''' untouched.
        ''' </summary>
        Private Sub unKG(linea As DataRow)
            Dim LinModelo As DataRow
            ' The new row carries the user inputs, with zeros for the values to be solved.
            LinModelo = nuevalinea(dtModelos)

            ' xAltura and xLongitud overwrite the parts taken from _xCodigo, so the generated code
            ' carries this size rather than the template's.
            LinModelo("TIPO") = miTIPO
            LinModelo("H") = linea("H")
            LinModelo("L") = linea("L")
            LinModelo("xAltura") = linea("H")
            LinModelo("xLongitud") = linea("L")

            '*** Calculos----------------------------------------------------
            Dim x As Integer = 1
            Do
                If Not calculoKG(LinModelo) Then Exit Sub
                x += 1
            Loop While x <= 4

            ' Only rows accepted by lineaValida are kept. Octave bands are computed only when LWA
            ' is at most 65, the same value as the upper LwaLim bound; above that the band columns
            ' keep whatever nuevalinea left in them.
            If lineaValida(LinModelo) Then
                If LinModelo("LWA") <= 65 Then
                    FrLwa(LinModelo)
                End If
                ' CODIGO must exist before TEXTO, because Descripcion parses the code back into
                ' its 12 dash-separated parts.
                LinModelo("CODIGO") = CreaCodigo(LinModelo)
                LinModelo("TEXTO") = Descripcion(LinModelo("CODIGO"))
                LinModelo("DC_TEXTO") = TextoDC(LinModelo)
                dtModelos.Rows.Add(LinModelo)
                ' miConteo counts only rows actually added to dtModelos.
                miConteo += 1
                RowToObject(LinModelo)
            End If
        End Sub

        ''' <summary>
        ''' Every solvable field starts from the corresponding user input, so a nonzero input is
        ''' treated as fixed and a zero one as unknown. The row is returned without being added to
        ''' the table; unKG adds it later.
        ''' </summary>
        Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim lin As DataRow = addLin(dtModelos)

            lin("TIPO") = ""
            lin("H") = 0
            lin("L") = 0
            ' An empty air type falls back to "Z". calculo then takes its non-"A" branch, and
            ' TextoDC shows the ceiling and projection parts.
            lin("AIRE") = If(miAire = "", "Z", miAire)
            lin("TECHO") = miTecho
            lin("COMPUERTA") = miCompuerta
            lin("MONTAJE") = miVena

            ' Upper-cased because calculo tests TEMPERATURA against "F" to choose between the two
            ' throw-formula sets.
            lin("TEMPERATURA") = miTemperatura.ToString.ToUpper
            lin("LAMAS") = miLama
            lin("VK") = miVk

            lin("VZU") = miVzu
            lin("LWA") = miLwa
            lin("APT") = miAPT
            lin("X") = miX
            lin("Y") = miY
            lin("VMAX") = miVMAX
            lin("ATOH") = miATOH
            lin("ATOK") = miATOK
            lin("XKR") = miXKR
            lin("YH") = miYH
            lin("I") = miI
            lin("TV") = miTV
            ' Nothing and empty are both stored as "", so later string use of these columns sees
            ' no DBNull.
            lin("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
            lin("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)

            lin("PRECIO") = 0
            lin("PG") = ""

            '---- Trozos del codigo añadidos
            Dim parte() As String = _xCodigo.Split("-"c)
            lin("xTipo") = parte(0)
            lin("xEjecucion") = parte(1)
            lin("xLamas") = parte(2)
            lin("xLongitud") = parte(3)
            lin("xAltura") = parte(4)
            lin("xLinea") = parte(5)
            lin("xVena") = parte(6)
            lin("xMaterial") = parte(7)
            lin("xBarniz") = parte(8)
            lin("xMontaje") = parte(9)
            lin("xMarcoMontaje") = parte(10)
            lin("xMarcoDecora") = parte(11)

            Return lin
        End Function

        ''' <summary>
        ''' Writes the results into the row passed in. A whole VK is solved directly, and a
        ''' fractional VK is interpolated between the two neighbouring whole values. False when calculo
        ''' gives Nothing, e.g. for a missing coefficient row, so unKG leaves the size out.
        ''' </summary>
        Function calculoKG(ByRef la As DataRow) As Boolean
            ' The whole-number test compares Int(VK) with VK. Example: VK 6.0 is solved directly
            ' at VK 6, while VK 6.5 is solved at 6 and 7 and interpolated. In the interpolation,
            ' the last argument to calGen.interpolar follows the same 0/1/2 pattern that calculo
            ' uses to round each field.
            Dim lin As DataRow

            If Int(la("VK")) = la("VK") Then
                lin = calculo(la, la("VK"))
                If lin Is Nothing Then Return False

                la("VZU") = lin("VZU")
                la("LWA") = lin("LWA")
                la("APT") = lin("APT")
                la("X") = lin("X")
                la("Y") = lin("Y")
                la("VMAX") = lin("VMAX")
                la("ATOH") = lin("ATOH")
                la("ATOK") = lin("ATOK")
                la("XKR") = lin("XKR")
                la("YH") = lin("YH")
                la("I") = lin("I")
                la("TV") = lin("TV")
            Else
                ' For a fractional VK, superior is the floor and inferior the ceiling. Example: VK
                ' 6.5 gives superior 6 and inferior 7, so linMin is computed at VK 6 and linMax at
                ' VK 7. Both must have a coefficient row, otherwise the size is dropped.
                Dim superior As Integer = Math.Floor(la("VK"))
                Dim inferior As Integer = Math.Ceiling(la("VK"))

                Dim linMin As DataRow = calculo(la, superior)
                Dim linMax As DataRow = calculo(la, inferior)
                If linMin Is Nothing OrElse linMax Is Nothing Then Return False

                '*** Interpolar en funcion de la VK
                la("VZU") = calGen.interpolar(miVk, superior, inferior, linMin("VZU"), linMax("VZU"), 0)
                la("LWA") = calGen.interpolar(miVk, superior, inferior, linMin("LWA"), linMax("LWA"), 0)
                la("APT") = calGen.interpolar(miVk, superior, inferior, linMin("APT"), linMax("APT"), 0)

                la("X") = calGen.interpolar(miVk, superior, inferior, linMin("X"), linMax("X"), 2)
                la("Y") = calGen.interpolar(miVk, superior, inferior, linMin("Y"), linMax("Y"), 2)

                la("VMAX") = calGen.interpolar(miVk, superior, inferior, linMin("VMAX"), linMax("VMAX"), 2)
                la("ATOH") = calGen.interpolar(miVk, superior, inferior, linMin("ATOH"), linMax("ATOH"), 0)
                la("ATOK") = calGen.interpolar(miVk, superior, inferior, linMin("ATOK"), linMax("ATOK"), 0)
                la("XKR") = calGen.interpolar(miVk, superior, inferior, linMin("XKR"), linMax("XKR"), 1)
                la("YH") = calGen.interpolar(miVk, superior, inferior, linMin("YH"), linMax("YH"), 1)

                la("I") = calGen.interpolar(miVk, superior, inferior, linMin("I"), linMax("I"), 2)
                la("TV") = calGen.interpolar(miVk, superior, inferior, linMin("TV"), linMax("TV"), 2)
            End If
            Return True
        End Function

        ''' <summary>
        ''' Works on a detached copy, so the row passed in is never changed here; only calculoKG
        ''' copies results back. VK is replaced by the whole value being evaluated, which lets
        ''' calculoKG call this twice with different VKs for interpolation. Any exception, including
        ''' the null coefficient row when buscaCoe finds no single match, is caught and turned into
        ''' Nothing.
        ''' </summary>
        Function calculo(laLin As DataRow, Vk As Integer) As DataRow

            Try

                '---Trasladan las caracteristicas de banda en la lina patron a la linea actual
                Dim TablePaso As DataTable = laLin.Table.Clone
                Dim linPaso As DataRow = TablePaso.NewRow
                linPaso("TIPO") = laLin("TIPO")
                linPaso("H") = laLin("H")
                linPaso("L") = laLin("L")
                linPaso("AIRE") = laLin("AIRE")
                linPaso("TECHO") = laLin("TECHO")
                linPaso("VK") = Vk
                linPaso("COMPUERTA") = laLin("COMPUERTA")
                linPaso("MONTAJE") = laLin("MONTAJE")

                linPaso("TEMPERATURA") = laLin("TEMPERATURA")
                linPaso("LAMAS") = laLin("LAMAS")

                linPaso("VZU") = laLin("VZU")
                linPaso("LWA") = laLin("LWA")
                linPaso("APT") = laLin("APT")
                linPaso("X") = laLin("X")
                linPaso("Y") = laLin("Y")
                linPaso("VMAX") = laLin("VMAX")
                linPaso("ATOH") = laLin("ATOH")
                linPaso("ATOK") = laLin("ATOK")
                linPaso("XKR") = laLin("XKR")
                linPaso("YH") = laLin("YH")
                linPaso("I") = laLin("I")
                linPaso("TV") = laLin("TV")

                TablePaso.Rows.Add(linPaso)

                '------------------------------''---------------------------------
                '---- Calcular la linea patrón
                Dim linCoef As DataRow = buscaCoe(linPaso)

                ' Area term, f198 + f199·ln(AREA). It is added to every LWA formula, and it is
                ' passed as KF to VzuLwa so that the search uses the same LWA curve.
                Dim miAreaLineal As Double = linCoef("f198") + (linCoef("f199") * Math.Log(linCoef("AREA")))

                '----------Parametrizado los Delta
                Dim dLwa As Double = 1
                Dim dX As Double = 1
                Dim dVxKr As Double = 1
                Dim dYH As Double = 1
                Dim dI As Double = 1

                Select Case linPaso("LAMAS").ToString
                    Case "44"
                        dX = 0.65
                        dYH = 0.65
                        dVxKr = 1.3
                        dLwa = 1.3
                        dI = 0.77
                    Case "84"
                        dX = 0.5
                        dYH = 0.5
                        dVxKr = 2
                        dLwa = 2
                        dI = 0.6
                End Select

                '****Valores para la lina patron 
                If linPaso("AIRE") = "A" Then
                    If linPaso("LWA") = 0 And linPaso("VZU") <> 0 Then
                        linPaso("LWA") = calGen.miRedondeo(linCoef("f104") + (linCoef("f105") * Math.Log((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (1 / linCoef("f102")))) + miAreaLineal, 0)
                    End If
                    If linPaso("APT") = 0 And linPaso("VZU") <> 0 Then
                        linPaso("APT") = calGen.miRedondeo(linCoef("f108") * ((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (linCoef("f109") / linCoef("f102"))), 0)
                    End If
                    If linPaso("VZU") = 0 And linPaso("LWA") <> 0 Then
                        linPaso("VZU") = calGen.miRedondeo(VzuLwa(linCoef, linPaso("LWA"), miAreaLineal, linPaso("L")), 0)
                    End If
                    If linPaso("VZU") = 0 And linPaso("APT") <> 0 Then
                        linPaso("VZU") = calGen.miRedondeo(VzuApt(linCoef, linPaso("APT"), linPaso("L"), linPaso("AIRE")), 0)
                    End If
                Else
                    ' The C mounting at VK 3 has its own forms: APT is quadratic in the throw
                    ' term, and VZU inverts a quartic in APT. nuevalinea sets MONTAJE from miVena,
                    ' so testing miVena selects the same rows as testing MONTAJE would.
                    If miVena = "C" And Vk = 3 Then
                        If linPaso("APT") = 0 And linPaso("VZU") <> 0 Then
                            linPaso("APT") = calGen.miRedondeo((linCoef("f111") * (((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (1 / linCoef("f102"))) ^ 2)) + (linCoef("f112") * ((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (1 / linCoef("f102")))) + linCoef("f113"), 0)
                        End If
                        If linPaso("VZU") = 0 And linPaso("APT") <> 0 Then
                            linPaso("VZU") = calGen.miRedondeo((linPaso("L") / ((((((linCoef("f114") * (linPaso("APT") ^ 4)) + (linCoef("f115") * (linPaso("APT") ^ 3))) + (linCoef("f116") * (linPaso("APT") ^ 2))) + (linCoef("f117") * linPaso("APT"))) + linCoef("f118")) ^ linCoef("f102") * linCoef("f101"))) ^ (1 / linCoef("f103")), 0)
                        End If
                    Else
                        ' For other mountings and VKs, APT is exponential in the throw term.
                        ' VzuApt gets the air type, so its scan uses this same exponential curve.
                        If linPaso("APT") = 0 And linPaso("VZU") <> 0 Then
                            linPaso("APT") = calGen.miRedondeo(linCoef("f108") * Math.Exp(linCoef("f109") * ((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (1 / linCoef("f102")))), 0)
                        End If
                        If linPaso("VZU") = 0 And linPaso("APT") <> 0 Then
                            linPaso("VZU") = calGen.miRedondeo(VzuApt(linCoef, linPaso("APT"), linPaso("L"), linPaso("AIRE")), 0)
                        End If
                    End If

                    ' LWA is handled after the APT and VZU steps, so a VZU just found from APT
                    ' yields LWA in the same pass.
                    If linPaso("LWA") = 0 And linPaso("VZU") <> 0 Then
                        linPaso("LWA") = calGen.miRedondeo(linCoef("f104") + (linCoef("f105") * Math.Log((linPaso("L") / (linCoef("f101") * (linPaso("VZU") ^ linCoef("f103")))) ^ (1 / linCoef("f102")))) + miAreaLineal, 0)
                    End If
                    If linPaso("VZU") = 0 And linPaso("LWA") <> 0 Then
                        linPaso("VZU") = calGen.miRedondeo(VzuLwa(linCoef, linPaso("LWA"), miAreaLineal, linPaso("L")), 0)
                    End If
                End If

                '****Valores para la lina patron 
                If linPaso("AIRE") = "A" Then
                    Return linPaso
                End If

                '------Aire M y F
                If linPaso("VMAX") = 0 And linPaso("VZU") <> 0 And linPaso("X") <> 0 Then
                    linPaso("VMAX") = calGen.miRedondeo(((linPaso("L") / (linCoef("f300") * Math.Exp(linCoef("f301") * ((linCoef("f302") * Math.Log(linPaso("X"))) + linCoef("f303") + (linCoef("f304") * Math.Log(linPaso("VZU"))))))) ^ (1 / linCoef("f305"))) * dX, 2)
                End If
                If linPaso("VZU") = 0 And linPaso("VMAX") <> 0 And linPaso("X") <> 0 Then
                    linPaso("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f300") * ((linPaso("VMAX") / dX) ^ linCoef("f305")))) / linCoef("f301")) - linCoef("f303") - (linCoef("f302") * Math.Log(linPaso("X")))) / linCoef("f304")), 0)
                End If
                If linPaso("X") = 0 And linPaso("VMAX") <> 0 And linPaso("VZU") <> 0 Then
                    linPaso("X") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f300") * ((linPaso("VMAX") / dX) ^ linCoef("f305")))) / linCoef("f301")) - linCoef("f303") - (linCoef("f304") * Math.Log(linPaso("VZU")))) / linCoef("f302")), 2)
                End If

                '****F
                If linPaso("TEMPERATURA") = "F" Then
                    '******Techo NO
                    If linPaso("TECHO") = "NO" Then
                        '----Fria
                        If linPaso("VZU") = 0 And linPaso("X") <> 0 And linPaso("Y") <> 0 And linPaso("ATOK") <> 0 Then
                            linPaso("VZU") = calGen.miRedondeo((linPaso("L") / (linCoef("f400") * Math.Exp(linCoef("f401") * ((linCoef("f402") * ((linCoef("f403") * Math.Log(linPaso("Y") / dLwa)) + linCoef("f404") + (linCoef("f405") * Math.Log(linPaso("X"))))) + linCoef("f406") + (linCoef("f407") * Math.Log(linPaso("ATOK"))))))) ^ (1 / linCoef("f408")), 0)
                        End If
                        If linPaso("ATOK") = 0 And linPaso("X") <> 0 And linPaso("Y") <> 0 And linPaso("VZU") <> 0 Then
                            linPaso("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - (linCoef("f402") * ((linCoef("f403") * Math.Log(linPaso("Y") / dLwa)) + linCoef("f404") + (linCoef("f405") * Math.Log(linPaso("X"))))) - linCoef("f406")) / linCoef("f407")), 0)
                        End If
                        If linPaso("Y") = 0 And linPaso("X") <> 0 And linPaso("ATOK") <> 0 And linPaso("VZU") <> 0 Then
                            linPaso("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - linCoef("f406") - (linCoef("f407") * Math.Log(linPaso("ATOK")))) / linCoef("f402")) - linCoef("f404") - (linCoef("f405") * Math.Log(linPaso("X")))) / linCoef("f403")) * dLwa, 2)
                        End If
                        If linPaso("X") = 0 And linPaso("Y") <> 0 And linPaso("ATOK") <> 0 And linPaso("VZU") <> 0 Then
                            linPaso("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - linCoef("f406") - (linCoef("f407") * Math.Log(linPaso("ATOK")))) / linCoef("f402")) - linCoef("f404") - (linCoef("f403") * Math.Log(linPaso("Y") / dLwa))) / linCoef("f405")), 2)
                        End If

                        '----Caliente
                        If linPaso("XKR") = 0 And linPaso("VZU") <> 0 And linPaso("ATOK") <> 0 Then
                            linPaso("XKR") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f500") * (linPaso("VZU") ^ linCoef("f505")))) / linCoef("f501")) - (linCoef("f503")) - (linCoef("f504") * Math.Log(linPaso("ATOK")))) / linCoef("f502")) * dI, 1)
                        End If
                        If linPaso("ATOK") = 0 And linPaso("VZU") <> 0 And linPaso("XKR") <> 0 Then
                            linPaso("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f500") * (linPaso("VZU") ^ linCoef("f505")))) / linCoef("f501")) - (linCoef("f503")) - (linCoef("f502") * Math.Log(linPaso("XKR") / dI))) / linCoef("f504")), 0)
                        End If
                        If linPaso("VZU") = 0 And linPaso("XKR") <> 0 And linPaso("ATOK") <> 0 Then
                            linPaso("VZU") = calGen.miRedondeo((linPaso("L") / (linCoef("f500") * Math.Exp(linCoef("f501") * ((linCoef("f502") * Math.Log(linPaso("XKR") / dI)) + linCoef("f503") + (linCoef("f504") * Math.Log(linPaso("ATOK"))))))) ^ (1 / linCoef("f505")), 0)
                        End If
                    Else
                        '****Techo SI
                        If linPaso("XKR") = 0 And linPaso("VZU") <> 0 And linPaso("ATOK") <> 0 Then
                            linPaso("XKR") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f500") * (linPaso("VZU") ^ linCoef("f505")))) / linCoef("f501")) - (linCoef("f503")) - (linCoef("f504") * Math.Log(linPaso("ATOK")))) / linCoef("f502")) * dI, 1)
                        End If
                        If linPaso("ATOK") = 0 And linPaso("VZU") <> 0 And linPaso("XKR") <> 0 Then
                            linPaso("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f500") * (linPaso("VZU") ^ linCoef("f505")))) / linCoef("f501")) - (linCoef("f503")) - (linCoef("f502") * Math.Log(linPaso("XKR") / dI))) / linCoef("f504")), 0)

                        End If
                        If linPaso("VZU") = 0 And linPaso("XKR") <> 0 And linPaso("ATOK") <> 0 Then
                            linPaso("VZU") = calGen.miRedondeo((linPaso("L") / (linCoef("f500") * Math.Exp(linCoef("f501") * ((linCoef("f502") * Math.Log(linPaso("XKR") / dI)) + linCoef("f503") + (linCoef("f504") * Math.Log(linPaso("ATOK"))))))) ^ (1 / linCoef("f505")), 0)
                        End If
                    End If
                    '****C
                ElseIf linPaso("TECHO") = "NO" Then
                    '****Techo NO
                    If linPaso("VZU") = 0 And linPaso("X") <> 0 And linPaso("Y") <> 0 And linPaso("ATOH") <> 0 Then
                        linPaso("VZU") = calGen.miRedondeo((linPaso("L") / (linCoef("f400") * Math.Exp(linCoef("f401") * ((linCoef("f402") * ((linCoef("f403") * Math.Log(linPaso("Y") / dLwa)) + linCoef("f404") + (linCoef("f405") * Math.Log(linPaso("X"))))) + linCoef("f406") + (linCoef("f407") * Math.Log(linPaso("ATOH"))))))) ^ (1 / linCoef("f408")), 0)
                    End If
                    If linPaso("ATOH") = 0 And linPaso("X") <> 0 And linPaso("Y") <> 0 And linPaso("VZU") <> 0 Then
                        linPaso("ATOH") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - (linCoef("f402") * ((linCoef("f403") * Math.Log(linPaso("Y") / dLwa)) + linCoef("f404") + (linCoef("f405") * Math.Log(linPaso("X"))))) - linCoef("f406")) / linCoef("f407")), 0)
                    End If
                    If linPaso("Y") = 0 And linPaso("X") <> 0 And linPaso("ATOH") <> 0 And linPaso("VZU") <> 0 Then
                        linPaso("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - linCoef("f406") - (linCoef("f407") * Math.Log(linPaso("ATOH")))) / linCoef("f402")) - linCoef("f404") - (linCoef("f405") * Math.Log(linPaso("X")))) / linCoef("f403")) * dLwa, 2)
                    End If
                    If linPaso("X") = 0 And linPaso("Y") <> 0 And linPaso("ATOH") <> 0 And linPaso("VZU") <> 0 Then
                        linPaso("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(linPaso("L") / (linCoef("f400") * (linPaso("VZU") ^ linCoef("f408")))) / linCoef("f401")) - linCoef("f406") - (linCoef("f407") * Math.Log(linPaso("ATOH")))) / linCoef("f402")) - linCoef("f404") - (linCoef("f403") * Math.Log(linPaso("Y") / dLwa))) / linCoef("f405")), 2)
                    End If

                    '*****YH------------------------------------
                    If linPaso("YH") = 0 And linPaso("ATOH") <> 0 And linPaso("VZU") <> 0 Then
                        linPaso("YH") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f600") * (linPaso("ATOH") ^ linCoef("f605")))) / linCoef("f601")) - linCoef("f603") - (linCoef("f604") * Math.Log(linPaso("VZU")))) / linCoef("f602")), 2)
                    End If
                    If linPaso("ATOH") = 0 And linPaso("VZU") <> 0 And linPaso("YH") <> 0 Then
                        linPaso("ATOH") = calGen.miRedondeo((linPaso("L") / (linCoef("f600") * Math.Exp(linCoef("f601") * ((linCoef("f602") * Math.Log(linPaso("YH"))) + linCoef("f603") + (linCoef("f604") * Math.Log(linPaso("VZU"))))))) ^ (1 / linCoef("f605")), 0)
                    End If
                    If linPaso("VZU") = 0 And linPaso("YH") <> 0 And linPaso("ATOH") <> 0 Then
                        linPaso("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(linPaso("L") / (linCoef("f600") * (linPaso("ATOH") ^ linCoef("f605")))) / linCoef("f601")) - linCoef("f603") - (linCoef("f602") * Math.Log(linPaso("YH")))) / linCoef("f604")), 0)
                    End If
                End If

                '----------- I y Tv-----------------------------------
                If linPaso("I") = 0 And linPaso("X") <> 0 Then
                    linPaso("I") = calGen.miRedondeo(((linPaso("L") / (linCoef("f800") * (linPaso("X") ^ linCoef("f802")))) ^ (1 / linCoef("f801"))) * dVxKr, 1)
                End If
                If linPaso("X") = 0 And linPaso("I") <> 0 Then
                    linPaso("X") = calGen.miRedondeo((linPaso("L") / (linCoef("f800") * ((linPaso("I") / dVxKr) ^ linCoef("f801")))) ^ (1 / linCoef("f802")), 2)
                End If
                If linPaso("TV") = 0 And linPaso("X") <> 0 Then
                    linPaso("TV") = calGen.miRedondeo(((linPaso("L") / (linCoef("f700") * (linPaso("X") ^ linCoef("f702")))) ^ (1 / linCoef("f701"))) * dYH, 2)
                End If
                If linPaso("X") = 0 And linPaso("TV") <> 0 Then
                    linPaso("X") = calGen.miRedondeo((linPaso("L") / (linCoef("f700") * ((linPaso("TV") / dYH) ^ linCoef("f701")))) ^ (1 / linCoef("f702")), 2)
                End If

                Return linPaso
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Scans VZU from 50 to 5000, the same range as VZULim, using the LWA formula from calculo
        ''' with KF as the area term. It returns the last VZU before the rounded LWA first exceeds
        ''' the target. Example: if VZU 313 is the first to give 41 for a target of 40, the result
        ''' is 312. It returns 0 when VZU 50 already exceeds the target, since cVzu is then 49, or
        ''' when no value up to 5000 does.
        ''' </summary>
        Function VzuLwa(k As DataRow, LWA As Integer, KF As Double, largo As Integer) As Integer
            Dim cVzu As Integer = 0
            For Vzu As Integer = 50 To 5000
                If CInt(Math.Round(k("f104") + (k("f105") * Math.Log((largo / (k("f101") * (Vzu ^ k("f103")))) ^ (1 / k("f102")))) + KF, 0)) > LWA Then
                    cVzu = Vzu - 1
                    Exit For
                End If
            Next
            Return IIf(cVzu < 50, 0, cVzu)
        End Function

        ''' <summary>
        ''' Same scan as VzuLwa, but against APT. Air type "A" uses the power form and any other air
        ''' type the exponential form, matching the general APT formulas in calculo rather than the
        ''' C/VK 3 polynomial. It returns 0 under the same conditions.
        ''' </summary>
        Function VzuApt(k As DataRow, APT As Integer, largo As Integer, aire As String) As Integer
            Dim cVzu As Integer = 0

            '****CALCULOS DE LAS APTS 
            Dim cApt As Integer = 0
            For Vzu As Integer = 50 To 5000

                If aire = "A" Then
                    cApt = Math.Round(k("f108") * ((largo / (k("f101") * (Vzu ^ k("f103")))) ^ (k("f109") / k("f102"))), 0)
                Else
                    cApt = Math.Round(k("f108") * Math.Exp(k("f109") * ((largo / (k("f101") * (Vzu ^ k("f103")))) ^ (1 / k("f102")))), 0)
                End If

                If cApt > APT Then
                    cVzu = Vzu - 1
                    Exit For
                End If
            Next
            Return IIf(cVzu < 50, 0, cVzu)
        End Function

        ''' <summary>
        ''' Builds a filter from the row's size and configuration, with MONTAJE matched against the
        ''' SALIDA column. Example: "TIPO ='KG' AND H =125 AND L =600 AND AIRE='Z' AND TECHO ='NO'
        ''' AND COMPUERTA=50 AND  SALIDA ='C' AND VK=6". Numeric values are concatenated unquoted,
        ''' so VK must be the whole number that calculo passes in.
        ''' </summary>
        Function buscaCoe(ByVal linACT As DataRow) As DataRow
            Dim sql As String = "TIPO ='KG' AND H =" & linACT("H") & " AND L =" & linACT("L") & " AND AIRE='" & linACT("AIRE") & "'" &
                                           " AND TECHO ='" & linACT("TECHO") & "'" &
                                           " AND COMPUERTA=" & CInt(linACT("COMPUERTA")) &
                                           " AND  SALIDA ='" & linACT("MONTAJE") & "'" & " AND VK=" & linACT("VK")
            Dim lin() As DataRow = Coef.Tables(1).Select(sql)
            ' Both zero matches and duplicate matches give Nothing, so an ambiguous coefficient
            ' table drops the size instead of picking a row.
            If lin.Length = 1 Then
                Return lin(0)
            Else
                Return Nothing
            End If
        End Function


#Region " Sobre las Laminas Frontales"

        ''' <summary>
        ''' Each octave band is the total LWA plus the offset for this air type and damper, rounded,
        ''' with 15 as the floor. Example: LWA 40, air type Z, damper 25 gives 16 at 8000 (40 − 24)
        ''' and 42 at 125 (40 + 3). With LWA 35, 8000 gives 11, which is stored as 15. When no entry
        ''' matches, such as damper 0, Find returns a zeroed Frs, so every band equals LWA (floored
        ''' at 15).
        ''' </summary>
        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            Dim deltaLWA As Frs = showFrs("KG", miLin("AIRE"), miLin("COMPUERTA"))
            Dim lwa63 As Integer = Math.Round(miLin("LWA") + deltaLWA.F63, 0)
            Dim lwa125 As Integer = Math.Round(miLin("LWA") + deltaLWA.F125, 0)
            Dim lwa250 As Integer = Math.Round(miLin("LWA") + deltaLWA.F250, 0)
            Dim lwa500 As Integer = Math.Round(miLin("LWA") + deltaLWA.F500, 0)
            Dim lwa1000 As Integer = Math.Round(miLin("LWA") + deltaLWA.F1000, 0)
            Dim lwa2000 As Integer = Math.Round(miLin("LWA") + deltaLWA.F2000, 0)
            Dim lwa4000 As Integer = Math.Round(miLin("LWA") + deltaLWA.F4000, 0)
            Dim lwa8000 As Integer = Math.Round(miLin("LWA") + deltaLWA.F8000, 0)

            miLin("f63str") = IIf(lwa63 < 15, 15, lwa63)
            miLin("f125str") = IIf(lwa125 < 15, 15, lwa125)
            miLin("f250str") = IIf(lwa250 < 15, 15, lwa250)
            miLin("f500str") = IIf(lwa500 < 15, 15, lwa500)
            miLin("f1000str") = IIf(lwa1000 < 15, 15, lwa1000)
            miLin("f2000str") = IIf(lwa2000 < 15, 15, lwa2000)
            miLin("f4000str") = IIf(lwa4000 < 15, 15, lwa4000)
            miLin("f8000str") = IIf(lwa8000 < 15, 15, lwa8000)
        End Sub

        ''' <summary>
        ''' Eight entries: air types Z and A, each with dampers 25, 50, 75 and 100, all with a 0
        ''' offset at 63. On an exception it returns Nothing, which leaves listFrs empty of entries.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Try
                Return New List(Of Frs) From {
        New Frs With {
         .Modelo = "KG",
         .Aire = "Z", .Compuerta = 25,
         .F63 = 0, .F125 = -2, .F250 = 1, .F500 = -2, .F1000 = -10, .F2000 = -15, .F4000 = -20, .F8000 = -24},
        New Frs With {
         .Modelo = "KG",
         .Aire = "Z", .Compuerta = 50,
         .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
        New Frs With {
         .Modelo = "KG",
         .Aire = "Z", .Compuerta = 75,
         .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
        New Frs With {
         .Modelo = "KG",
         .Aire = "Z", .Compuerta = 100,
         .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
        New Frs With {
         .Modelo = "KG",
         .Aire = "A", .Compuerta = 25,
         .F63 = 0, .F125 = 3, .F250 = 2, .F500 = -4, .F1000 = -11, .F2000 = -16, .F4000 = -20, .F8000 = -23},
        New Frs With {
         .Modelo = "KG",
         .Aire = "A", .Compuerta = 50,
         .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23},
        New Frs With {
         .Modelo = "KG",
         .Aire = "A", .Compuerta = 75,
         .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23},
        New Frs With {
         .Modelo = "KG",
         .Aire = "A", .Compuerta = 100,
         .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23}}

            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' All three keys must match. Because Frs is a structure, a miss returns a default value
        ''' with all offsets 0, not Nothing.
        ''' </summary>
        Private Function showFrs(model As String, aire As String, compuerta As Integer) As Frs
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Aire = aire And fr.Compuerta = compuerta)
        End Function

        ''' <summary>
        ''' A value type, so the result of Find can be read without a null check.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public Aire As String
            Public Compuerta As Integer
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

#Region "Limites KG"
        ''' <summary>
        ''' Each array holds the lower and upper bound for one value. The VZULim bounds match the
        ''' scan range of VzuLwa and VzuApt, and the upper LwaLim matches the 65 cutoff for octave
        ''' bands in unKG.
        ''' </summary>
        Public Sub iniLimites()
            VkLim = {3, 12}
            VZULim = {50, 5000}
            AptLim = {4, 200}
            LwaLim = {25, 65}

            XLim = {1, 20}
            YLim = {0.5, 10}
            VmaxLim = {0.2, 5}

            AthLim = {4, 30}
            AtkLim = {4, 30}

            XkrLim = {1, 10}
            YhLim = {0.5, 10}

            ILim = {2.5, 30}
            TvLim = {0.04, 0.7}
        End Sub
#End Region

#Region "Para generar la tabla de modelos"

        ''' <summary>
        ''' Adds one string column for each of the 12 dash-separated parts of _xCodigo, in the same
        ''' order that nuevalinea fills them and CreaCodigo joins them.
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
            dtModelos.Columns.Add("xMarcoMontaje", GetType(String))
            dtModelos.Columns.Add("xMarcoDecora", GetType(String))

            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Devuelve los valores para sacar el CODIGO 
        ''' </summary>
        Protected Function CreaCodigo(l As DataRow) As String

            '*** Generar el codigo con los identificadores
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                    l("xTipo"), l("xEjecucion"), l("xLamas"),
                                    l("xLongitud").ToString.Trim.PadLeft(4, "0"c),
                                    l("xAltura").ToString.Trim.PadLeft(3, "0"c),
                                    l("xLinea"), l("xVena"), l("xMaterial"), l("xBarniz"),
                                    l("xMontaje"), l("xMarcoMontaje"), l("xMarcoDecora"))
        End Function

        ''' <summary>
        ''' The air text is always present. Ceiling and projection texts appear only for air type
        ''' "Z", and the damper text only when COMPUERTA is nonzero, with [DRS] replaced by its
        ''' value. Example: air type A with damper 50 yields the air text, two empty slots and "| "
        ''' followed by the damper text carrying 50.
        ''' </summary>
        Protected Function TextoDC(l As DataRow) As String
            Return String.Format("{0} {1} {2} {3}",
                                 oTxt("DC_AIRE", l("AIRE")),
                                 If(l("AIRE") = "Z", "| " & oTxt("DC_TECHO", l("TECHO")), ""),
                                  If(l("AIRE") = "Z", "| " & oTxt("DC_PROYECCION", l("MONTAJE")), ""),
                                  If(CInt(l("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", l("COMPUERTA")), ""))

        End Function


        ''' <summary>
        ''' Devuelve la descripción del modelo KG
        ''' </summary>
        ''' <param name="codigo">Codigo del modelo a describir</param>
        Public Overrides Function Descripcion(codigo As String) As String
            ' The code must split into 12 parts. Length and height are passed through CInt, so a
            ' padded "0600" from CreaCodigo is shown as 600.
            Dim parte() As String = codigo.Split("-"c)

            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}",
                             oTxt("TIPO", parte(0)),
                             oTxt("EJECUCION", parte(1)), oTxt("LAMAS", parte(2)),
                             oTxt("LONGITUD", "--").Replace("[L]", CInt(parte(3))),
                             oTxt("ALTURA", "--").Replace("[H]", CInt(parte(4))),
                             oTxt("LINEA", parte(5)),
                             oTxt("VENA", parte(6)),
                             oTxt("MATERIAL", parte(7)), oTxt("BARNIZ", parte(8)),
                             oTxt("MONTAJE", parte(9)),
                             oTxt("MARCOMONTAJE", parte(10)), oTxt("MARCODECORA", parte(11)))

        End Function

#End Region

    End Class
End Namespace
