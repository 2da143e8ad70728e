' Generates the DSCL diffuser models for the current selection. The constructor loads model and
' coefficient data and the range limits; misModelos then adds the code-part columns to dtModelos,
' filters matching base rows into dtPatron and turns each into a candidate row. Each candidate is
' seeded from the mi* selection fields, matched to one coefficient row, and run through
' calculoDSCL four times so values solved late in one pass feed earlier equations in the next.
' Only rows within the limits are given a code, description and DC text, added to dtModelos and
' passed to RowToObject; VelocidadInicial and NumeroArquímedes supply the velocity and Archimedes
' terms.
Imports ZenlaTo.Difusores.datos

Namespace Difusores
Public Class clsDSCL : Inherits clsBaseDif : Implements IDSCL

    ''' <summary>
    ''' Rows of Difusores.Tables(1) matching the selection, cut down to the TIPO, AIRE, RANURAS and
    ''' LAMAS columns; rebuilt on each creaPatron call.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient data loaded with key "COE"; buscaCoe looks in its Tables(1) for exactly one row
    ''' per candidate.
    ''' </summary>
    Protected Coef As New DataSet
    Protected listDSCL As New List(Of objDifusor)

    ''' <summary>
    ''' Both data sets and the limit arrays must be loaded before misModelos runs; the limits are
    ''' the ranges lineaValidaLineal checks.
    ''' </summary>
    Public Sub New()
        SLdata = New clsSacaDatosDifusores("DSCL")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        'Difusores + Coeficientes
        iniLimites()
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable adds the x* columns that nuevalinea writes, and creaPatron fills
    ''' dtPatron before llenaTIPOs reads it.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable("PATRON")

        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))

        dtPatron.AcceptChanges()

        ' Placeholder {0} is not referenced, so miTIPO has no effect and TIPO is always 'DSCL';
        ' only rows with RANURAS = 1 are kept.
        Dim xFiltro = String.Format("TIPO = 'DSCL' AND AIRE = '{1}' AND LAMAS = '{2}' {3}",
                  miTIPO, miAire, miLama, "AND RANURAS = 1 ")

        ' ImportRow copies values by column name, so only the four columns defined above are kept
        ' from each source row.
        For Each linea As DataRow In Difusores.Tables(1).Select(xFiltro)
            dtPatron.ImportRow(linea)
        Next
    End Sub

    ''' <summary>
    ''' miConteo is reset here and incremented in unDSCL once per accepted row, so it ends as the
    ''' number of models added in this run.
    ''' </summary>
    Private Sub llenaTIPOs()
        miConteo = 0
        For Each linea As DataRow In dtPatron.Rows
            unDSCL(linea)
        Next
    End Sub

    ''' <summary>
    ''' AIRE, L, COMPUERTA, SAK and the performance values come from the selection fields through
    ''' nuevalinea; only TIPO, LAMAS and RANURAS come from the pattern row.
    ''' </summary>
    Private Sub unDSCL(linea As DataRow)
        Dim miLin = nuevalinea(dtModelos)
        miLin("TIPO") = linea("TIPO")
        miLin("LAMAS") = linea("LAMAS")
        miLin("RANURAS") = linea("RANURAS")
        ' The slot count doubles as the second code segment, e.g. RANURAS 2 gives a code of the
        ' form "x-2-...".
        miLin("xEjecucion") = linea("RANURAS")

        ' Nothing when zero or several rows match; calculoDSCL then stops at its first read of
        ' coe, and FrLwa is skipped.
        Dim xCoe = buscaCoe(miLin)

        For n As Integer = 1 To 4
            calculoDSCL(miLin, xCoe)
        Next

        ' Octave-band levels are derived only for AIRE "Z", after the passes have settled LWA.
        If miLin("AIRE") = "Z" AndAlso xCoe IsNot Nothing Then FrLwa(miLin, xCoe)

        ' lineaValidaLineal may also clamp APT and LWA and set VMIT on the row before it is added.
        If lineaValidaLineal(miLin) Then
            miLin("CODIGO") = CreaCodigo(miLin)
            miLin("TEXTO") = Descripcion(miLin("CODIGO"))
            miLin("DC_TEXTO") = SacaTextoDC(miLin)

            dtModelos.Rows.Add(miLin)
            miConteo += 1

            RowToObject(miLin)
        End If
    End Sub

    Protected Friend Sub calculoDSCL(ByRef la As DataRow, coe As DataRow)
        Try
            'Cálculos
            Dim k0 As Double = 1000 / la("L"),
                kL As Double = la("L") / 1000,
                kLAp As Double = 10 * Math.Log10(la("L") / 1000)

            ' k0 scales VZU to an L of 1000 and kL scales back; e.g. L 2000 gives k0 0.5, kL 2,
            ' kLAp 3.01. This step and the LWA step invert LWA = CL + MLQ·ln(VZU·k0) + kLAp; the
            ' two APT steps invert APT = (VZU·k0/CW)².
            If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - coe("CL") - kLAp) / coe("MLQ")) * kL, 0) 'VZU

            If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo((la("APT") ^ 0.5 * coe("CW") * kL), 0) 'VZU

            If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(coe("CL") + coe("MLQ") * Math.Log(la("VZU") * k0) + kLAp, 0) 'Lwa

            If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo((la("VZU") * k0 / coe("CW")) ^ 2, 0) 'Apt

            ' For AIRE "A" only VZU, LWA and APT are solved.
            If la("AIRE") = "A" Then Exit Sub    'No Calculo X/I...
            ' H0 serves as the area argument of VelocidadInicial; with coe Nothing this read
            ' throws and every remaining step is skipped.
            Dim k1 As Double = coe("H0")

            If la("LAMAS").ToString = "V" Then
                If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then la("VZU") = calGen.miRedondeo(((la("YH") / (0.012 * (la("ATOH") ^ -0.56))) ^ (1 / 1.36)), 0)

                ' YH = 0.012·VZU^1.36·ATOH^-0.56, rearranged by the steps before and after; e.g.
                ' VZU 100 and ATOH 10 give about 1.74 before rounding.
                If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then la("YH") = calGen.miRedondeo(0.012 * la("VZU") ^ 1.36 * la("ATOH") ^ -0.56, 1)

                If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then la("ATOH") = calGen.miRedondeo(((la("YH") / (0.012 * la("VZU") ^ 1.36)) ^ (1 / -0.56)), 1)

            Else
                'DSCL
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = calGen.miRedondeo((la("VMAX") * k1 * 3600 / coe("K1")) * (la("X") / k1) ^ 0.5 * kL, 0)

                ' With v0 = VelocidadInicial(VZU·k0, H0), VMAX = v0·K1·(H0/X)^0.5; the VZU step
                ' before and the X step after are rearrangements of it.
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = calGen.miRedondeo((VelocidadInicial(la("VZU") * k0, k1) * coe("K1") * (k1 / la("X")) ^ 0.5), 2)

                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = calGen.miRedondeo(k1 / (la("VMAX") / VelocidadInicial(la("VZU") * k0, k1) / coe("K1")) ^ 2, 1)

                ' The XKR and ATOK steps relate the same quantities through the Archimedes number,
                ' with 9.81 and 293.15 as in NumeroArquímedes.
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then la("VZU") = calGen.miRedondeo((((9.81 * la("ATOK") * coe("H0") ^ 2 / 293.15 / coe("K1")) * (la("XKR") / coe("H0")) ^ 2.5) ^ 0.5 * k1 * 3600) * kL, 0)

                If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then la("XKR") = calGen.miRedondeo(((0.4 / coe("H0") * coe("K1") / 0.4 * coe("H0") ^ 2.5 / NumeroArquímedes(la("VZU") * k0, la("ATOK"), k1, coe("H0"))) ^ 0.4), 1)

                If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then la("ATOK") = calGen.miRedondeo((0.4 / coe("H0") * coe("K1") / 0.4 * Math.Pow(VelocidadInicial(la("VZU") * k0, k1), 2) * 293.15 / 9.81 / coe("H0") * (coe("H0") / la("XKR")) ^ 2.5), 1)

                If la("I") = 0 And la("X") <> 0 Then la("I") = calGen.miRedondeo(1 / (coe("K2") * (coe("H0") / la("X")) ^ 0.5), 1)

                If la("X") = 0 And la("I") <> 0 Then la("X") = calGen.miRedondeo(coe("H0") * (coe("K2") * la("I")) ^ 2, 1)

                If la("TV") = 0 And la("X") <> 0 Then la("TV") = calGen.miRedondeo(coe("K2") * (coe("H0") / la("X")) ^ 0.5, 2)

                If la("X") = 0 And la("TV") <> 0 Then la("X") = calGen.miRedondeo(coe("H0") * (coe("K2") / la("TV")) ^ 2, 1)

                If la("I") = 0 And la("TV") <> 0 Then la("I") = calGen.miRedondeo(1 / la("TV"), 1)

                If la("TV") = 0 And la("I") <> 0 Then la("TV") = calGen.miRedondeo(1 / la("I"), 2)

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keyed by AIRE, LAMAS, COMPUERTA and SAK (against the PLENUM column); COMPUERTA is inserted
    ''' unquoted, so it is compared as a number or expression.
    ''' </summary>
    Private Function buscaCoe(linACT As DataRow) As DataRow
        Dim xFiltro = String.Format("TIPO ='DSCL' AND AIRE ='{0}' AND LAMAS ='{1}' AND COMPUERTA={2} AND PLENUM = '{3}'",
                                    linACT("AIRE"), linACT("LAMAS"), linACT("COMPUERTA"), linACT("SAK"))

        Dim xLFilas = Coef.Tables(1).Select(xFiltro)
        ' An ambiguous match is treated like no match.
        If xLFilas.Length = 1 Then
            Return xLFilas(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' VZU range for length L: 80 and 300 per 1000 of L, the lower end at least 10; e.g. L 1000
    ''' gives {80, 300}, L 100 gives {10, 30}.
    ''' </summary>
    Public ReadOnly Property VZULimDSCL(L As Integer) As Integer() Implements IDSCL.VZULimDSCL
        Get
            Dim VzuMIN As Integer = If(Math.Round(80 * L / 1000) < 10, 10, Math.Round(80 * L / 1000))
            Dim VzuMAX As Integer = Math.Round(300 * L / 1000)

            Dim limites As Integer() = {VzuMIN, VzuMAX}
            ' Also stored in VZULim, which lineaValidaLineal uses for rows with non-empty
            ' OPCIONES, so the property must have been read for the right L before those rows are
            ' checked.
            VZULim = limites
            Return limites
        End Get
    End Property

    ''' <summary>
    ''' Each array is {min, max} for the matching field checked in lineaValidaLineal.
    ''' </summary>
    Public Sub iniLimites()
        AptLim = {0, 100}
        LwaLim = {0, 45}
        XLim = {1, 8}
        YLim = {0, 3}
        VmaxLim = {0.2, 1.5}
        AthLim = {4, 15}
        AtkLim = {4, 12}
        XkrLim = {1.5, 5}
        YhLim = {1, 10}
        ILim = {2, 50}
        TvLim = {0.02, 0.5}
    End Sub

    ''' <summary>
    ''' Returns False at the first field outside its limits; a field at 0 passes the lower bound as
    ''' unset. The row is edited in place, even when rejected.
    ''' </summary>
    Private Function lineaValidaLineal(linACT As DataRow) As Boolean
        ' Positive APT below 10 and LWA below 15 are raised to those floors before any check.
        If linACT("APT") > 0 And linACT("APT") < 10 Then linACT("APT") = 10
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

        ' With empty OPCIONES the VZU range is local and scaled by RANURAS, e.g. L 1000 and 2
        ' slots give {160, 600}; otherwise the field VZULim is used as last stored.
        If linACT("OPCIONES") = "" Then
            Dim VZULim As Integer() = {Math.Round(80 * linACT("L") * linACT("RANURAS") / 1000),
                          Math.Round(300 * linACT("L") * linACT("RANURAS") / 1000)}

            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then Return False
        Else
            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then Return False
        End If

        If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
            Return False
        ElseIf (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
            Return False
        ElseIf linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
            Return False
        ElseIf (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
            Return False

        ElseIf linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
            Return False
        ElseIf (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
            Return False
        ElseIf (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
            Return False
        ElseIf (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
            Return False
        ElseIf (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
            Return False
        ElseIf (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
            Return False
        ElseIf (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
            Return False

        Else
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0 'Caudal
            If linACT("APT") = -1000000 Then linACT("APT") = 0 'Apert Tot'
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0 'Lwa'
            If linACT("X") = -1000000 Then linACT("X") = 0 'X'
            If linACT("Y") = -1000000 Then linACT("Y") = 0 'y'
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0 'VMAX'
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0 'ATOK'
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0 'XKR'
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0 'ATOH'
            If linACT("YH") = -1000000 Then linACT("YH") = 0 'YH'
            If linACT("I") = -1000000 Then linACT("I") = 0 'I'
            If linACT("TV") = -1000000 Then linACT("TV") = 0 'TV'

            ' VMIT is half of VMAX, e.g. 0.8 gives 0.4, and 0 when VMAX is not positive.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)
            Return True
        End If
    End Function

    ''' <summary>
    ''' DataColumnCollection.Add throws on a duplicate name, so this may run only once per
    ''' dtModelos.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))         'TxEjecucion-...
        dtModelos.Columns.Add("xEjecucion", GetType(String))    '..-xEjecucion-...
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

    ''' <summary>
    ''' The parameter shadows the dtModelos field. TIPO and RANURAS start empty and 0 until unDSCL
    ''' overwrites them.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim miNewLin = addLin(dtModelos)

        miNewLin("TIPO") = ""
        ' An empty selection defaults to AIRE "Z", which also enables FrLwa.
        miNewLin("AIRE") = If(miAire = "", "Z", miAire)
        miNewLin("L") = miLargo
        miNewLin("COMPUERTA") = miCompuerta
        miNewLin("LAMAS") = miLama
        miNewLin("RANURAS") = 0
        miNewLin("SAK") = miSak

        miNewLin("VZU") = miVzu
        miNewLin("LWA") = miLwa
        miNewLin("APT") = miAPT

        miNewLin("X") = miX
        miNewLin("Y") = miY
        miNewLin("VMAX") = miVMAX
        miNewLin("ATOK") = miATOK
        miNewLin("XKR") = miXKR
        miNewLin("ATOH") = miATOH
        miNewLin("YH") = miYH
        miNewLin("I") = miI
        miNewLin("TV") = miTV

        miNewLin("PRECIO") = 0
        miNewLin("PG") = ""

        ' _xCodigo must split on "-" into at least 13 parts or the index reads throw; CreaCodigo
        ' joins these x* columns back.
        Dim xPartes = _xCodigo.Split("-")

        miNewLin("xTipo") = xPartes(0)
        miNewLin("xEjecucion") = xPartes(1)
        miNewLin("xAire") = xPartes(2)
        miNewLin("xMarcoPerfil") = xPartes(3)
        miNewLin("xMarcoSuperficie") = xPartes(4)
        miNewLin("xLamasColor") = xPartes(5)
        miNewLin("xLamasPosicion") = xPartes(6)
        miNewLin("xEjecucionTipo") = xPartes(7)
        miNewLin("xLongitud") = xPartes(8)
        miNewLin("xMontaje") = xPartes(9)
        miNewLin("xEspesorTecho") = xPartes(10)
        miNewLin("xPiezaExtremo") = xPartes(11)
        miNewLin("xPiezaCiega") = xPartes(12)

        Return miNewLin
    End Function

    ''' <summary>
    ''' Joins the 13 x* columns in the order nuevalinea split them, so the result equals _xCodigo
    ''' except for xEjecucion, which unDSCL sets to RANURAS.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        'TxEjecucion-xEjecucion-Aire-MarcoPerfil-MarcoSuperficie-LamasColor-Lamas-EjecucionTipo-xLongitud-Montaje-EspesorTecho-PiezaExtremo-PiezaCiega
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}",
                             l("xTipo"), l("xEjecucion"), l("xAire"), l("xMarcoPerfil"), l("xMarcoSuperficie"), l("xLamasColor"),
                             l("xLamasPosicion"), l("xEjecucionTipo"), l("xLongitud"), l("xMontaje"), l("xEspesorTecho"),
                             l("xPiezaExtremo"), l("xPiezaCiega"))
    End Function

    ''' <summary>
    ''' Expects a 13-part code from CreaCodigo; each part is looked up with busTexto under its
    ''' category, except length, looked up under key "--" with "[L]" replaced by the part's value.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String
        Dim sPartes = codigo.Split("-")

        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}",
                             busTexto("TIPO", sPartes(0)),
                             busTexto("EJECUCION", sPartes(1)),
                             busTexto("AIRE", sPartes(2)),
                             busTexto("MARCOPERFIL", sPartes(3)),
                             busTexto("MARCOSUPERFICIE", sPartes(4)),
                             busTexto("LAMASCOLOR", sPartes(5)),
                             busTexto("LAMASPOSICION", sPartes(6)),
                             busTexto("EJECUCIONTIPO", sPartes(7)),
                             busTexto("LONGITUD", "--").Replace("[L]", sPartes(8)),
                             busTexto("MONTAJE", sPartes(9)),
                             busTexto("ESPESORTECHO", sPartes(10)),
                             busTexto("PIEZAEXTREMO", sPartes(11)),
                             busTexto("PIEZACIEGA", sPartes(12)))


    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim texto_DC As String = ""
        If l("SAK") = "SI" Then
            texto_DC = String.Format("{0} | {1} {2}",
                                     busTexto("DC_PLENUM", "SI"),
                                     busTexto("DC_COMPUERTA", l("COMPUERTA")),
                                     If(CDbl(l("X")) + CDbl(l("VMAX")) + CDbl(l("XKR")) + CDbl(l("ATOK")) + CDbl(l("TV")) + CDbl(l("I")) > 0, "| " & busTexto("DC_TECHO", "SI"), ""))
        End If
        Return texto_DC
    End Function

    ''' <summary>
    ''' Each band level is LWA minus that band's coefficient, rounded and floored at 15; e.g. LWA 35
    ''' with C63 12 gives 23, with C8000 25 gives 15.
    ''' </summary>
    Protected Friend Sub FrLwa(ByRef miLin As DataRow, coe As DataRow)
        Dim xLwaf63str As Integer = Math.Round(miLin("LWA") - coe("C63"), 0),
            xLwaf125str As Integer = Math.Round(miLin("LWA") - coe("C125"), 0),
            xLwaf250str As Integer = Math.Round(miLin("LWA") - coe("C250"), 0),
            xLwaf500str As Integer = Math.Round(miLin("LWA") - coe("C500"), 0),
            xLwaf1000str As Integer = Math.Round(miLin("LWA") - coe("C1000"), 0),
            xLwaf2000str As Integer = Math.Round(miLin("LWA") - coe("C2000"), 0),
            xLwaf4000str As Integer = Math.Round(miLin("LWA") - coe("C4000"), 0),
            xLwaf8000str As Integer = Math.Round(miLin("LWA") - coe("C8000"), 0)

        miLin("f63str") = If(xLwaf63str < 15, 15, xLwaf63str)
        miLin("f125str") = If(xLwaf125str < 15, 15, xLwaf125str)
        miLin("f250str") = If(xLwaf250str < 15, 15, xLwaf250str)
        miLin("f500str") = If(xLwaf500str < 15, 15, xLwaf500str)
        miLin("f1000str") = If(xLwaf1000str < 15, 15, xLwaf1000str)
        miLin("f2000str") = If(xLwaf2000str < 15, 15, xLwaf2000str)
        miLin("f4000str") = If(xLwaf4000str < 15, 15, xLwaf4000str)
        miLin("f8000str") = If(xLwaf8000str < 15, 15, xLwaf8000str)

    End Sub

    ''' <summary>
    ''' The Integer parameter rounds a fractional VZU·k0 to a whole number on entry. Example: Vzu
    ''' 360 and area 0.05 give 360 / 0.05 / 3600 = 2.0.
    ''' </summary>
    Public Function VelocidadInicial(Vzu As Integer, AreaInicial As Double) As Double Implements IDSCL.VelocidadInicial
        Return Vzu / AreaInicial / 3600
    End Function

    ''' <summary>
    ''' 9.81·ΔT·kH0 / (v0²·293.15); e.g. v0 2, ΔT 5, kH0 0.05 give 2.4525 / 1172.6 ≈ 0.0021.
    ''' </summary>
    Public Function NumeroArquímedes(Vzu As Integer, DeltaT As Double, AreaInicial As Double, kH0 As Double) As Double Implements IDSCL.NumeroArquímedes
        Return 9.81 * DeltaT * kH0 / (Math.Pow(VelocidadInicial(Vzu, AreaInicial), 2) * 293.15)
    End Function
End Class
End Namespace
