' Builds the candidate model rows for type DSXW. Selected pattern rows, each a length and a slot
' count, become model rows. Blank performance values in each row are solved from the known ones
' using that variant's coefficients, then the row is range-checked, coded and described. The
' constructor loads the model and coefficient datasets and the limit pairs; misModelos then runs
' column setup, pattern selection and row building in that order. Zero in a performance field
' means "not given", and only zero fields are filled. Rows and their text are linked through a
' twelve-segment code string whose segment positions must match in nuevalinea, CreaCodigo and
' Descripcion.
Imports ZenlaTo.Difusores.datos
Imports System.Math

Namespace Difusores
Public Class clsDSXW
    Inherits clsBaseDif
    Implements IDSXW
    ''' <summary>
    ''' Coefficient dataset loaded with key "COE"; buscaCoe reads its second table (index 1) to find
    ''' the single row for a variant.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' Holds the variants picked by creaPatron; unDSXW reads only its TIPO, AIRE, RANURAS and L
    ''' values.
    ''' </summary>
    Protected dtPatron As DataTable
    Protected listDSXW As New List(Of objDifusor)

    ''' <summary>
    ''' Loads the "MOD" and "COE" datasets through the DSXW loader and sets the fixed limit pairs;
    ''' no model rows exist until misModelos runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        SLdata = New clsSacaDatosDifusores("DSXW")
        Me.Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()


    End Sub
#Region "Modelos"
    ''' <summary>
    ''' Order matters: the x-columns must exist before rows are filled, and dtPatron must be filled
    ''' before llenaTIPOs reads it.
    ''' </summary>
    Public Overrides Sub misModelos()
        Call adaptaTable()
        Call creaPatron()
        Call llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()
        ' Example: miAire "B", miLx 1, miL 1000, miRanura 0 gives TIPO = 'DSXW' AND AIRE = 'B' AND
        ' L <= 1000 AND RANURAS <= 4. miLx 0 means exact length, 1 means up to miL, any other
        ' value means at least miL, and a slot count of 0 means up to four.
        Dim fil As String = String.Format("TIPO = 'DSXW' AND AIRE = '{0}' {1} {2}", miAire, $" AND L {If(miLx = 0, "=", If(miLx = 1, "<=", ">="))} {miL} ",
                                          If(miRanura <> 0, $"AND RANURAS = {miRanura} ", "AND RANURAS <= 4 "))
        For Each lin As DataRow In Difusores.Tables(1).Select(fil)
            dtPatron.ImportRow(lin)
        Next

    End Sub

    Public Sub llenaTIPOs()
        ' Reset so that miConteo counts only rows accepted in this run.
        miConteo = 0
        For Each lin As DataRow In dtPatron.Rows
            unDSXW(lin)
        Next
    End Sub

    ''' <summary>
    ''' Turns one pattern row into at most one model row. The row is dropped silently when no unique
    ''' coefficient row exists or when the solved values fail the ranges.
    ''' </summary>
    Private Sub unDSXW(linea As DataRow)
        Dim la = nuevalinea(dtModelos)
        la("TIPO") = linea("TIPO")
        la("AIRE") = linea("AIRE")
        la("RANURAS") = linea("RANURAS")
        la("L") = linea("L")
        ' The code's execution and length segments come from the slot count and length, replacing
        ' the defaults split from _xCodigo.
        la("xEjecucion") = linea("RANURAS")
        la("xLongitud") = linea("L")
        Dim coe = buscaCoe(la)
        If coe Is Nothing Then Exit Sub
        ' Four passes let a value solved late in one pass feed earlier formulas in the next. For
        ' example, VZU found from VMAX and X yields LWA and APT only on the following pass.
        For i As Integer = 1 To 4
            calculoDSXW(la, coe)
        Next
        ' Only a valid row gets a code and text, is counted, and is handed to RowToObject.
        If lineaValidaLineal(la) Then
            la("CODIGO") = CreaCodigo(la)
            la("TEXTO") = Descripcion(la("CODIGO"))
            dtModelos.Rows.Add(la)
            miConteo += 1
            RowToObject(la)
        End If
    End Sub

    ''' <summary>
    ''' crear una nueva línea de DBnulos
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim la = addLin(dtModelos)
        la("TIPO") = ""
        ' An empty air value falls back to "Z".
        la("AIRE") = If(miAire = "", "Z", miAire)
        la("L") = 0
        la("COMPUERTA") = miCompuerta
        la("RANURAS") = 0
        la("SAK") = ""
        la("VZU") = miVzu
        la("LWA") = miLwa
        la("APT") = miAPT
        la("X") = miX
        la("Y") = miY
        la("VMAX") = miVMAX
        la("ATOH") = miATOH
        la("ATOK") = miATOK
        la("XKR") = miXKR
        la("YH") = miYH
        la("I") = miI
        la("TV") = miTV
        la("PRECIO") = 0
        la("PG") = ""
        ' _xCodigo must split into at least twelve "-" segments, or the indexing below throws; the
        ' positions match those used in CreaCodigo.
        Dim xLin As String() = _xCodigo.Split("-")
        la("xTipo") = xLin(0)
        la("xEjecucion") = xLin(1)
        la("xAire") = xLin(2)
        la("xMarcoPerfil") = xLin(3)
        la("xMarcoSuperficie") = xLin(4)
        la("xLamasColor") = xLin(5)
        la("xLamasPosicion") = xLin(6)
        la("xEjecucionTipo") = xLin(7)
        la("xLongitud") = xLin(8)
        la("xMontaje") = xLin(9)
        la("xPiezaExtremo") = xLin(10)
        la("xPiezaCiega") = xLin(11)

        Return la
    End Function

    ''' <summary>
    ''' Fills each zero field from the known ones, so given values are never overwritten. The
    ''' formulas work on the per-slot flow q = VZU*ff1, and results for VZU are scaled back to the
    ''' total with ff2.
    ''' </summary>
    Public Sub calculoDSXW(ByRef la As DataRow, coe As DataRow)
        Dim ff1 As Double = 1
        Dim ff2 As Double = 1

        Dim cc As Integer = 0

        ' ff1 is the rounded per-slot share and ff2 the slot count. With 3 slots ff1 is 0.33, so a
        ' VZU of 300 enters the formulas as 99 rather than 100.
        Dim ffA As Double = Round((1 / la("RANURAS")), 2)
        Dim ffB As Double = Round(la("RANURAS"), 2)

        ff1 = ff1 * ffA
        ff2 = ff2 * ffB

        ' LWA = f101 + f102·ln(q), and this line is its inverse. VZU is tried from LWA before APT,
        ' so when both are given, LWA decides VZU.
        If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = miRedondeo(Exp((((la("LWA") - cc) - coe("f101")) / coe("f102"))) * ff2, 0)
        ' APT = f105·q^f106; the inverse is scaled by the slot count.
        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = miRedondeo(Pow(la("APT") / coe("f105"), 1 / coe("f106")) * ff2, 0)

        If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = miRedondeo(coe("f101") + (coe("f102") * Log(la("VZU") * ff1)) + cc, 0)
        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = miRedondeo(coe("f105") * Pow(la("VZU") * ff1, coe("f106")), 0)

        ' Throw, temperature and induction values are solved only when AIRE is not "A".
        If la("AIRE") <> "A" Then

            ' presión dinámica, X, velocidad a la entrada
            If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = miRedondeo(((la("VMAX") / (coe("F201") * (la("X") ^ coe("F202")) * coe("F204"))) ^ (1 / coe("F203"))) * ff2, 0)
            ' VMAX = F201·X^F202·q^F203·F204; the next line solves X from the same relation,
            ' rounded to one decimal.
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = miRedondeo(((coe("F201") * (la("X") ^ coe("F202")) * ((la("VZU") * ff1) ^ coe("F203"))) * coe("F204")), 2)
            If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = miRedondeo(((la("VMAX") / (coe("F201") * ((la("VZU") * ff1) ^ coe("F203")) * coe("F204"))) ^ (1 / coe("F202"))), 1)

            ' presión dinámica, XkR, Ath,  velocidad a la entrada
            If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then la("VZU") = miRedondeo(((la("XKR") / (coe("F301") * (la("ATOK") ^ coe("F303")) * coe("F304"))) ^ (1 / coe("F302"))) * ff2, 0)
            ' XKR = F301·q^F302·ATOK^F303·F304, with inverses for VZU above and ATOK below.
            If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then la("XKR") = miRedondeo(((coe("F301") * ((la("VZU") * ff1) ^ coe("F302")) * (la("ATOK") ^ coe("F303")) * coe("F304"))), 2)

            If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then la("ATOK") = miRedondeo(((la("XKR") / (coe("F301") * ((la("VZU") * ff1) ^ coe("F302")) * coe("F304"))) ^ (1 / coe("F303"))), 2)

            ' Temperatura máxima
            If la("TV") = 0 And la("X") <> 0 Then la("TV") = miRedondeo(((coe("f401") * (la("X") ^ coe("F402"))) * coe("F403")), 2)
            If la("X") = 0 And la("TV") <> 0 Then la("X") = miRedondeo((la("TV") / (coe("f401") * coe("F403"))) ^ (1 / coe("f402")), 2)

            ' índice de inducción
            If la("I") = 0 And la("X") <> 0 Then la("I") = miRedondeo(((coe("f501") * (la("X") ^ coe("F502"))) * coe("F503")), 2)
            If la("X") = 0 And la("I") <> 0 Then la("X") = miRedondeo((la("I") / (coe("f501") * coe("F503"))) ^ (1 / coe("f502")), 2)


        End If

    End Sub

    Public Function buscaCoe(linACT As DataRow) As DataRow
        ' COMPUERTA, RANURAS and L are inserted unquoted, so they must be numeric. Exactly one
        ' coefficient row must match; none or several give Nothing.
        Dim fil As String = $"TIPO ='DSXW' AND AIRE ='{linACT("AIRE")}' AND COMPUERTA ={linACT("COMPUERTA")} AND RANURAS={linACT("RANURAS")} AND L={linACT("L")}"

        Dim lin As DataRow() = Coef.Tables(1).Select(fil)
        If lin.Length = 1 Then
            Return lin(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Each pair is {min, max}. A {0, 0} pair rejects any nonzero value for that field.
    ''' </summary>
    Public Sub iniLimites()
        Dim vVZU() As Integer = {20, 1000}
        Dim vAPT() As Integer = {0, 500}
        Dim vLWA() As Integer = {0, 60}
        Dim vX() As Double = {0.4, 10}
        Dim vY() As Double = {0, 0}
        Dim vVMAX() As Double = {0.1, 2}
        Dim vATH() As Double = {0, 0}
        Dim vATK() As Double = {4, 12}
        Dim vXKR() As Double = {1, 30}
        Dim vYH() As Double = {0, 0}
        Dim vI() As Double = {1, 60}
        Dim vTV() As Double = {0.01, 0.6}

        VZULim = vVZU
        AptLim = vAPT
        LwaLim = vLWA
        XLim = vX
        YLim = vY
        VmaxLim = vVMAX
        AthLim = vATH
        AtkLim = vATK
        XkrLim = vXKR
        YhLim = vYH
        ILim = vI
        TvLim = vTV
    End Sub

    ''' <summary>
    ''' Returns False at the first field outside its range. Zero passes every lower bound, and X and
    ''' VMAX are not checked at all when zero. The row is changed in place.
    ''' </summary>
    Public Function lineaValidaLineal(linACT As DataRow) As Boolean
        ' arreglamos los rangos
        If linACT("APT") > 0 And linACT("APT") < 10 Then linACT("APT") = 10
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15
        Dim dimA, dimB As Integer
        ' VZU bounds scale with length times slots, at 20 and 500 per 1000. L 1000 with 2 slots
        ' gives 40 to 1000. Math.Round rounds halves to even, so L 125 with one slot gives a lower
        ' bound of 2.
        dimA = Round(20 * linACT("L") * linACT("RANURAS") / 1000)
        dimB = Round(500 * linACT("L") * linACT("RANURAS") / 1000)
        Dim vVZU() As Integer = {dimA, dimB}
        If (linACT("VZU") <> 0 AndAlso linACT("VZU") < vVZU(0)) Or linACT("VZU") > vVZU(1) Then
            Return False
        ElseIf (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
            Return False
        ElseIf (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
            Return False
        ElseIf linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
            Return False
        ElseIf (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
            Return False
        ElseIf linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
            Return False
        ElseIf (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
            Return False
        ElseIf (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
            Return False
        ElseIf (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
            Return False
        ElseIf (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
            Return False
        ElseIf (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
            Return False
        ElseIf (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
            Return False
        Else
            ' ponemos a cero los que van a calcular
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
            ' VMIT is half of VMAX when VMAX is positive, else 0.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

        End If

        Return True
    End Function

    ''' <summary>
    ''' Columns.Add throws on a duplicate name, so this can run only once per dtModelos table.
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

    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ' Joins twelve segments with "-", padding the length to five digits, so 800 becomes
        ' "00800". A segment containing "-" would shift positions when nuevalinea or Descripcion
        ' splits the code.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l("xTipo"), l("xEjecucion"), l("xAire"), l("xMarcoPerfil"), l("xMarcoSuperficie"), l("xLamasColor"), l("xLamasPosicion"), l("xEjecucionTipo"), l("xLongitud").ToString.Trim.PadLeft(5, "0"), l("xMontaje"), l("xPiezaExtremo"), l("xPiezaCiega"))
    End Function
    Public Overrides Function Descripcion(codigo As String) As String Implements IDSXW.Descripcion
        ' Each segment is looked up by category through busTexto. The length text is a template
        ' whose "[L]" is replaced with the parsed segment, so "00800" shows as 800; a non-numeric
        ' segment makes Integer.Parse throw.
        Dim xLin As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                             busTexto("TIPO", xLin(0)), busTexto("EJECUCION", xLin(1)), busTexto("AIRE", xLin(2)), busTexto("MARCOPERFIL", xLin(3)),
                             busTexto("MARCOSUPERFICIE", xLin(4)), busTexto("LAMASCOLOR", xLin(5)), busTexto("LAMASPOSICION", xLin(6)), busTexto("EJECUCIONTIPO", xLin(7)),
                             busTexto("LONGITUD", "--").Replace("[L]", Integer.Parse(xLin(8)).ToString), busTexto("MONTAJE", xLin(9)), busTexto("PIEZAEXTREMO", xLin(10)), busTexto("PIEZACIEGA", xLin(11)))
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        ' Text for the row's COMPUERTA value from the DC_COMPUERTA category.
        Return $"{busTexto("DC_COMPUERTA", l("COMPUERTA"))}"
    End Function
#End Region
End Class
End Namespace
