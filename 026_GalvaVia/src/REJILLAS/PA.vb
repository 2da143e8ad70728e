' Builds the list of PA grille models for one set of inputs. The constructor loads model and
' coefficient data and fixed ranges; misModelos then adds the code-part columns, picks the PA size
' rows that match the optional H and L filters, and turns each one into a candidate row. For each
' candidate, calculo fills whichever performance columns (VZU, LWA, APT, X, Y, VMAX, ATOH, ATOK,
' XKR, YH, I, TV) are still zero from those already known, using a coefficient row chosen by size,
' air type, ceiling, damper and whole VK. calculoPA interpolates between the two whole VK values
' around a fractional one. A zero in any of these columns means unknown, so an input of exactly
' zero is never used as a value. Rows that pass lineaValida get a code and texts, are counted and
' are added to dtModelos.
Namespace REJILLAS
Public Class PA
    Inherits BaseREJ
    Implements IPA
    ''' <summary>
    ''' Holds only TIPO, H and L. ImportRow in creaPatron copies just those columns from the
    ''' matching model rows, and llenaTIPOs makes one candidate per row.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Filled once in the constructor. buscaCoe searches its second table (index 1) on every
    ''' calculo call.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' The model rows (MOD) and coefficients (COE) are loaded here, once per instance. miConteo
    ''' starts at zero, and unPA adds one for every accepted row.
    ''' </summary>
    Public Sub New()
        SLdata = New datos.DatosRejillas("PA")
        Rejillas = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable must add the x columns before nuevalinea writes them, and
    ''' dtPatron must exist before llenaTIPOs reads it. Columns.Add throws on a name that already
    ''' exists, so running this twice on the same dtModelos fails in adaptaTable.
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

        ' An H or L of zero leaves that filter out. For example, miH = 0 and miL = 600 give a
        ' filter on TIPO 'PA' and L = 600 only, so every height with length 600 is kept.
        Dim wHASLH As String = String.Format("TIPO = '{0}' {1} {2}", "PA",
                                             IIf(miH <> 0, " AND H = " & miH, ""),
                                             IIf(miL <> 0, " AND L = " & miL, ""))

        ' Only the second table of the model data set is searched, and rows of other TIPO values
        ' are never imported.
        For Each rLinea As DataRow In Rejillas.Tables(1).Select(wHASLH)
            dtPatron.ImportRow(rLinea)
        Next
    End Sub

    Sub llenaTIPOs()
        ' Each pattern row is evaluated on its own. Only dtModelos and miConteo carry over from
        ' one row to the next.
        For Each linea As DataRow In dtPatron.Rows
            unPA(linea)
        Next
    End Sub

    ' Para cada rejilla
    Private Sub unPA(linea As DataRow)

        ' The row starts with the user inputs and the code parts from _xCodigo. TIPO, H and L are
        ' then overwritten with this pattern's values, and the size parts of the code are replaced
        ' so that the code carries the actual length and height.
        Dim li1 As DataRow = nuevalinea(dtModelos)
        li1("TIPO") = miTIPO
        li1("H") = linea("H")
        li1("L") = linea("L")
        li1("xAltura") = linea("H")
        li1("xLongitud") = linea("L")

        ' Four passes let values found late in one pass feed formulas that come earlier in the
        ' next. With COMPUERTA = 0 and only LWA given, pass one derives VZU after the APT step has
        ' already been skipped, so APT is filled only on pass two. Each pass writes its results
        ' back into li1, which the next calculoPA reads.
        For a = 1 To 4
            Call calculoPA(li1)
        Next

        ' Rows that fail lineaValida are dropped without being counted.
        If lineaValida(li1) Then
            ' CODIGO must be set before TEXTO, because Descripcion builds the text by splitting
            ' the code again.
            li1("CODIGO") = CreaCodigo(li1)
            li1("TEXTO") = Descripcion(li1("CODIGO"))
            li1("DC_TEXTO") = TextoDC(li1)
            dtModelos.Rows.Add(li1)
            miConteo += 1
            RowToObject(li1)
        End If

    End Sub

    ''' <summary>
    ''' The dtModelos parameter hides the field of the same name. _xCodigo must have at least ten
    ''' hyphen-separated parts, otherwise indexing elCodigo throws. Zero in VZU, LWA, APT and the
    ''' other value columns marks them as unknown for calculo.
    ''' </summary>
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim xlinea As DataRow = addLin(dtModelos)
        xlinea("TIPO") = ""
        xlinea("H") = 0
        xlinea("L") = 0
        ' An empty air type becomes Z, which TextoDC uses to decide whether to show the ceiling
        ' text.
        xlinea("AIRE") = If(miAire = "", "Z", miAire)
        xlinea("TECHO") = miTecho
        xlinea("COMPUERTA") = miCompuerta
        xlinea("TEMPERATURA") = miTemperatura.ToString.ToUpper
        xlinea("VK") = miVk
        xlinea("VZU") = miVzu
        xlinea("LWA") = miLwa
        xlinea("APT") = miAPT
        xlinea("X") = miX
        xlinea("Y") = miY
        xlinea("VMAX") = miVMAX
        xlinea("ATOH") = miATOH
        xlinea("ATOK") = miATOK
        xlinea("XKR") = miXKR
        xlinea("YH") = miYH
        xlinea("I") = miI
        xlinea("TV") = miTV
        xlinea("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
        xlinea("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
        xlinea("PRECIO") = 0
        xlinea("PG") = ""

        Dim elCodigo() As String = _xCodigo.Split(New Char() {"-"c})

        xlinea("xTipo") = elCodigo(0)
        xlinea("xPerfil") = elCodigo(1)
        xlinea("xLamas") = elCodigo(2)
        xlinea("xDistancia") = elCodigo(3)
        xlinea("xLongitud") = elCodigo(4)
        xlinea("xAltura") = elCodigo(5)
        xlinea("xLinea") = elCodigo(6)
        xlinea("xBarniz") = elCodigo(7)
        xlinea("xMontaje") = elCodigo(8)
        xlinea("xMarco") = elCodigo(9)

        Return xlinea
    End Function

    ''' <summary>
    ''' A whole VK is looked up directly. A fractional one is bracketed: VK = 4.5 gives Vk1 = 4 and
    ''' Vk2 = 5, calculo runs for both, and each column is passed to calGen.interpolar with miVk,
    ''' the two whole VK values and a decimal count of 0, 1 or 2. miVk is the same number that
    ''' nuevalinea wrote into VK.
    ''' </summary>
    Sub calculoPA(ByRef la As DataRow)
        Dim rUno As DataRow

        Dim Vk1 As Integer
        Dim Vk2 As Integer

        Dim rVk1 As DataRow
        Dim rVk2 As DataRow


        'Valor exacto
        If Int(la.Item("VK")) = la.Item("VK") Then

            ' Reached only when VK is whole. calculo takes an Integer, so the value converts
            ' without loss, and its results are copied over as they are.
            rUno = calculo(la, la.Item("VK"))

            la.Item("VZU") = rUno.Item("VZU")
            la.Item("LWA") = rUno.Item("LWA")
            la.Item("APT") = rUno.Item("APT")
            la.Item("X") = rUno.Item("X")
            la.Item("Y") = rUno.Item("Y")
            la.Item("VMAX") = rUno.Item("VMAX")
            la.Item("ATOH") = rUno.Item("ATOH")
            la.Item("ATOK") = rUno.Item("ATOK")
            la.Item("XKR") = rUno.Item("XKR")
            la.Item("YH") = rUno.Item("YH")
            la.Item("I") = rUno.Item("I")
            la.Item("TV") = rUno.Item("TV")

            Exit Sub

        End If

        'Primer valor de Vk
        Vk1 = Math.Floor(la.Item("VK"))

        'Segundo valor de Vk
        Vk2 = Math.Ceiling(la.Item("VK"))

        'Calculo de valor inicial
        rVk1 = calculo(la, Vk1)
        ' Both calls read the same la, so the two results start from the same known values and
        ' differ only in the coefficient row selected by VK. VK is not whole here, so Vk1 and Vk2
        ' are never equal.
        rVk2 = calculo(la, Vk2)

        'Vzu
        la.Item("VZU") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("VZU"), rVk2.Item("VZU"), 0)
        'LWA
        la.Item("LWA") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("LWA"), rVk2.Item("LWA"), 0)
        'APT
        la.Item("APT") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("APT"), rVk2.Item("APT"), 0)
        'X
        la.Item("X") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("X"), rVk2.Item("X"), 2)
        'Y
        la.Item("Y") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("Y"), rVk2.Item("Y"), 2)
        'VMAX
        la.Item("VMAX") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("VMAX"), rVk2.Item("VMAX"), 2)
        'ATOH
        la.Item("ATOH") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("ATOH"), rVk2.Item("ATOH"), 0)
        'ATOK
        la.Item("ATOK") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("ATOK"), rVk2.Item("ATOK"), 0)
        'XKR
        la.Item("XKR") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("XKR"), rVk2.Item("XKR"), 1)
        'YH
        la.Item("YH") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("YH"), rVk2.Item("YH"), 1)
        'I
        la.Item("I") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("I"), rVk2.Item("I"), 1)
        'TV
        la.Item("TV") = calGen.interpolar(miVk, Vk1, Vk2, rVk1.Item("TV"), rVk2.Item("TV"), 2)

    End Sub

    ''' <summary>
    ''' Works on a copy. The row is built in a clone of la's table schema, so la stays unchanged
    ''' until calculoPA copies the results back. Each step fills a column only when it is zero and
    ''' the inputs it needs are nonzero, so a known value is never overwritten. The order of steps
    ''' within one call decides which derivations happen in the same pass.
    ''' </summary>
    Function calculo(laLin As DataRow, Vk As Integer) As DataRow

        Try

            Dim fila As DataTable = laLin.Table.Clone()
            Dim actLin As DataRow = fila.NewRow()
            actLin("TIPO") = laLin("TIPO")
            actLin("H") = laLin("H")
            actLin("L") = laLin("L")
            actLin("AIRE") = laLin("AIRE")
            actLin("TECHO") = laLin("TECHO")
            actLin("VK") = Vk
            actLin("COMPUERTA") = laLin("COMPUERTA")
            actLin("TEMPERATURA") = laLin("TEMPERATURA")
            actLin("VZU") = laLin("VZU")
            actLin("LWA") = laLin("LWA")
            actLin("APT") = laLin("APT")
            actLin("X") = laLin("X")
            actLin("Y") = laLin("Y")
            actLin("VMAX") = laLin("VMAX")
            actLin("ATOH") = laLin("ATOH")
            actLin("ATOK") = laLin("ATOK")
            actLin("XKR") = laLin("XKR")
            actLin("YH") = laLin("YH")
            actLin("I") = laLin("I")
            actLin("TV") = laLin("TV")

            ' The working row belongs to the cloned table, not to dtModelos.
            fila.Rows.Add(actLin)

            Dim rC As DataRow
            Dim sumEspectro As Double

            rC = buscaCoe(actLin)
            ' sumEspectro depends only on the coefficient row: f198 + f199 * ln(AREA). It is added
            ' in every LWA formula and subtracted when VZU is solved from LWA.
            sumEspectro = rC("f198") + rC("f199") * Math.Log(rC("AREA"))

            ' Without a damper (COMPUERTA = 0), every relation has a closed-form inverse. With q =
            ' (L / (f101 * VZU^f103))^(1/f102), LWA = f104 + f105 * ln(q) + sumEspectro and APT =
            ' f108 * q^f109, and the two VZU steps solve these for VZU. The LWA and APT steps come
            ' first, so a VZU found here from LWA or APT does not feed them until the next
            ' calculoPA pass.
            If actLin("COMPUERTA") = 0 Then

                ' LWA a partir de la Vzu
                If actLin("LWA") = 0 And actLin("VZU") <> 0 Then
                    actLin("LWA") = calGen.miRedondeo(rC("f104") + rC("f105") * Math.Log((actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102"))) + sumEspectro, 0)
                End If

                ' APT a partir de Vzu
                If actLin("APT") = 0 And actLin("VZU") <> 0 Then
                    actLin("APT") = calGen.miRedondeo(rC("f108") * (actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (rC("f109") / rC("f102")), 0)
                End If

                ' VZU a partir de LWA
                If actLin("VZU") = 0 And actLin("LWA") <> 0 Then
                    actLin("VZU") = calGen.miRedondeo((actLin("L") / (Math.Exp((actLin("LWA") - rC("f104") - sumEspectro) / rC("f105")) ^ rC("f102") * rC("f101"))) ^ (1 / rC("f103")), 0)
                End If

                ' VZU a partir de APT
                If actLin("VZU") = 0 And actLin("APT") <> 0 Then
                    actLin("VZU") = calGen.miRedondeo((actLin("L") / ((actLin("APT") / rC("f108")) ^ (rC("f102") / rC("f109")) * rC("f101"))) ^ (1 / rC("f103")), 0)
                End If

            Else

                ' With a damper and air type A the forward formulas are the same, but VZU is found
                ' by the searches in VzuLwa and VzuApt instead of by inversion.
                If actLin("AIRE") = "A" Then

                    ' LWA a partir de la Vzu
                    If actLin("LWA") = 0 And actLin("VZU") <> 0 Then
                        actLin("LWA") = calGen.miRedondeo(rC("f104") + rC("f105") * Math.Log((actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102"))) + sumEspectro, 0)
                    End If

                    ' APT a partir de Vzu
                    If actLin("APT") = 0 And actLin("VZU") <> 0 Then
                        actLin("APT") = calGen.miRedondeo(rC("f108") * (actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (rC("f109") / rC("f102")), 0)
                    End If

                    ' VZU a partir de LWA
                    If actLin("VZU") = 0 And actLin("LWA") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo(VzuLwa(rC, actLin("LWA"), sumEspectro, actLin("L")), 0)
                    End If

                    ' VZU a partir de APT
                    If actLin("VZU") = 0 And actLin("APT") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo(VzuApt(rC, actLin("APT"), actLin("L"), actLin("AIRE")), 0)
                    End If

                Else

                    ' VB's ^ groups from the left, so for VK 3 APT is f111 * q^2 + f112 * q +
                    ' f113, with q as in the COMPUERTA = 0 branch. The reverse step approximates q
                    ' by a quartic in APT (f114 to f118) and then solves for VZU.
                    If Vk = 3 Then

                        ' APT a partir de Vzu
                        If actLin("APT") = 0 And actLin("VZU") <> 0 Then
                            actLin("APT") = calGen.miRedondeo(rC("f111") * (actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102")) ^ 2 + rC("f112") * (actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102")) + rC("f113"), 0)
                        End If

                        ' VZU a partir de APT
                        If actLin("VZU") = 0 And actLin("APT") <> 0 Then
                            actLin("VZU") = calGen.miRedondeo((actLin("L") / ((rC("f114") * (actLin("APT") ^ 4) + rC("f115") * (actLin("APT") ^ 3) + rC("f116") * (actLin("APT") ^ 2) + rC("f117") * actLin("APT") + rC("f118")) ^ rC("f102") * rC("f101"))) ^ (1 / rC("f103")), 0)
                        End If

                    Else

                        ' APT a partir de Vzu
                        If actLin("APT") = 0 And actLin("VZU") <> 0 Then
                            ' For other VK values APT is f108 * exp(f109 * q). VzuApt, given a
                            ' non-A air type, searches with this same formula.
                            actLin("APT") = calGen.miRedondeo(rC("f108") * Math.Exp(rC("f109") * (actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102"))), 0)
                        End If

                        ' VZU a partir de APT
                        If actLin("VZU") = 0 And actLin("APT") <> 0 Then
                            actLin("VZU") = calGen.miRedondeo(VzuApt(rC, actLin("APT"), actLin("L"), actLin("AIRE")), 0)
                        End If

                    End If

                    ' LWA a partir de la Vzu
                    If actLin("LWA") = 0 And actLin("VZU") <> 0 Then
                        ' Here LWA is derived after the APT steps, so a VZU found from APT feeds
                        ' LWA in the same pass.
                        actLin("LWA") = calGen.miRedondeo(rC("f104") + rC("f105") * Math.Log((actLin("L") / (rC("f101") * actLin("VZU") ^ rC("f103"))) ^ (1 / rC("f102"))) + sumEspectro, 0)
                    End If

                    ' VZU a partir de LWA
                    If actLin("VZU") = 0 And actLin("LWA") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo(VzuLwa(rC, actLin("LWA"), sumEspectro, actLin("L")), 0)
                    End If

                End If

            End If

            ' For air type A the row is returned right after the VZU, LWA and APT steps. The
            ' remaining columns keep the values they were copied with, and Exit Try leaves the
            ' block with calculo already holding the result.
            If actLin("AIRE") = "A" Then

                calculo = actLin

                Exit Try

            End If

            ' VMAX a partir de la Vzu
            If actLin("VMAX") = 0 And actLin("VZU") <> 0 And actLin("X") <> 0 Then
                ' VMAX, VZU and X share one relation, L = f300 * VMAX^f305 * exp(f301 * (f302 * ln
                ' X + f303 + f304 * ln VZU)). Each of these three steps solves it for whichever of
                ' the three is still zero.
                actLin("VMAX") = calGen.miRedondeo((actLin("L") / (rC("f300") * Math.Exp(rC("f301") * (rC("f302") * Math.Log(actLin("X")) + rC("f303") + rC("f304") * Math.Log(actLin("VZU")))))) ^ (1 / rC("f305")), 2)
            End If

            ' VZU a partir de VMAX
            If actLin("VZU") = 0 And actLin("VMAX") <> 0 And actLin("X") <> 0 Then
                actLin("VZU") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f300") * actLin("VMAX") ^ rC("f305"))) / rC("f301") - rC("f303") - rC("f302") * Math.Log(actLin("X"))) / rC("f304")), 0)
            End If

            ' X a partir de la Vmax
            If actLin("X") = 0 And actLin("VMAX") <> 0 And actLin("VZU") <> 0 Then
                actLin("X") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f300") * actLin("VMAX") ^ rC("f305"))) / rC("f301") - rC("f303") - rC("f304") * Math.Log(actLin("VZU"))) / rC("f302")), 2)
            End If

            ' nuevalinea upper-cased TEMPERATURA, so an input of f also selects this branch.
            If actLin("TEMPERATURA") = "F" Then
                ' Para temperatura fu


                If actLin("TECHO") = "NO" Then

                    ' VZU a partir de ATOK (caso 1)
                    If actLin("VZU") = 0 And actLin("X") <> 0 And actLin("Y") <> 0 And actLin("ATOK") <> 0 Then
                        ' Without a ceiling the relation is L = f400 * VZU^f408 * exp(f401 * (f402
                        ' * (f403 * ln Y + f404 + f405 * ln X) + f406 + f407 * ln ATOK)). The four
                        ' steps solve it for VZU, ATOK, Y and X, and each one needs the other
                        ' three nonzero.
                        actLin("VZU") = calGen.miRedondeo((actLin("L") / (rC("f400") * Math.Exp(rC("f401") * (rC("f402") * (rC("f403") * Math.Log(actLin("Y")) + rC("f404") + rC("f405") * Math.Log(actLin("X"))) + rC("f406") + rC("f407") * Math.Log(actLin("ATOK")))))) ^ (1 / rC("f408")), 0)
                    End If

                    ' ATOK (caso 1)
                    If actLin("ATOK") = 0 And actLin("X") <> 0 And actLin("Y") <> 0 And actLin("VZU") <> 0 Then
                        actLin("ATOK") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f402") * (rC("f403") * Math.Log(actLin("Y")) + rC("f404") + rC("f405") * Math.Log(actLin("X"))) - rC("f406")) / rC("f407")), 0)

                    End If

                    ' Y (caso 1)
                    If actLin("Y") = 0 And actLin("X") <> 0 And actLin("ATOK") <> 0 And actLin("VZU") <> 0 Then
                        actLin("Y") = calGen.miRedondeo(Math.Exp(((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f406") - rC("f407") * Math.Log(actLin("ATOK"))) / rC("f402") - rC("f404") - rC("f405") * Math.Log(actLin("X"))) / rC("f403")), 2)
                    End If

                    ' X (caso 1)
                    If actLin("X") = 0 And actLin("Y") <> 0 And actLin("ATOK") <> 0 And actLin("VZU") <> 0 Then
                        actLin("X") = calGen.miRedondeo(Math.Exp(((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f406") - rC("f407") * Math.Log(actLin("ATOK"))) / rC("f402") - rC("f404") - rC("f403") * Math.Log(actLin("Y"))) / rC("f405")), 2)
                    End If

                Else

                    ' XKR a partir de ATOK
                    If actLin("XKR") = 0 And actLin("VZU") <> 0 And actLin("ATOK") <> 0 Then
                        ' With a ceiling the relation is L = f500 * VZU^f505 * exp(f501 * (f502 *
                        ' ln XKR + f503 + f504 * ln ATOK)). Unlike the f400 case, ATOK here is
                        ' rounded to one decimal.
                        actLin("XKR") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f500") * actLin("VZU") ^ rC("f505"))) / rC("f501") - rC("f503") - rC("f504") * Math.Log(actLin("ATOK"))) / rC("f502")), 1)
                    End If

                    ' ATOK a partir de XKR
                    If actLin("ATOK") = 0 And actLin("VZU") <> 0 And actLin("XKR") <> 0 Then
                        actLin("ATOK") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f500") * actLin("VZU") ^ rC("f505"))) / rC("f501") - rC("f503") - rC("f502") * Math.Log(actLin("XKR"))) / rC("f504")), 1)
                    End If
                    ' VZU a partir de XKR 
                    If actLin("VZU") = 0 And actLin("XKR") <> 0 And actLin("ATOK") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo((actLin("L") / (rC("f500") * Math.Exp(rC("f501") * (rC("f502") * Math.Log(actLin("XKR")) + rC("f503") + rC("f504") * Math.Log(actLin("ATOK")))))) ^ (1 / rC("f505")), 0)
                    End If

                End If

            Else

                ' Outside F the same f400 relation is used with ATOH in place of ATOK. When TECHO
                ' is not NO, this branch derives nothing.
                If actLin("TECHO") = "NO" Then


                    ' VZU (caso 2)
                    If actLin("VZU") = 0 And actLin("X") <> 0 And actLin("Y") <> 0 And actLin("ATOH") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo((actLin("L") / (rC("f400") * Math.Exp(rC("f401") * (rC("f402") * (rC("f403") * Math.Log(actLin("Y")) + rC("f404") + rC("f405") * Math.Log(actLin("X"))) + rC("f406") + rC("f407") * Math.Log(actLin("ATOH")))))) ^ (1 / rC("f408")), 0)
                    End If

                    ' ATOH (caso 2)
                    If actLin("ATOH") = 0 And actLin("X") <> 0 And actLin("Y") <> 0 And actLin("VZU") <> 0 Then
                        actLin("ATOH") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f402") * (rC("f403") * Math.Log(actLin("Y")) + rC("f404") + rC("f405") * Math.Log(actLin("X"))) - rC("f406")) / rC("f407")), 0)
                    End If

                    ' Y (caso 2)
                    If actLin("Y") = 0 And actLin("X") <> 0 And actLin("ATOH") <> 0 And actLin("VZU") <> 0 Then
                        actLin("Y") = calGen.miRedondeo(Math.Exp(((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f406") - rC("f407") * Math.Log(actLin("ATOH"))) / rC("f402") - rC("f404") - rC("f405") * Math.Log(actLin("X"))) / rC("f403")), 2)
                    End If

                    ' X (caso 2)
                    If actLin("X") = 0 And actLin("Y") <> 0 And actLin("ATOH") <> 0 And actLin("VZU") <> 0 Then
                        actLin("X") = calGen.miRedondeo(Math.Exp(((Math.Log(actLin("L") / (rC("f400") * actLin("VZU") ^ rC("f408"))) / rC("f401") - rC("f406") - rC("f407") * Math.Log(actLin("ATOH"))) / rC("f402") - rC("f404") - rC("f403") * Math.Log(actLin("Y"))) / rC("f405")), 2)
                    End If

                    ' YH a partir de ATOH
                    If actLin("YH") = 0 And actLin("ATOH") <> 0 And actLin("VZU") <> 0 Then
                        ' A second relation links YH, ATOH and VZU: L = f600 * ATOH^f605 *
                        ' exp(f601 * (f602 * ln YH + f603 + f604 * ln VZU)). Through it, ATOH can
                        ' still be found after the f400 step left it zero, for example when Y is
                        ' unknown.
                        actLin("YH") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f600") * actLin("ATOH") ^ rC("f605"))) / rC("f601") - rC("f603") - rC("f604") * Math.Log(actLin("VZU"))) / rC("f602")), 2)
                    End If

                    ' ATOH A PARTIR DE YH
                    If actLin("ATOH") = 0 And actLin("VZU") <> 0 And actLin("YH") <> 0 Then
                        actLin("ATOH") = calGen.miRedondeo((actLin("L") / (rC("f600") * Math.Exp(rC("f601") * (rC("f602") * Math.Log(actLin("YH")) + rC("f603") + rC("f604") * Math.Log(actLin("VZU")))))) ^ (1 / rC("f605")), 0)
                    End If

                    ' VZU a partir de YH
                    If actLin("VZU") = 0 And actLin("YH") <> 0 And actLin("ATOH") <> 0 Then
                        actLin("VZU") = calGen.miRedondeo(Math.Exp((Math.Log(actLin("L") / (rC("f600") * actLin("ATOH") ^ rC("f605"))) / rC("f601") - rC("f603") - rC("f602") * Math.Log(actLin("YH"))) / rC("f604")), 0)
                    End If

                End If

            End If


            ' I a partir de X

            If actLin("I") = 0 And actLin("X") <> 0 Then
                actLin("I") = calGen.miRedondeo((actLin("L") / (rC("f800") * actLin("X") ^ rC("f802"))) ^ (1 / rC("f801")), 1)
            End If

            ' X a partir de I

            If actLin("X") = 0 And actLin("I") <> 0 Then
                actLin("X") = calGen.miRedondeo((actLin("L") / (rC("f800") * actLin("I") ^ rC("f801"))) ^ (1 / rC("f802")), 2)
            End If


            ' TV a partir de X
            If actLin("TV") = 0 And actLin("X") <> 0 Then
                actLin("TV") = calGen.miRedondeo((actLin("L") / (rC("f700") * actLin("X") ^ rC("f702"))) ^ (1 / rC("f701")), 2)
            End If

            ' X a partir de TV
            If actLin("X") = 0 And actLin("TV") <> 0 Then
                actLin("X") = calGen.miRedondeo((actLin("L") / (rC("f700") * actLin("TV") ^ rC("f701"))) ^ (1 / rC("f702")), 2)
            End If

            ' The returned row still belongs to the cloned table. Only the copying in calculoPA
            ' changes la.
            calculo = actLin

        Catch ex As Exception
            ' Any failure inside the calculation, including a missing coefficient row, is passed
            ' on to the caller instead of a partial row.
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Finds VZU from a target LWA by trying every whole flow from 100 to 10000 with the forward
    ''' LWA formula. It returns one less than the first flow whose rounded LWA exceeds the target:
    ''' for a target of 30, if flow 430 first gives 31, the result is 429. If no flow exceeds the
    ''' target, v stays 0. Any hit gives at least 99, so the v &lt; 50 check returns 0 only in that
    ''' case, which leaves VZU unknown.
    ''' </summary>
    Public Function VzuLwa(k As DataRow, LWA As Integer, KF As Double, largo As Integer) As Integer

        Dim v As Integer = 0
        For a = 100 To 10000

            If Math.Round(k("f104") + k("f105") * Math.Log((largo / (k("f101") * a ^ k("f103"))) ^ (1 / k("f102"))) + KF, 0) > LWA Then
                v = a - 1
                Exit For
            End If

        Next

        If v < 50 Then
            Return 0
        Else
            Return v
        End If

    End Function
    ''' <summary>
    ''' Same search as VzuLwa, but for APT. The forward formula depends on the air type: the power
    ''' form for A, and otherwise the exponential form that calculo uses for a damper with VK other
    ''' than 3.
    ''' </summary>
    Public Function VzuApt(k As DataRow, APT As Integer, largo As Integer, aire As String) As Integer

        Dim hApt As Integer = 0

        Dim v As Integer = 0
        For a = 100 To 10000

            If aire = "A" Then
                hApt = Math.Round(k("f108") * (largo / (k("f101") * a ^ k("f103"))) ^ (k("f109") / k("f102")), 0)
            Else
                hApt = Math.Round(k("f108") * Math.Exp(k("f109") * (largo / (k("f101") * a ^ k("f103"))) ^ (1 / k("f102"))), 0)
            End If

            If hApt > APT Then
                v = a - 1
                Exit For
            End If

        Next

        If v < 50 Then
            Return 0
        Else
            Return v
        End If

    End Function

    ''' <summary>
    ''' The key is TIPO, H, L, AIRE, TECHO, COMPUERTA and a whole VK. The result is Nothing unless
    ''' exactly one coefficient row matches. In that case rC("f198") throws, and calculo passes
    ''' the exception on.
    ''' </summary>
    Function buscaCoe(linACT As DataRow) As DataRow

        ' VK here is the whole value that calculo put into the row, so a fractional VK never
        ' reaches this filter. COMPUERTA is converted to Integer and compared as a number, while
        ' AIRE and TECHO are quoted as strings.
        Dim wHASL As String = "TIPO ='PA' AND " &
                                    "H =" & linACT("H") & " AND " &
                                    "L =" & linACT("L") & " AND " &
                                    "AIRE='" & linACT("AIRE") & "'" & " AND " &
                                    "TECHO ='" & linACT("TECHO") & "'" & " AND " &
                                    "COMPUERTA=" & CType(linACT("COMPUERTA"), Integer) & " AND " &
                                    "VK=" & linACT("VK")

        Dim gl As DataRow()

        gl = Coef.Tables(1).Select(wHASL)

        If gl.Length = 1 Then
            buscaCoe = gl(0)
        Else
            buscaCoe = Nothing
        End If

    End Function

    ''' <summary>
    ''' Every range is stored as {lower, upper} in the inherited limit fields. For example, VZU runs
    ''' from 100 to 10000, the same span that VzuLwa and VzuApt search.
    ''' </summary>
    Sub iniLimites()
        Dim vk() As Double = {3, 12}
        VkLim = vk

        Dim vzu() As Integer = {100, 10000}
        VZULim = vzu

        Dim apt() As Integer = {4, 200}
        AptLim = apt

        Dim lwa() As Integer = {15, 65}
        LwaLim = lwa

        Dim X() As Double = {1, 20}
        XLim = X

        Dim Y() As Double = {0.5, 5}
        YLim = Y

        Dim vMax() As Double = {0.1, 1.5}
        VmaxLim = vMax

        Dim Ath() As Double = {4, 30}
        AthLim = Ath

        Dim Atk() As Double = {4, 30}
        AtkLim = Atk

        Dim Xkr() As Double = {1, 10}
        XkrLim = Xkr

        Dim YH() As Double = {1, 10}
        YhLim = YH

        Dim I() As Double = {2.5, 30}
        ILim = I

        Dim TV() As Double = {0.04, 0.7}
        TvLim = TV

    End Sub

    ''' <summary>
    ''' These ten string columns mirror the ten parts of _xCodigo and must exist before nuevalinea
    ''' fills them.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xPerfil", GetType(String))
        dtModelos.Columns.Add("xLamas", GetType(String))
        dtModelos.Columns.Add("xDistancia", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xAltura", GetType(String))
        dtModelos.Columns.Add("xLinea", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xMarco", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Joins the ten parts with hyphens, padding the length to five digits and the height to three:
    ''' L = 600 and H = 75 give 00600 and 075. Descripcion splits on the same hyphen and reads the
    ''' parts by position, so the order here and there must match.
    ''' </summary>
    Protected Function CreaCodigo(l As DataRow) As String

        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                             l("xTipo"), ' 1
                             l("xPerfil"), ' 2
                             l("xLamas"), ' 3
                             l("xDistancia"), ' 4
                             l("xLongitud").ToString.Trim.PadLeft(5, "0"), ' 5
                             l("xAltura").ToString.Trim.PadLeft(3, "0"), ' 6
                             l("xLinea"), ' 7
                             l("xBarniz"), ' 8
                             l("xMontaje"), ' 9
                             l("xMarco")) '10
    End Function

    ''' <summary>
    ''' The air text is always shown. The ceiling text appears only when AIRE is Z, which is also
    ''' the default for an empty air type. The damper text appears only for a nonzero COMPUERTA,
    ''' with [DRS] replaced by its value.
    ''' </summary>
    Protected Function TextoDC(ByVal l As DataRow) As String
        Return String.Format("{0} {1} {2}",
                             oTxt("DC_AIRE", l("AIRE")), ' 1
                             If(l("AIRE") = "Z", "| " & oTxt("DC_TECHO", l("TECHO")), ""), ' 2
                             If(CInt(l("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", l("COMPUERTA")), "")) ' 3
    End Function

    ''' <summary>
    ''' Expects the code format from CreaCodigo. The fifth and sixth parts go through CInt, so 00600
    ''' becomes 600 before it replaces [L], and a non-numeric length or height throws.
    ''' </summary>
    Overrides Function Descripcion(ByVal codigo As String) As String
        Dim part = codigo.Split(New Char() {"-"c})
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}",
        oTxt("TIPO", part(0)), 'T
        oTxt("PERFIL", part(1)), 'P
        oTxt("LAMAS", part(2)), 'L
        oTxt("DISTANCIA", part(3)), 'D
        oTxt("LONGITUD", "--").Replace("[L]", CInt(part(4))), 'LO
        oTxt("ALTURA", "--").Replace("[H]", CInt(part(5))), 'AL
        oTxt("LINEA", part(6)), 'LR
        oTxt("BARNIZ", part(7)), 'b
        oTxt("MONTAJE", part(8)), 'M
        oTxt("MARCO", part(9))) 'MA
    End Function
End Class
End Namespace
