' Builds WDA model rows for one selection. The constructor loads the model and coefficient data,
' and misModelos then adds the code-part columns, filters pattern rows by NW and DS, and turns
' each pattern into a candidate row of dtModelos. For each pattern, unWDA seeds a row from the
' current selection fields and looks up exactly one coefficient row. It then solves the
' performance equations repeatedly, where a zero value means unknown. Rows accepted by lineaValida
' get their code, description and DC text, and each one is counted in miConteo.
Imports ZenlaTo.Difusores.clsBaseDif
Namespace Difusores
Public Class newWDA : Inherits clsBaseDif : Implements IWDA
    ''' <summary>
    ''' Pattern rows chosen by creaPatron; only the TIPO, NW and DS values are kept, and llenaTIPOs
    ''' makes one candidate row from each entry.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient data loaded with key "COE"; buscaCoe reads only its second table (index 1).
    ''' </summary>
    Protected Coef As New DataSet

    Public Sub New()
        SLdata = New datos.clsSacaDatosDifusores("WDA")
        ' creaPatron reads Difusores.Tables(1) and buscaCoe reads Coef.Tables(1), so both loaded
        ' data sets need at least two tables.
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        ' unWDA raises this once for each row it adds to dtModelos.
        miConteo = 0
    End Sub

    'sustituido
    Public Overrides Sub misModelos()
        ' Order matters: nuevalinea writes the x-part columns that adaptaTable adds, and
        ' llenaTIPOs walks the dtPatron that creaPatron builds. A second call on the same
        ' dtModelos makes Columns.Add throw on the duplicate column names.
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        '############### creo tabla para los patrones de los tipos ######################
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("DS", GetType(Integer))
        dtPatron.AcceptChanges()
        '############### Solo localizo los NW a calcular ###########################
        Dim Cnul As String = ""
        ' Builds the NW part of the filter. Any miNW other than 399 selects that exact NW. With
        ' 399, a miTIPO of "WDA-R", a miDS other than "0"/"-", or a miRS of "SI" limits NW to
        ' 52..399. Otherwise NW < 400 is used, e.g. miNW=399, miTIPO="WDA", miDS="0", miRS=""
        ' gives " AND NW < 400".
        If Not miNW.Equals(399) Then
            Cnul = " AND NW = " & miNW
        ElseIf miTIPO.Equals("WDA-R") Then
            Cnul = " AND (NW > 51 And NW < 400)"
        ElseIf Not (miDS.Equals("0") Or miDS.Equals("-")) Then
            Cnul = " AND (NW > 51 And NW < 400)"
        ElseIf miRS.Equals("SI") Then
            Cnul = " AND (NW > 51 And NW < 400)"
        Else
            Cnul = " AND NW < 400"
        End If

        ' The DS clause is dropped when miNW is 400 or miDS is "-". For example, miNW=399 and
        ' miDS="2" give "TIPO = 'WDA'  AND DS =2  AND (NW > 51 And NW < 400)".
        Dim condiciones As String = String.Format("TIPO = 'WDA' {0} {1}", If(miNW = 400 Or miDS = "-", "", " AND DS =" & miDS), Cnul)

        ' ImportRow copies only the values whose column names match dtPatron, so only TIPO, NW and
        ' DS survive from the model table.
        Dim RowsMDL = Difusores.Tables(1).Select(condiciones)
        For Each line In RowsMDL
            dtPatron.ImportRow(line)
        Next
    End Sub

    Public Sub llenaTIPOs()
        For Each linea As DataRow In dtPatron.Rows
            unWDA(linea)
        Next
    End Sub

    Private Sub unWDA(linea As DataRow)
        ' The new row is not in dtModelos yet; it is added further down only if it passes
        ' lineaValida.
        Dim nuevaL As DataRow = nuevalinea(dtModelos)
        nuevaL("NW") = linea("NW")
        nuevaL("DS") = linea("DS")
        ' NW is zero-padded for the code part, e.g. 63 becomes "063", while 400 stays "400".
        nuevaL("xNW") = linea("NW").ToString.Trim.PadLeft(3, "0"c)
        'asigno un valor "Codigo-Caja" pero como debo calcular todos los codigo, creo un proceso que asigna los valores del codigo desde xTIPO-->xDIAMETRO
        nuevaL("xDeflector") = "DS" & linea("DS")
        Dim CoefL As DataRow = buscaCoe(nuevaL)
        ' With no coefficient row, or more than one, the pattern is skipped and nothing is added
        ' or counted.
        If CoefL Is Nothing Then Return
        ' Each pass fills a field only when it is zero and its inputs are known, so a value found
        ' late in a pass feeds earlier equations in the next pass. For example, with only VMAX and
        ' X given (F, non-vertical), VZU is found in pass one, and LWA and APT only in pass two.
        For i As Integer = 1 To 4
            calculoWDA(nuevaL, CoefL)
        Next
        If lineaValida(nuevaL) Then
            ' RS is rewritten only here, after buscaCoe has already filtered on the raw miRS
            ' value.
            nuevaL("RS") = If(miRS = "SI", "RS", "")
            ' A gate value of "0" is blanked, so SacaTextoDC later produces no gate text for it.
            nuevaL("COMPUERTA") = If(nuevaL("COMPUERTA").Equals("0"), "", nuevaL("COMPUERTA"))

            ' The code is built from the same x-parts that Descripcion splits back out, so the
            ' code and TEXTO describe the same row.
            nuevaL("CODIGO") = CreaCodigo(nuevaL)
            nuevaL("TEXTO") = Descripcion(nuevaL("CODIGO"))
            nuevaL("DC_TEXTO") = SacaTextoDC(nuevaL)
            dtModelos.Rows.Add(nuevaL)
            miConteo += 1
            RowToObject(nuevaL)
        End If
    End Sub

    ''' <summary>
    ''' Seeds a row from the selection fields. NW and DS are placeholders that the caller
    ''' overwrites. An empty miAire becomes "Z". _xCodigo must split on "-" into at least 13 parts,
    ''' or the part indexing below throws. The parameter hides the dtModelos field of the same name.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nLinea As DataRow = addLin(dtModelos)
        nLinea("TIPO") = miTIPO
        nLinea("NW") = 0
        nLinea("AIRE") = If(miAire = "", "Z", miAire)
        nLinea("TEMPERATURA") = miTemperatura.ToString.ToUpper
        nLinea("MONTAJE") = miMontaje
        nLinea("COMPUERTA") = miCompuerta
        nLinea("DS") = 0
        nLinea("RS") = miRS
        nLinea("VZU") = miVzu
        nLinea("LWA") = miLwa
        nLinea("APT") = miAPT
        nLinea("X") = miX
        nLinea("Y") = miY
        nLinea("VMAX") = miVMAX
        nLinea("ATOH") = miATOH
        nLinea("ATOK") = miATOK
        nLinea("XKR") = miXKR
        nLinea("YH") = miYH
        nLinea("I") = miI
        nLinea("TV") = miTV
        nLinea("PRECIO") = 0
        nLinea("PG") = ""
        ' The part order here must match CreaCodigo and Descripcion, which rebuild and read the
        ' code by the same positions.
        Dim partes() As String = _xCodigo.Split("-"c)
        nLinea("xTipo") = partes(0)
        nLinea("xEjecucion") = partes(1)
        nLinea("xNW") = partes(2)
        nLinea("xGiro") = partes(3)
        nLinea("xBarniz") = partes(4)
        nLinea("xDeflector") = partes(5)
        nLinea("xReductora") = partes(6)
        nLinea("xProteccion") = partes(7)
        nLinea("xMarco") = partes(8)
        nLinea("xRegulacion") = partes(9)
        nLinea("xServomotor") = partes(10)
        nLinea("xPosicion") = partes(11)
        nLinea("xDiametro") = partes(12)
        'inserto el Codigo-Caja en la tabla con sus partes separadas para su identificacion mas facil
        Return nLinea
    End Function

    ''' <summary>
    ''' Fills zero (unknown) fields from known ones with power-law and log formulas and their
    ''' inverses, rounding VZU, LWA and APT to 0 decimals, VMAX and TV to 2, and the rest to 1. Each
    ''' formula runs only when its target is zero and its inputs are nonzero, so given values are
    ''' never overwritten.
    ''' </summary>
    Public Sub calculoWDA(ByRef la As DataRow, C As DataRow)

        'Vzu----------------------------------------------
        If la("VZU") = 0 And la("LWA") <> 0 Then
            ' Inverse of the LWA formula below: LWA = f108 + f101 + f102·ln(VZU), solved for VZU.
            la("VZU") = miRedondeo(Math.Exp((la("LWA") - C("f101") - C("f108")) / C("f102")), 0)
        End If
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = miRedondeo((la("APT") / (C("f105") * C("f107"))) ^ (1 / C("f106")), 0)

        End If
        '--------------------------Lwa
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = miRedondeo(C("f108") + C("f101") + C("f102") * Math.Log(la("VZU")), 0)
        End If
        If la("APT") = 0 And la("VZU") <> 0 Then
            ' APT = f107·f105·VZU^f106; the VZU block above is its inverse.
            la("APT") = miRedondeo(C("f107") * C("f105") * la("VZU") ^ (C("f106")), 0)
        End If

        ' The VZU/LWA/APT block applies to every NW. The rest applies only below 400 and only for
        ' TEMPERATURA F, C or I; any other value gets nothing more.
        If CInt(la("NW")) < 400 Then
            If la("TEMPERATURA") = "F" Then
                If la("MONTAJE") = "V" Then
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        ' Vertical F relation: VMAX = f201·Y^f203·VZU^f202·(f999·ATOK + f888). The
                        ' next three blocks solve the same equation for VZU, Y and ATOK.
                        la("VMAX") = miRedondeo((C("f201") * la("Y") ^ (C("f203")) * la("VZU") ^ (C("f202"))) * (C("f999") * la("ATOK") + C("f888")), 2)
                    End If
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        la("VZU") = miRedondeo((la("VMAX") / (C("f999") * la("ATOK") + C("f888")) / (C("f201") * la("Y") ^ (C("f203")))) ^ (1 / C("f202")), 0)
                    End If
                    If la("Y") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("ATOK") <> 0 Then
                        la("Y") = miRedondeo((la("VMAX") / (C("f999") * la("ATOK") + C("f888")) / (C("f201") * la("VZU") ^ (C("f202")))) ^ (1 / C("f203")), 1)
                    End If
                    If la("ATOK") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("Y") <> 0 Then
                        la("ATOK") = miRedondeo((la("VMAX") / (C("f201") * la("Y") ^ (C("f203")) * la("VZU") ^ (C("f202"))) - C("f888")) / C("f999"), 1)
                    End If
                    If la("TV") = 0 And la("Y") <> 0 Then
                        la("TV") = miRedondeo((C("f503") * C("f501") * la("Y") ^ (C("F502"))), 2)
                    End If

                    If la("Y") = 0 And la("TV") <> 0 Then
                        la("Y") = miRedondeo((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")), 1)
                    End If
                    If la("I") = 0 And la("Y") <> 0 Then
                        la("I") = miRedondeo((C("f403") * C("f401") * la("Y") ^ (C("F402"))), 1)
                    End If
                    If la("Y") = 0 And la("I") <> 0 Then
                        la("Y") = miRedondeo((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")), 1)
                    End If
                Else
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                        ' Non-vertical F uses X and the extra factor f204: VMAX =
                        ' f204·f201·X^f203·VZU^f202.
                        la("VMAX") = miRedondeo((C("f204") * C("f201") * la("X") ^ (C("f203")) * la("VZU") ^ (C("f202"))), 2)
                    End If
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        la("VZU") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("X") ^ (C("f203")))) ^ (1 / C("f202")), 0)
                    End If
                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                        la("X") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("VZU") ^ (C("f202")))) ^ (1 / C("f203")), 1)
                    End If
                    If la("VZU") = 0 And la("X") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        ' The next four blocks share one log-linear relation, f601·ln VZU + f602 +
                        ' f603·ln ATOK + f604·ln(Y/f607) + f605 + f606·ln X = 0, each solved for
                        ' its missing variable.
                        la("VZU") = miRedondeo(Math.Exp((C("F602") + C("F603") * Math.Log(la("ATOK")) + C("f604") * Math.Log(la("Y") / C("f607")) + C("f605") + C("f606") * Math.Log(la("X"))) / -C("f601")), 0)
                    End If
                    If la("ATOK") = 0 And la("X") <> 0 And la("Y") <> 0 And la("VZU") <> 0 Then
                        la("ATOK") = miRedondeo(Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + C("f604") * Math.Log(la("Y") / C("f607")) + C("f605") + C("F606") * Math.Log(la("X"))) / -C("f603")), 1)
                    End If

                    If la("Y") = 0 And la("X") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        la("Y") = miRedondeo(Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + C("f603") * Math.Log(la("ATOK")) + C("f605") + C("F606") * Math.Log(la("X"))) / -C("f604")) * C("f607"), 1)
                    End If


                    If la("X") = 0 And la("Y") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        la("X") = miRedondeo(Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + C("f603") * Math.Log(la("ATOK")) + C("F605") + C("F604") * Math.Log(la("Y") / C("f607"))) / -C("f606")), 1)
                    End If

                    If la("TV") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        la("TV") = miRedondeo((C("f503") * C("f501") * (la("X") + la("Y") / C("F504")) ^ C("F502")), 2)
                    End If
                    If la("X") = 0 And la("TV") <> 0 And la("Y") <> 0 Then 'esta ecuación solo tiene solución para W < 125
                        la("X") = miRedondeo((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")) - la("Y") / C("f504"), 1)
                    End If

                    If la("Y") = 0 And la("X") <> 0 And la("TV") <> 0 Then 'esta ecuación solo tiene solución para W < 125
                        la("Y") = miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")) - la("X")) * C("F504"), 1)
                    End If

                    If la("I") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        la("I") = miRedondeo((C("f403") * C("f401") * (la("X") + la("Y") / C("F404")) ^ C("F402")), 1)
                    End If
                    If la("X") = 0 And la("I") <> 0 And la("Y") <> 0 Then  'esta ecuación solo tiene solución para W < 125
                        la("X") = miRedondeo((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")) - la("Y") / C("F404"), 1)
                    End If

                    If la("Y") = 0 And la("X") <> 0 And la("I") <> 0 Then  'esta ecuación solo tiene solución para W < 125
                        la("Y") = miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")) - la("X")) * C("F404"), 1)
                    End If

                End If
            ElseIf la("TEMPERATURA") = "C" Then
                If la("MONTAJE") = "V" Then
                    If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then
                        la("YH") = miRedondeo((C("f304") * C("f301") * la("VZU") ^ C("f302") * la("ATOH") ^ C("f303")), 1)
                    End If
                    If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                        la("ATOH") = miRedondeo((la("YH") / (C("f304") * C("f301") * la("VZU") ^ C("f302"))) ^ (1 / C("f303")), 1)
                    End If
                    If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then
                        la("VZU") = miRedondeo((la("YH") / (C("f304") * C("f301") * la("ATOH") ^ C("f303"))) ^ (1 / C("f302")), 0)
                    End If
                    If la("TV") = 0 And la("YH") <> 0 Then
                        la("TV") = miRedondeo((C("f503") * C("f501") * la("YH") ^ (C("F502"))), 2)
                    End If
                    If la("YH") = 0 And la("TV") <> 0 Then
                        la("YH") = miRedondeo((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")), 1)
                    End If
                    If la("I") = 0 And la("YH") <> 0 Then
                        la("I") = miRedondeo((C("f403") * C("f401") * la("YH") ^ (C("F402"))), 1)
                    End If
                    If la("YH") = 0 And la("I") <> 0 Then
                        la("YH") = miRedondeo((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")), 1)
                    End If

                Else
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                        la("VMAX") = miRedondeo((C("f204") * C("f201") * la("X") ^ (C("f203")) * la("VZU") ^ (C("f202"))), 2)
                    End If
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        la("VZU") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("X") ^ (C("f203")))) ^ (1 / C("f202")), 0)
                    End If
                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                        la("X") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("VZU") ^ (C("f202")))) ^ (1 / C("f203")), 1)
                    End If
                    If la("TV") = 0 And la("X") <> 0 Then
                        la("TV") = miRedondeo((C("f503") * C("f501") * la("X") ^ (C("F502"))), 2)
                    End If
                    If la("X") = 0 And la("TV") <> 0 Then
                        la("X") = miRedondeo((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")), 1)
                    End If
                    If la("I") = 0 And la("X") <> 0 Then
                        la("I") = miRedondeo((C("f403") * C("f401") * la("X") ^ (C("F402"))), 1)
                    End If
                    If la("X") = 0 And la("I") <> 0 Then
                        la("X") = miRedondeo((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")), 1)
                    End If
                End If
            ElseIf la("TEMPERATURA") = "I" Then
                'descarga
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    ' For TEMPERATURA "I" the MONTAJE value is not checked; the X-based relations
                    ' apply to every mounting.
                    la("VMAX") = miRedondeo((C("f204") * C("f201") * la("X") ^ (C("f203")) * la("VZU") ^ (C("f202"))), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    la("VZU") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("X") ^ (C("f203")))) ^ (1 / C("f202")), 0)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = miRedondeo((la("VMAX") / (C("f204") * C("f201") * la("VZU") ^ (C("f202")))) ^ (1 / C("f203")), 1)
                End If
                If la("TV") = 0 And la("X") <> 0 Then
                    la("TV") = miRedondeo((C("f503") * C("f501") * la("X") ^ (C("F502"))), 2)
                End If
                If la("X") = 0 And la("TV") <> 0 Then
                    la("X") = miRedondeo((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502")), 1)
                End If
                If la("I") = 0 And la("X") <> 0 Then
                    la("I") = miRedondeo((C("f403") * C("f401") * la("X") ^ (C("F402"))), 1)
                End If
                If la("X") = 0 And la("I") <> 0 Then
                    la("X") = miRedondeo((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")), 1)
                End If

            End If
        End If
    End Sub

    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' NW 51..399 also matches RS and DS, and NW 400 matches COMPUERTA. Other NW values match
        ' on NW alone. For example, NW 63, RS "SI" and DS 2 give "TIPO ='WDA' AND NW=63 AND  RS
        ' ='SI' AND  DS =2".
        Dim miFiltroPC As String = "TIPO ='WDA' AND NW=" & linACT("NW")
        If CInt(linACT("NW")) > 50 And CInt(linACT("NW")) < 400 Then
            miFiltroPC &= " AND  RS ='" & linACT("RS") & "' AND  DS =" & linACT("DS")
        ElseIf CInt(linACT("NW")) = 400 Then
            miFiltroPC &= " AND COMPUERTA=" & linACT("COMPUERTA")
        End If

        Dim Rows = Coef.Tables(1).Select(miFiltroPC)
        Dim LC As DataRow
        ' Only a unique match is accepted; zero or several matches return Nothing.
        If Rows.Length = 1 Then
            LC = Rows(0)
            Return LC
        End If
        Return Nothing
    End Function

    Public Sub iniLimites()
        ' Each limit is a two-element {minimum, maximum} range.
        VZULim = New Integer() {10, 9000}
        AptLim = New Integer() {0, 1500}
        LwaLim = New Integer() {0, 80}
        XLim = New Double() {0.5, 40}
        YLim = New Double() {0.5, 40}

        VmaxLim = New Double() {0.03, 5}
        AthLim = New Double() {1, 30}
        AtkLim = New Double() {1, 30}
        ' Declared with two elements and no values, so both bounds are 0.
        XkrLim = New Double(1) {}
        YhLim = New Double() {1, 50}
        ILim = New Double() {4, 125}
        TvLim = New Double() {0.01, 0.5}
    End Sub

    Private Sub adaptaTable()

        ' Adds the 13 code-part columns that nuevalinea fills and CreaCodigo reads.
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xGiro", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xDeflector", GetType(String))
        dtModelos.Columns.Add("xReductora", GetType(String))
        dtModelos.Columns.Add("xProteccion", GetType(String))
        dtModelos.Columns.Add("xMarco", GetType(String))
        dtModelos.Columns.Add("xRegulacion", GetType(String))
        dtModelos.Columns.Add("xServomotor", GetType(String))
        dtModelos.Columns.Add("xPosicion", GetType(String))
        dtModelos.Columns.Add("xDiametro", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ' Joins the 13 parts with "-" in the order nuevalinea splits them, e.g. with xNW "063" and
        ' xDeflector "DS2" in positions 3 and 6.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", l("xTipo"), l("xEjecucion"),
                l("xNW"), l("xGiro"), l("xBarniz"), l("xDeflector"), l("xReductora"), l("xProteccion"), l("xMarco"),
                l("xRegulacion"), l("xServomotor"), l("xPosicion"), l("xDiametro"))
    End Function

    Public Overrides Function Descripcion(codigo As String) As String Implements IWDA.Descripcion
        Dim part() As String = codigo.Split("-"c)
        ' Looks up text for each code part and joins the texts with " | ". The NW text uses key
        ' "--" with its [NW] placeholder replaced by the number. DIAMETRO looks up "0000"
        ' directly; any other value uses key "XXXX" and puts the real value into [XXXX]. The code
        ' needs at least 13 parts.
        Dim texto As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}",
        busTexto("TIPO", part(0)), busTexto("EJECUCION", part(1)), busTexto("NW", "--").Replace("[NW]", part(2)), busTexto("GIRO", part(3)),
         busTexto("BARNIZ", part(4)), busTexto("DEFLECTOR", part(5)), busTexto("REDUCTORA", part(6)), busTexto("PROTECCION", part(7)),
         busTexto("MARCO", part(8)), busTexto("REGULACION", part(9)), busTexto("SERVOMOTOR", part(10)), busTexto("POSICION", part(11)),
         busTexto("DIAMETRO", If(part(12).Equals("0000"), part(12), "XXXX")).Replace("[XXXX]", part(12)))

        Return texto
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim DC As String = ""
        ' NW 400 rows get gate text only for a non-empty COMPUERTA greater than 0, with [DV]
        ' replaced by that value. A blanked "0" gate yields an empty string.
        If l("NW").Equals(400) Then
            DC = String.Format("{0}", If((Not String.IsNullOrEmpty(l("COMPUERTA")) AndAlso l("COMPUERTA") > 0), busTexto("DC_COMPUERTA", "--").Replace("[DV]", l("COMPUERTA")), ""))
        Else
            ' Other rows combine the use text for TEMPERATURA with the vertical text when MONTAJE
            ' is "V", separated by a space.
            DC = String.Format("{0} {1}", busTexto("DC_USO", l("TEMPERATURA")), If(l("MONTAJE").Equals("V"), busTexto("DC_VERTIKAL", "--"), ""))
        End If

        Return DC

    End Function

End Class
End Namespace
