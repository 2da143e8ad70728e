' Builds DSCXL model rows into the shared dtModelos table from the model and coefficient data
' loaded at construction. misModelos first adds the code-segment columns, then copies the matching
' pattern rows, and for each one fills a new row from the current selection fields, runs
' DSCXLService.calculoDSCXL with a matching coefficient row, and checks the result against the
' limit ranges. Only rows that pass get a code, a description and a DC text, are added to
' dtModelos, counted in miConteo and passed to RowToObject. CreaCodigo and Descripcion use the
' same thirteen dash-separated segments that nuevalinea reads from _xCodigo.
Namespace Difusores
''' <summary>
''' Modelo DSCXL.
''' </summary>
Public Class clsDSCXL
    Inherits clsBaseDif
    Implements Global.ZenlaTo.Difusores.IDSCXL

    Protected DSCXLService As DSCXLservices
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Replaced in the constructor by the "COE" data, whose Tables(1) buscaCoe filters.
    ''' </summary>
    Protected Coef As New DataSet
    Protected listDSCXL As New List(Of objDifusor)


#Region "Nuevo"
    ''' <summary>
    ''' Loads the "MOD" and "COE" datasets once and sets the limit ranges, so these must exist
    ''' before misModelos runs.
    ''' </summary>
    Sub New()
        DSCXLService = New DSCXLservices
        SLdata = New datos.clsSacaDatosDifusores("DSCXL")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable must add the x-columns before nuevalinea writes them, and
    ''' creaPatron must fill dtPatron before llenaTIPOs reads it. Because adaptaTable adds columns
    ''' by name, a second call on the same dtModelos would fail with a duplicate column name.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))
        dtPatron.AcceptChanges()
        ' The filter matches the literal type DSCXL, the current air and lama values, and only
        ' rows with one slot (RANURAS = 1).
        Dim filtro As String = String.Format("TIPO = 'DSCXL' AND AIRE = '{1}' AND LAMAS = '{2}' {3}", miTIPO, miAire, miLama, "AND RANURAS = 1 ")
        Dim colFilas() As DataRow = Difusores.Tables(1).Select(filtro)
        For Each unaFila In colFilas
            dtPatron.ImportRow(unaFila)
        Next
    End Sub
    Private Sub llenaTIPOs()
        ' The count restarts on each run and grows only for rows that pass lineaValidaLineal.
        miConteo = 0
        For Each unaLinea As DataRow In dtPatron.Rows
            unDSCXL(unaLinea)
        Next
    End Sub
    Private Sub unDSCXL(ByVal linea As DataRow)
        Dim lineaNueva As DataRow = nuevalinea(dtModelos)
        lineaNueva("TIPO") = linea("TIPO")
        lineaNueva("LAMAS") = linea("LAMAS")
        lineaNueva("RANURAS") = linea("RANURAS")
        ' Overwrites the xEjecucion segment that nuevalinea took from _xCodigo, so the code
        ' carries the slot count from the pattern row.
        lineaNueva("xEjecucion") = linea("RANURAS")
        ' coe may be Nothing when no single coefficient row matches, and it is passed to the
        ' calculation as is.
        Dim coe As DataRow = buscaCoe(lineaNueva)
        For origenCorretecho As Integer = 1 To 4
            DSCXLService.calculoDSCXL(lineaNueva, coe, False)
        Next

        ' Rows that fail validation are never added to dtModelos, so they get no code or text.
        If lineaValidaLineal(lineaNueva) Then
            lineaNueva("CODIGO") = CreaCodigo(lineaNueva)
            lineaNueva("TEXTO") = Descripcion(lineaNueva("CODIGO"))
            lineaNueva("DC_TEXTO") = SacaTextoDC(lineaNueva)
            dtModelos.Rows.Add(lineaNueva)
            miConteo += 1
            RowToObject(lineaNueva)
        End If
    End Sub
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim unafila As DataRow = addLin(dtModelos)
        unafila.Item("TIPO") = ""
        ' An empty air selection is stored as "Z", and buscaCoe then looks for coefficients with
        ' AIRE = 'Z'.
        unafila.Item("AIRE") = If(miAire = "", "Z", miAire)
        unafila.Item("L") = miLargo
        unafila.Item("COMPUERTA") = miCompuerta
        unafila.Item("LAMAS") = miLama
        unafila.Item("RANURAS") = 0
        unafila.Item("SAK") = miSak
        unafila.Item("VZU") = miVzu
        unafila.Item("LWA") = miLwa
        unafila.Item("APT") = miAPT
        unafila.Item("X") = miX
        unafila.Item("Y") = miY
        unafila.Item("VMAX") = miVMAX
        unafila.Item("ATOK") = miATOK
        unafila.Item("XKR") = miXKR
        unafila.Item("ATOH") = miATOH
        unafila.Item("YH") = miYH
        unafila.Item("I") = miI
        unafila.Item("TV") = miTV
        unafila.Item("PRECIO") = 0
        unafila.Item("PG") = ""

        ' _xCodigo must split into at least thirteen dash-separated parts; indexes 0 to 12 map
        ' onto the x-columns in the same order that CreaCodigo joins them.
        Dim arrCode() As String = _xCodigo.Split("-")
        unafila.Item("xTipo") = arrCode(0)
        unafila.Item("xEjecucion") = arrCode(1)
        unafila.Item("xAire") = arrCode(2)
        unafila.Item("xMarcoPerfil") = arrCode(3)
        unafila.Item("xMarcoSuperficie") = arrCode(4)
        unafila.Item("xLamasColor") = arrCode(5)
        unafila.Item("xLamasPosicion") = arrCode(6)
        unafila.Item("xEjecucionTipo") = arrCode(7)
        unafila.Item("xLongitud") = arrCode(8)
        unafila.Item("xMontaje") = arrCode(9)
        unafila.Item("xEspesorTecho") = arrCode(10)
        unafila.Item("xPiezaExtremo") = arrCode(11)
        unafila.Item("xPiezaCiega") = arrCode(12)

        Return unafila
    End Function
    ''' <summary>
    ''' Returns a row only when exactly one coefficient row matches type, air, damper and plenum
    ''' (the row's SAK value); zero or several matches give Nothing.
    ''' </summary>
    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim filtro As String = String.Format("TIPO ='DSCXL' AND AIRE ='{0}' AND COMPUERTA={1} AND PLENUM = '{2}'", linACT("AIRE"), linACT("COMPUERTA"), linACT("SAK"))
        Dim unCoeficiente() As DataRow = Coef.Tables(1).Select(filtro)
        If unCoeficiente.Length = 1 Then
            Return unCoeficiente(0)
        Else
            Return Nothing
        End If
    End Function
''' <summary>
''' Minimum flow is 100 per 1000 of L with a floor of 10, and maximum is 500 per 1000. For L = 50, 5
''' rounds to 5 and is raised to 10, giving {10, 25}; for L = 2000 it gives {200, 1000}. The pair is
''' also stored in VZULim, which lineaValidaLineal uses when OPCIONES is not empty.
''' </summary>
Public Overloads ReadOnly Property VZULimDSCXL(L As Integer) As Integer() Implements IDSCXL.VZULimDSCXL
    Get
        Dim arrayValor() As Integer = {0, 0}
        Dim Vzumin As Integer = If(CInt(Math.Round((100 * L / 1000))) < 10, 10, CInt(Math.Round((100 * L / 1000))))
        Dim Vzumax As Integer = CInt(Math.Round((500 * L / 1000)))
        arrayValor = New Integer() {Vzumin, Vzumax}

        VZULim = arrayValor
        Return arrayValor
    End Get
End Property
    ''' <summary>
    ''' Each pair is a {minimum, maximum} range that lineaValidaLineal checks; a field value of 0
    ''' skips its check.
    ''' </summary>
    Sub iniLimites()
        AptLim = {0, 100}
        LwaLim = {0, 50}
        XLim = {1, 10}
        YLim = {0, 0}
        VmaxLim = {0.2, 3}
        AthLim = {4, 15}
        AtkLim = {4, 12}
        XkrLim = {2, 10}
        YhLim = {1, 10}
        ILim = {0, 7.2}
        TvLim = {0, 0.4}
    End Sub

    Private Function lineaValidaLineal(ByVal linACT As DataRow) As Boolean
        ' Small nonzero values are raised to a floor before checking, for example APT = 4 becomes
        ' 10 and LWA = 12 becomes 15.
        If linACT("APT") > 0 And linACT("APT") < 10 Then linACT("APT") = 10
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

        ' Without options, the flow range scales with length times slots: L = 1000 with RANURAS =
        ' 1 gives {100, 500}, and with 2 slots it gives {200, 1000}.
        If linACT("OPCIONES") = "" Then
            Dim limVzu() As Integer = {Math.Round((100 * linACT("L") * linACT("RANURAS") / 1000)), Math.Round((500 * linACT("L") * linACT("RANURAS") / 1000))}
            If (linACT("VZU") <> 0) AndAlso (linACT("VZU") < limVzu(0)) Or (linACT("VZU") > limVzu(1)) Then Return False
        Else
            ' Uses the shared VZULim array, which VZULimDSCXL fills.
            If (linACT("VZU") <> 0) AndAlso (linACT("VZU") < VZULim(0)) Or (linACT("VZU") > VZULim(1)) Then Return False
        End If

        If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0) Or linACT("APT") > AptLim(1)) Then
            Return False
        ElseIf (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0) Or linACT("LWA") > LwaLim(1)) Then
            Return False
        ElseIf (linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1))) Then
            Return False
        ElseIf (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0) Or linACT("Y") > YLim(1)) Then
            Return False
        ElseIf (linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1))) Then
            Return False
        ElseIf (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0) Or linACT("ATOK") > AtkLim(1)) Then
            Return False
        ElseIf (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0) Or linACT("XKR") > XkrLim(1)) Then
            Return False
        ElseIf (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0) Or linACT("ATOH") > AthLim(1)) Then
            Return False
        ElseIf (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0) Or linACT("YH") > YhLim(1)) Then
            Return False
        ElseIf (linACT("I") <> 0 AndAlso linACT("I") < ILim(0) Or linACT("I") > ILim(1)) Then
            Return False
        ElseIf (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0) Or linACT("TV") > TvLim(1)) Then
            Return False

        Else
            ' Only rows that passed every check reach here; any field equal to -1000000 is written
            ' back as 0.
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
            If linACT("YH") = -1000000 Then linACT("YH") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0

            ' VMIT is half of VMAX when VMAX is positive, for example VMAX = 2 gives VMIT = 1;
            ' otherwise it is 0.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

            Return True

        End If
    End Function

    ''' <summary>
    ''' Adds the thirteen code-segment columns that nuevalinea fills and CreaCodigo reads.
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
        dtModelos.Columns.Add("xEspesorTecho", GetType(String))
        dtModelos.Columns.Add("xPiezaExtremo", GetType(String))
        dtModelos.Columns.Add("xPiezaCiega", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
#End Region

    ''' <summary>
    ''' Joins the thirteen x-columns with dashes in the same order nuevalinea splits _xCodigo, so
    ''' Descripcion can split the code back by position.
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}",
                                 l("xTipo"),
                                 l("xEjecucion"),
                                 l("xAire"),
                                 l("xMarcoPerfil"),
                                 l("xMarcoSuperficie"),
                                 l("xLamasColor"),
                                 l("xLamasPosicion"),
                                 l("xEjecucionTipo"),
                                 l("xLongitud"),
                                 l("xMontaje"),
                                 l("xEspesorTecho"),
                                 l("xPiezaExtremo"),
                                 l("xPiezaCiega"))
    End Function

    ''' <summary>
    ''' Each segment is looked up in its own text group, and the parts are joined with " | ". Length
    ''' is the exception: it looks up "--" and puts segment 8 in place of "[L]", so a segment of
    ''' 1200 shows the number 1200 inside that text.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal Codigo As String) As String
        Dim arrValor() As String = Codigo.Split("-")
        Dim descCalc As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}",
                                                   busTexto("TIPO", arrValor(0)),
                                                   busTexto("EJECUCION", arrValor(1)),
                                                   busTexto("AIRE", arrValor(2)),
                                                   busTexto("MARCOPERFIL", arrValor(3)),
                                                   busTexto("MARCOSUPERFICIE", arrValor(4)),
                                                   busTexto("LAMASCOLOR", arrValor(5)),
                                                   busTexto("LAMASPOSICION", arrValor(6)),
                                                   busTexto("EJECUCIONTIPO", arrValor(7)),
                                                   busTexto("LONGITUD", "--").Replace("[L]", arrValor(8)),
                                                   busTexto("MONTAJE", arrValor(9)),
                                                   busTexto("ESPESORTECHO", arrValor(10)),
                                                   busTexto("PIEZAEXTREMO", arrValor(11)),
                                                   busTexto("PIEZACIEGA", arrValor(12))
                                                   )
        Return descCalc
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim texto As String = ""
        If l("SAK") = "SI" Then
            texto = String.Format("{0} | {1} {2}",
                                      busTexto("DC_PLENUM", "SI"),
                                      busTexto("DC_COMPUERTA", CStr(l("COMPUERTA"))),
                                      If((CDbl(l("X")) + CDbl(l("VMAX")) + CDbl(l("XKR")) + CDbl(l("ATOK")) + CDbl(l("TV")) + CDbl(l("I"))) > 0, "| " + busTexto("DC_TECHO", "SI"), "")
                                      )
        End If
        Return texto
    End Function

End Class
End Namespace
