' Builds candidate DSX model rows in dtModelos from the current inputs (the inherited mi* fields
' and _xCodigo), then fills in the performance values the user left blank. The constructor loads
' the MOD and COE datasets and sets the limit arrays. misModelos then runs adaptaTable, creaPatron
' and llenaTIPOs in that order. For each pattern row, unDSX seeds a row with nuevalinea, finds its
' coefficients with buscaCoe and solves it with calculoDSX. If lineaValidaLineal accepts the row,
' unDSX gives it a dash-separated code, a description and a DC text, adds it to dtModelos and
' passes it to RowToObject.
Imports ZenlaTo.Difusores.datos
Namespace Difusores
Public Class clsDSX
    Inherits clsBaseDif
    Implements IDSX

#Region "Variables"
    ''' <summary>
    ''' Coefficient dataset loaded with the "COE" key. buscaCoe searches its second table
    ''' (Tables(1)) for the one row that matches a candidate.
    ''' </summary>
    Protected Coef As New DataSet
    ''' <summary>
    ''' Pattern rows chosen by creaPatron for the current air, lamas and slot inputs. It is rebuilt
    ''' on every misModelos call and read only by llenaTIPOs.
    ''' </summary>
    Protected dtPatron As DataTable
    Protected listDSX As New List(Of objDifusor)
#End Region

#Region "new"
    ''' <summary>
    ''' SLdata must be created before either sacaDatos call. iniLimites must run before any
    ''' validation, because lineaValidaLineal reads the limit arrays it sets.
    ''' </summary>
    Sub New()
        SLdata = New clsSacaDatosDifusores("DSX")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
    End Sub
#End Region

#Region "protected"
    ''' <summary>
    ''' The order matters. adaptaTable adds the x* columns that nuevalinea writes, and creaPatron
    ''' fills the dtPatron that llenaTIPOs iterates. Columns.Add throws if dtModelos already holds
    ''' these column names.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub
    ''' <summary>
    ''' Only the four declared columns are kept from the source rows. Everything else for a
    ''' candidate comes from the current inputs in nuevalinea.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))
        dtPatron.AcceptChanges()

        ' When miRanura is 0, every slot count up to 4 is a candidate; otherwise only the exact
        ' count is. Example: air "I", lamas "V" and miRanura 0 give "TIPO = 'DSX' AND AIRE = 'I'
        ' AND LAMAS = 'V' AND RANURAS <= 4 ".
        Dim filtro As String = _
            String.Format("TIPO = 'DSX' AND AIRE = '{0}' AND LAMAS = '{1}' {2}", _
                          miAire, miLama, If(miRanura <> 0, String.Format("AND RANURAS = {0} ", miRanura), "AND RANURAS <= 4 "))
        ' Patterns come from the second table of the MOD dataset. No matches leave dtPatron empty,
        ' so no models are produced.
        Dim filas() As DataRow = Difusores.Tables(1).Select(filtro)

        For Each linea As DataRow In filas
            dtPatron.ImportRow(linea)
        Next

    End Sub

    ''' <summary>
    ''' miConteo restarts at 0 and ends as the number of pattern rows that passed validation.
    ''' </summary>
    Sub llenaTIPOs()
        miConteo = 0
        For Each unaLIN As DataRow In dtPatron.Rows
            unDSX(unaLIN)
        Next
    End Sub
    ''' <summary>
    ''' Builds, solves and validates one candidate row. The row is added to dtModelos only if it
    ''' passes. xEjecucion is overwritten with the slot count, replacing the segment taken from
    ''' _xCodigo, so the code reflects the candidate's slots.
    ''' </summary>
    Private Sub unDSX(ByVal linea As DataRow)

        Dim unaFila As DataRow = nuevalinea(dtModelos)
        unaFila("TIPO") = linea("TIPO")
        unaFila("AIRE") = linea("AIRE")
        unaFila("LAMAS") = linea("LAMAS")
        unaFila("RANURAS") = linea("RANURAS")
        unaFila("xEjecucion") = linea("RANURAS")
        ' If there is not exactly one coefficient row, nothing is computed. The row is then
        ' validated with only the values the user entered.
        Dim coe As DataRow = buscaCoe(unaFila)
        If coe IsNot Nothing Then
            ' calculoDSX fills only fields that are still 0. Repeating it lets values found late
            ' in one pass, such as VZU from YH or XKR, feed the LWA and APT equations on the next
            ' pass.
            For rango As Integer = 1 To 4
                calculoDSX(unaFila, coe)
            Next
        End If

        'Validacion
        If lineaValidaLineal(unaFila) Then
            ' The code is assembled only after validation. Descripcion and the description text
            ' both depend on this code string.
            unaFila("CODIGO") = CreaCodigo(unaFila)
            unaFila("TEXTO") = Descripcion(unaFila("CODIGO"))

            unaFila("DC_TEXTO") = SacaTextoDC(unaFila)

            ' This is the only place a candidate is added to the table, so miConteo and dtModelos
            ' stay in step.
            dtModelos.Rows.Add(unaFila)
            miConteo += 1
            RowToObject(unaFila)

        End If

    End Sub


    ''' <summary>
    ''' Seeds a row with the user's current values, where 0 means unknown. When miAire is empty,
    ''' AIRE becomes "Z".
    ''' </summary>
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim linea As DataRow = addLin(dtModelos)

        linea("TIPO") = ""
        linea("AIRE") = If(miAire = "", "Z", miAire)
        linea("L") = miLargo
        linea("COMPUERTA") = miCompuerta
        linea("LAMAS") = ""
        linea("RANURAS") = 0
        linea("SAK") = ""

        linea("VZU") = miVzu
        linea("LWA") = miLwa
        linea("APT") = miAPT
        linea("X") = miX
        linea("Y") = miY
        linea("VMAX") = miVMAX
        linea("ATOH") = miATOH
        linea("ATOK") = miATOK
        linea("XKR") = miXKR
        linea("YH") = miYH
        linea("I") = miI
        linea("TV") = miTV
        linea("PRECIO") = 0
        linea("PG") = ""


        ' _xCodigo must split into at least 12 "-" segments, or the indexing below throws.
        ' CreaCodigo rejoins them in the same order.
        Dim arrayCod As String() = _xCodigo.Split("-")
        'TIPO, EJECUCION, AIRE, MARCOPERFIL, MARCOSUPERFICIE, LAMASCOLOR, LAMASPOSICION, EJECUCIONTIPO, LONGITUD, MONTAJE, PIEZAEXTREMO, PIEZACIEGA
        linea("xTipo") = arrayCod(0)
        linea("xEjecucion") = arrayCod(1)
        linea("xAire") = arrayCod(2)
        linea("xMarcoPerfil") = arrayCod(3)
        linea("xMarcoSuperficie") = arrayCod(4)
        linea("xLamasColor") = arrayCod(5)
        linea("xLamasPosicion") = arrayCod(6)
        linea("xEjecucionTipo") = arrayCod(7)
        linea("xLongitud") = arrayCod(8)
        linea("xMontaje") = arrayCod(9)
        linea("xPiezaExtremo") = arrayCod(10)
        linea("xPiezaCiega") = arrayCod(11)
        Return linea
    End Function
    ''' <summary>
    ''' Solves for missing values: each equation writes a field only when it is 0 and its inputs are
    ''' nonzero. Corrections for L=1000 and 2 slots: corLWA=round(1000/1000,2)*round(1/2,2)=0.5 and
    ''' corVZU=1*2=2, so formulas see VZU per slot per metre. xaa adds about 4.32*ln(L/1000) to LWA:
    ''' L=1000 gives CInt(0.0115)=0, and L=2000 gives CInt(3.009)=3.
    ''' </summary>
    Public Sub calculoDSX(ByRef la As DataRow, ByVal coe As DataRow)

        Dim corLWA As Double = CDbl(Math.Round(1000 / la("L"), 2))
        Dim corVZU As Double = CDbl(Math.Round(la("L") / 1000, 2))
        Dim corEJE As Double = CDbl(Math.Round(1 / la("RANURAS"), 2))
        Dim corEJE2 As Double = CDbl(Math.Round(la("RANURAS"), 2))
        Dim xaa As Integer = CInt(0.0115 + (4.3245 * Math.Log(la("L") / 1000)))
        corLWA = corLWA * corEJE
        corVZU = corVZU * corEJE2


        ' Inverts LWA = f101 + f102*ln(VZU*corLWA) + xaa. Multiplying by corVZU undoes corLWA,
        ' since the two are reciprocal apart from rounding.
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Exp(((la("LWA") - xaa) - coe("f101")) / coe("f102")) * corVZU, 0)
        End If
        ' Inverts APT = f105*(VZU*corLWA)^f106 for VZU.
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo((la("APT") / coe("f105")) ^ (1 / coe("f106")) * corVZU, 0)
        End If

        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(coe("f101") + coe("f102") * Math.Log(la("VZU") * corLWA) + xaa, 0)
        End If
        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(coe("f105") * (la("VZU") * corLWA) ^ coe("f106"), 0)
        End If

        ' This direct APT and LWA pair (f103, f104) covers the case where VZU could not be
        ' obtained from either.
        If la("APT") = 0 And la("LWA") <> 0 Then
            la("APT") = calGen.miRedondeo(Math.Exp(((la("LWA") - xaa) - coe("f103")) / coe("f104")), 0)
        End If
        If la("LWA") = 0 And la("APT") <> 0 Then
            la("LWA") = calGen.miRedondeo(coe("f103") + coe("f104") * Math.Log(la("APT")) + xaa, 0)
        End If

        ' For AIRE "A", none of the throw, height, flow or velocity equations run. buscaCoe also
        ' ignores LAMAS for this air type.
        If la("AIRE") <> "A" Then

            Select Case la("LAMAS").ToString
                Case "V"
                    ' For V lamas: YH = f301*(VZU*corLWA)^f302*ATOH^f303. Each block rearranges
                    ' this to solve for the one unknown among VZU, YH and ATOH.
                    If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then
                        la("VZU") = calGen.miRedondeo(((la("YH") / (coe("f301") * la("ATOH") ^ coe("f303"))) ^ (1 / coe("f302"))) * corVZU, 0)
                    End If
                    If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then
                        la("YH") = calGen.miRedondeo(coe("f301") * (la("VZU") * corLWA) ^ (coe("f302")) * (la("ATOH") ^ coe("f303")), 1)
                    End If
                    If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                        la("ATOH") = calGen.miRedondeo(((la("YH") / (coe("f301") * (la("VZU") * corLWA) ^ coe("f302"))) ^ (1 / coe("f303"))), 1)

                    End If


                ' For L, R and B lamas: XKR = f201*(VZU*corLWA)^f202*ATOK^f203*f204, solved the
                ' same way for whichever of the three is missing.
                Case "L", "R", "B"

                    If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                        la("VZU") = calGen.miRedondeo((((la("XKR") / coe("f204")) / (coe("f201") * (la("ATOK") ^ coe("f203")))) ^ (1 / coe("f202"))) * corVZU, 0)
                    End If
                    If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        la("XKR") = calGen.miRedondeo(coe("f201") * ((la("VZU") * corLWA) ^ coe("f202")) * (la("ATOK") ^ coe("f203")) * coe("f204"), 1)
                    End If
                    If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                        la("ATOK") = calGen.miRedondeo((((la("XKR") / coe("f204")) / (coe("f201") * ((la("VZU") * corLWA) ^ coe("f202")))) ^ (1 / coe("f203"))), 1)
                    End If

                    'Ecu Rev 2009 Altura de proyeccion
                    If la("TV") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        ' TV = f401*(X+Y)^f402. Solving for X or Y recovers the sum X+Y and
                        ' subtracts the known term.
                        la("TV") = calGen.miRedondeo(coe("f401") * (la("X") + la("Y")) ^ coe("F402"), 2)
                    End If
                    If la("X") = 0 And la("Y") <> 0 And la("TV") <> 0 Then
                        la("X") = calGen.miRedondeo((la("TV") / coe("f401")) ^ (1 / coe("f402")) - la("Y"), 2)
                    End If
                    If la("Y") = 0 And la("X") <> 0 And la("TV") <> 0 Then
                        la("Y") = calGen.miRedondeo((la("TV") / coe("f401")) ^ (1 / coe("f402")) - la("X"), 2)
                    End If

                    'Ecu Rev 2009 Metros cúbicos por hora
                    If la("I") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        ' I = f403*(X+Y)^f404, inverted like TV, so X or Y can come from either
                        ' flow or TV.
                        la("I") = calGen.miRedondeo((coe("f403") * (la("X") + la("Y")) ^ coe("f404")), 1)

                    End If
                    If la("X") = 0 And la("I") <> 0 And la("Y") <> 0 Then
                        la("X") = calGen.miRedondeo((la("I") / coe("f403")) ^ (1 / coe("f404")) - la("Y"), 2)
                    End If
                    If la("Y") = 0 And la("X") <> 0 And la("I") <> 0 Then
                        la("Y") = calGen.miRedondeo((la("I") / coe("f403")) ^ (1 / coe("f404")) - la("X"), 2)
                    End If

                    'Ecu Rev 2009 Velocidad máxima
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 And la("Y") <> 0 Then

                        ' VMAX = F701*f604*p2^f606*(VZU*corLWA)^f605, where p2 depends on X and Y.
                        ' That is why both X and Y must be known.
                        la("VZU") = calGen.miRedondeo(((la("VMAX") / coe("F701") / (coe("f604") * p2(la, coe) ^ coe("f606"))) ^ (1 / coe("f605"))) * corVZU, 0)


                    End If
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                        la("VMAX") = calGen.miRedondeo(coe("f604") * (p2(la, coe) ^ coe("f606")) * (la("VZU") * corLWA) ^ coe("f605") * coe("F701"), 2)
                    End If
                    '-------
                    If la("Y") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        ' Y cannot be isolated, so yy is the target polynomial value. p1 brackets
                        ' yy between two of the candidate Y values, and the result is interpolated
                        ' between them.
                        Dim LOGVH As Double = Math.Log((la("VMAX") / coe("F701") / (coe("f604") * (la("VZU") * corLWA) ^ coe("f605"))) ^ (1 / coe("f606")))
                        Dim supera As Double = coe("f602") * Math.Log(la("X")) + coe("f601")
                        Dim yy As Double = -((coe("f602") * LOGVH + coe("f601")) - supera) * Math.Tan(coe("f603") * Math.PI / 180)

                        Dim incognito As Double(,) = p1(yy, coe, la, corLWA)
                        If incognito Is Nothing Then
                            ' With no bracket, Y becomes 99999999. This is above YLim(1)=2, so
                            ' lineaValidaLineal rejects the row.
                            la("Y") = 99999999
                        Else
                            ' incognito(0,*) holds the lower bracket's (Y, value) pair and
                            ' incognito(1,*) the upper one. Both pairs go to interpolar along with
                            ' yy.
                            la("Y") = calGen.miRedondeo((calGen.interpolar(yy, incognito(1, 1), incognito(0, 1), incognito(1, 0), incognito(0, 0), 2)), 2)
                        End If

                    End If
                    '--------
                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("Y") <> 0 Then
                        Dim LOGVH As Double = Math.Log((la("VMAX") / coe("F701") / (coe("f604") * (la("VZU") * corLWA) ^ coe("f605"))) ^ (1 / coe("f606")))
                        Dim supera As Double = coe("f602") * LOGVH + coe("f601")
                        ' ppp111 evaluates the polynomial at the row's current Y. When it returns
                        ' 0, yy is 0 and the exponent reduces to LOGVH, so X=exp(LOGVH).
                        Dim yy As Double = (ppp111(la, coe, corLWA) / Math.Tan(coe("f603") * Math.PI / 180)) * (-1)

                        la("X") = calGen.miRedondeo(Math.Exp(((supera - yy) - coe("f601")) / coe("f602")), 2)
                    End If

            End Select
        End If

    End Sub
    ''' <summary>
    ''' Accepts only a unique match: zero or several matching rows return Nothing. Example filter:
    ''' "TIPO ='DSX' AND AIRE ='I' AND COMPUERTA =0 AND RANURAS=2  AND LAMAS ='V'".
    ''' </summary>
    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim flt As String

        flt = String.Format("TIPO ='DSX' AND AIRE ='{0}' AND COMPUERTA ={1} AND RANURAS={2} {3}",
                            {linACT("AIRE"), linACT("COMPUERTA"), linACT("RANURAS"),
                             If(linACT("AIRE") = "A", "", " AND LAMAS ='" & linACT("LAMAS") & "'")})
        Dim lineas() As DataRow = Coef.Tables(1).Select(flt)
        Dim retorno As DataRow
        If lineas.Length = 1 Then
            retorno = lineas(0)
        Else
            retorno = Nothing
        End If
        Return retorno
    End Function
    ''' <summary>
    ''' Range is 25 to 1200 per metre of L. L=1000 gives {25, 1200}, and L=1500 gives {38, 1800},
    ''' because the Double 37.5 converts to the even Integer 38. The result is also stored in
    ''' VZULim.
    ''' </summary>
    Public ReadOnly Property VZULimDsx(ByVal L As Integer) As Integer() Implements IDSX.VZULimDsx
        Get
            Dim retorno As Integer() = {L * 25 / 1000, L * 1200 / 1000}
            VZULim = retorno
            Return retorno
        End Get
    End Property

    ''' <summary>
    ''' Each array is {minimum, maximum} for one field, read by lineaValidaLineal. VZU is checked
    ''' against its own per-row range there.
    ''' </summary>
    Public Sub iniLimites()

        Dim Apt As Integer() = {0, 400}
        Dim Lwa As Integer() = {0, 65}
        Dim X As Double() = {0.5, 10}
        Dim Y As Double() = {0.5, 2}
        Dim Vmax As Double() = {0.1, 1}
        Dim Ath As Double() = {4, 15}
        Dim AtK As Double() = {4, 12}
        Dim Xkr As Double() = {1.5, 14}
        Dim Yh As Double() = {1, 5}
        Dim I As Double() = {2, 50}
        Dim Tv As Double() = {0.02, 0.5}

        AptLim = Apt
        LwaLim = Lwa
        XLim = X
        YLim = Y
        VmaxLim = Vmax
        AthLim = Ath
        AtkLim = AtK
        XkrLim = Xkr
        YhLim = Yh
        ILim = I
        TvLim = Tv


    End Sub

    ''' <summary>
    ''' Small positive APT and LWA are first raised to 10 and 15. Checks then run in order, and the
    ''' first failure returns False. And binds tighter than Or, so in most checks the nonzero test
    ''' guards only the lower bound. A zero value never exceeds a positive maximum anyway.
    ''' </summary>
    Function lineaValidaLineal(ByVal linACT As DataRow) As Boolean

        If CDbl(linACT("APT")) > 0 And CDbl(linACT("APT")) < 10 Then linACT("APT") = 10
        If CDbl(linACT("LWA")) > 0 And CDbl(linACT("LWA")) < 15 Then linACT("LWA") = 15
        ' VZU range scales with length and slots: L=1000 and 2 slots give {50, 600}.
        Dim limVZU As Integer() = {CInt(Math.Round(25 * linACT("L") * linACT("RANURAS") / 1000)), CInt(Math.Round(300 * linACT("L") * linACT("RANURAS") / 1000))}
        If linACT("VZU") <> 0 AndAlso linACT("VZU") < limVZU(0) Or linACT("VZU") > limVZU(1) Then
            lineaValidaLineal = False
        ElseIf (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0) Or linACT("APT") > AptLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0) Or linACT("LWA") > LwaLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1))) Then
            lineaValidaLineal = False
        ElseIf linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0) Or linACT("Y") > YLim(1) Then
            lineaValidaLineal = False
        ElseIf (linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1))) Then
            lineaValidaLineal = False
        ElseIf (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0) Or linACT("ATOH") > AthLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0) Or linACT("ATOK") > AtkLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0) Or linACT("XKR") > XkrLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0) Or linACT("YH") > YhLim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("I") <> 0 AndAlso linACT("I") < ILim(0) Or linACT("I") > ILim(1)) Then
            lineaValidaLineal = False
        ElseIf (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0) Or linACT("TV") > TvLim(1)) Then
            lineaValidaLineal = False

        Else
            'Cambiar los valores -1000000 por 0
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("YH") = -1000000 Then linACT("YH") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0
            ' VMIT is half of VMAX when VMAX is positive, otherwise 0. For example, VMAX 0.4 gives
            ' 0.2.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)
            lineaValidaLineal = True
        End If

    End Function

    ''' <summary>
    ''' Adds the string columns that nuevalinea fills from the _xCodigo segments and that CreaCodigo
    ''' reads.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xMarcoPerfil", GetType(String))
        dtModelos.Columns.Add("xMarcoSuperficie", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xLamasPosicion", GetType(String))
        dtModelos.Columns.Add("xEjecucionTipo", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xPiezaExtremo", GetType(String))
        dtModelos.Columns.Add("xPerfilAdicional", GetType(String))
        dtModelos.Columns.Add("xPiezaCiega", GetType(String))
        dtModelos.Columns.Add("xCompuerta", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Joins 12 segments in the order nuevalinea split them from _xCodigo, so Descripcion can split
    ''' the code again by position.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        Dim cod As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                          {l("xTipo"), l("xEjecucion"), l("xAire"), l("xMarcoPerfil"),
                                           l("xMarcoSuperficie"), l("xLamasColor"),
                                           l("xLamasPosicion"), l("xEjecucionTipo"), l("xLongitud"),
                                           l("xMontaje"), l("xPiezaExtremo"), l("xPiezaCiega")})
        Return cod
    End Function

    ''' <summary>
    ''' Each segment is looked up under its own category. LONGITUD is looked up with key "--", and
    ''' its "[L]" placeholder is replaced by segment 8 as an integer, so that segment must be
    ''' numeric.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String
        Dim dcArr As String() = codigo.Split("-")

        Dim d As String = _
           String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                         {busTexto("TIPO", dcArr(0)), busTexto("EJECUCION", dcArr(1)), busTexto("AIRE", dcArr(2)),
                          busTexto("MARCOPERFIL", dcArr(3)), busTexto("MARCOSUPERFICIE", dcArr(4)), busTexto("LAMASCOLOR", dcArr(5)),
                          busTexto("LAMASPOSICION", dcArr(6)), busTexto("EJECUCIONTIPO", dcArr(7)), busTexto("LONGITUD", "--").Replace("[L]", CInt(dcArr(8))),
                          busTexto("MONTAJE", dcArr(9)), busTexto("PIEZAEXTREMO", dcArr(10)), busTexto("PIEZACIEGA", dcArr(11))})
        Return d

    End Function
    ''' <summary>
    ''' Text for the row's COMPUERTA value, looked up under DC_COMPUERTA.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim td As String = String.Format("{0}", busTexto("DC_COMPUERTA", CStr(l("COMPUERTA"))))
        Return td

    End Function
#End Region

#Region "Funciones Extras"
    ''' <summary>
    ''' Evaluates pp11 at Y = 0.5, 1, 1.5 and 2. It keeps the largest value that does not exceed
    ''' elCalcu (row 0) and the smallest that is not below it (row 1). Example: a target of 3 with
    ''' values 1, 2.5, 4 and 5 gives (1, 2.5) and (1.5, 4). If either bracket keeps its ±99999 start
    ''' value, it returns Nothing.
    ''' </summary>
    Function p1(ByVal elCalcu As Double, ByVal coe As DataRow, ByVal la As DataRow, ByVal CorVzu As Double) As Double(,)
        Dim cc As Double(,) = {{-9, -99999}, {9, 99999}}
        Dim cj As Double() = {0.5, 1, 1.5, 2}
        For Each ci As Double In cj
            Dim resa As Double = pp11(ci, coe, la, CorVzu)
            If elCalcu >= resa AndAlso cc(0, 1) < resa Then
                cc(0, 0) = ci
                cc(0, 1) = resa
            End If
            If elCalcu <= resa AndAlso cc(1, 1) > resa Then
                cc(1, 0) = ci
                cc(1, 1) = resa
            End If

        Next
        If cc(0, 1) = -99999 Or cc(1, 1) = 99999 Then
            p1 = Nothing
        Else
            p1 = cc
        End If

    End Function
    ''' <summary>
    ''' Coefficient set 1 is chosen by the candidate y and the label TIPO&amp;LAMAS, for example
    ''' "DSXL". The degree-6 polynomial is evaluated at XX = f602*ln(VZUS)+f601, where VZUS is the
    ''' VMAX equation solved for its p2 term.
    ''' </summary>
    Function pp11(ByVal y As Double, ByVal coe As DataRow, ByVal la As DataRow, ByVal CorVzu As Double) As Double
        Dim unCoe As DataRow = difPol.sacaCoeP(y, 1, la("TIPO").ToString.Trim & la("LAMAS").ToString.Trim)
        Dim VZUS As Double = (la("VMAX") / coe("F701") / (coe("f604") * (la("VZU") * CorVzu) ^ coe("f605"))) ^ (1 / coe("f606"))
        Dim XX As Double = coe("f602") * Math.Log(VZUS) + coe("f601")
        Return unCoe("f06") * XX ^ 6 + unCoe("f05") * XX ^ 5 + unCoe("f04") * XX ^ 4 + unCoe("f03") * XX ^ 3 + unCoe("f02") * XX ^ 2 _
                      + unCoe("f01") * XX + unCoe("f00")
    End Function
    ''' <summary>
    ''' Same polynomial as pp11, but at the row's current Y. It returns 0 when sacaCoeP finds no
    ''' coefficients.
    ''' </summary>
    Function ppp111(ByVal la As DataRow, ByVal coe As DataRow, ByVal CorVzu As Double) As Double
        Dim etiquet As String = la("TIPO").ToString.Trim & la("LAMAS").ToString.Trim
        Dim unCoe As DataRow = difPol.sacaCoeP(la("Y"), 1, etiquet)
        If unCoe Is Nothing Then
            Return 0
        Else
            Dim VZUS As Double = (la("VMAX") / coe("F701") / (coe("f604") * (la("VZU") * CorVzu) ^ coe("f605"))) ^ (1 / coe("f606"))
            Dim XX As Double = coe("f602") * Math.Log(VZUS) + coe("f601")
            Return unCoe("f06") * XX ^ 6 + unCoe("f05") * XX ^ 5 + unCoe("f04") * XX ^ 4 + unCoe("f03") * XX ^ 3 + unCoe("f02") * XX ^ 2 _
                                  + unCoe("f01") * XX + unCoe("f00")
        End If
    End Function
    ''' <summary>
    ''' Polynomial in X with coefficient set 2 chosen by Y. When it returns 0 and f606 is positive,
    ''' the VMAX equation yields 0, so VMAX stays unknown.
    ''' </summary>
    Function p2(ByVal la As DataRow, ByVal coe As DataRow) As Double
        Dim etiquet As String = la("TIPO").ToString.Trim & la("LAMAS").ToString.Trim
        Dim unCoe As DataRow = difPol.sacaCoeP(la("Y"), 2, etiquet)
        If unCoe Is Nothing Then
            Return 0
        Else
            p2 = unCoe("f06") * la("X") ^ 6 + unCoe("f05") * la("X") ^ 5 + unCoe("f04") * la("X") ^ 4 + unCoe("f03") * la("X") ^ 3 _
                            + unCoe("f02") * la("X") ^ 2 + unCoe("f01") * la("X") + unCoe("f00")
        End If
    End Function
#End Region
End Class
End Namespace
