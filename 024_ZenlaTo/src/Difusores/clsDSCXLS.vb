' Builds the catalogue of DSCXL linear diffusor models. The constructor loads model and
' coefficient data and sets the limit ranges. misModelos then extends dtModelos with the
' code-segment columns and gathers pattern rows for the requested air type and blades. For each
' pattern it fills a row from the shared mi* inputs and runs the DSCXL calculation. Only rows that
' pass the range checks get a code, texts and a place in dtModelos. The code string is split by
' nuevalinea, rebuilt by CreaCodigo and split again by Descripcion, so all three rely on the same
' twelve-segment order.
Imports ZenlaTo.Difusores

Namespace Difusores
Public Class clsDSCXLS
    Inherits clsBaseDif
    Implements IDSCXL

    ''' <summary>
    ''' Runs the per-row DSCXL calculation inside unDSCXL.
    ''' </summary>
    Protected DSCXLService As DSCXLservices
    ''' <summary>
    ''' Holds the pattern rows selected by creaPatron; each row yields at most one model.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient tables loaded with the "COE" key; buscaCoe searches its second table.
    ''' </summary>
    Protected Coef As New DataSet
    Protected listDSCXL As New List(Of objDifusor)


    ''' <summary>
    ''' Data is loaded here, so misModelos depends on this constructor having already filled
    ''' Difusores and Coef.
    ''' </summary>
    Sub New()
        DSCXLService = New DSCXLservices
        SLdata = New datos.clsSacaDatosDifusores("DSCXL")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
    End Sub

    ''' <summary>
    ''' The order matters: the x-columns must exist before nuevalinea writes to them, and dtPatron
    ''' must be filled before llenaTIPOs walks it.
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

        Dim filtro As String = String.Format("TIPO = 'DSCXL' AND AIRE = '{1}' AND LAMAS = '{2}' {3}", miTIPO, miAire, miLama, "AND RANURAS = 1 ")

        ' Only rows whose RANURAS is 1 are taken, so each pattern describes a single-slot unit.
        Dim valores() As DataRow = Difusores.Tables(1).Select(filtro)
        For Each linact As DataRow In valores
            dtPatron.ImportRow(linact)
        Next
    End Sub

    Private Sub llenaTIPOs()
        ' Resets the counter so it reflects only the models added in this run.
        miConteo = 0
        For Each lin As DataRow In dtPatron.Rows
            unDSCXL(lin)
        Next
    End Sub

    Private Sub unDSCXL(linea As DataRow)

        Dim lin As DataRow = nuevalinea(dtModelos)

        ' TIPO takes the first code segment, which nuevalinea has already written to xTipo.
        lin("TIPO") = lin("xTIPO")
        lin("LAMAS") = linea("LAMAS")
        lin("RANURAS") = linea("RANURAS")
        ' The execution segment of the code is replaced by the pattern's slot count, so CreaCodigo
        ' emits it in second position.
        lin("xEjecucion") = linea("RANURAS")

        ' Found once and reused for every calculation pass; it can be Nothing when no single
        ' coefficient row matches.
        Dim linCoe As DataRow = buscaCoe(lin)
        For i As Integer = 1 To 4
            DSCXLService.calculoDSCXL(lin, linCoe, False)
        Next

        ' Validation can also rewrite APT, LWA, the -1000000 values and VMIT, so it runs before
        ' the code and texts are built.
        If lineaValidaLineal(lin) Then
            lin("CODIGO") = CreaCodigo(lin)
            lin("TEXTO") = Descripcion(lin("CODIGO"))
            lin("DC_TEXTO") = SacaTextoDC(lin)

            ' Rows that fail validation are never added, so miConteo counts only accepted models.
            dtModelos.Rows.Add(lin)
            miConteo += 1
            RowToObject(lin)
        End If
    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lin As DataRow = addLin(dtModelos)

        lin("TIPO") = ""
        ' An empty air type falls back to "Z".
        lin("AIRE") = If(miAire = "", "Z", miAire)
        lin("L") = miLargo
        lin("COMPUERTA") = miCompuerta
        lin("LAMAS") = miLama
        lin("RANURAS") = 0

        lin("SAK") = miSak
        lin("VZU") = miVzu
        lin("LWA") = miLwa
        lin("APT") = miAPT

        lin("X") = miX
        lin("Y") = miY
        lin("VMAX") = miVMAX
        lin("ATOK") = miATOK
        lin("ATOH") = miATOH
        lin("XKR") = miXKR
        lin("ATOH") = miATOH
        lin("YH") = miYH
        lin("I") = miI
        lin("TV") = miTV

        lin("PRECIO") = 0
        lin("PG") = ""

        ' _xCodigo must have at least twelve "-"-separated segments, or indexing code(11) throws;
        ' segment n fills the nth x-column in order.
        Dim code As String() = _xCodigo.Split("-")

        lin("xTipo") = code(0)
        lin("xEjecucion") = code(1)
        lin("xAire") = code(2)
        lin("xMarcoPerfil") = code(3)
        lin("xMarcoSuperficie") = code(4)
        lin("xLamasColor") = code(5)
        lin("xLamasPosicion") = code(6)
        lin("xEjecucionTipo") = code(7)
        lin("xLongitud") = code(8)
        lin("xMontaje") = code(9)
        lin("xPiezaExtremo") = code(10)
        lin("xPiezaCiega") = code(11)

        Return lin
    End Function

    Private Function buscaCoe(linACT As DataRow) As DataRow

        ' The row's SAK value is matched against the PLENUM column of the coefficients.
        Dim filtro As String = String.Format("TIPO ='DSCXL' AND AIRE ='{0}' AND COMPUERTA={1} AND PLENUM = '{2}'", linACT("AIRE"), linACT("COMPUERTA"), linACT("SAK"))
        Dim valores() As DataRow = Coef.Tables(1).Select(filtro)

        ' Zero matches and several matches both give Nothing.
        If valores.Length = 1 Then
            Return valores(0)
        Else
            Return Nothing
        End If
    End Function

    Public ReadOnly Property VZULimDSCXL(L As Integer) As Integer() Implements IDSCXL.VZULimDSCXL
        Get
            ' The lower bound is 100 per metre of L, but never below 10; with L = 50, round(5) =
            ' 5, so the lower bound becomes 10.
            Dim limb As Integer = If(10 > Math.Round(((100) * L) / 1000) _
                            , 10, Math.Round((100) * L / 1000))
            ' With L = 1000 the range is {100, 500}. The property also stores the result in
            ' VZULim, which lineaValidaLineal reads when OPCIONES is not empty.
            Dim limh As Integer = Math.Round((500) * L / 1000)

            Dim lims() As Integer = {limb, limh}
            VZULim = lims
            Return lims
        End Get
    End Property

    ''' <summary>
    ''' Each array holds {minimum, maximum} for the matching input, as checked in lineaValidaLineal.
    ''' </summary>
    Public Sub iniLimites()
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

    Private Function lineaValidaLineal(linACT As DataRow) As Boolean

        ' APT between 0 and 10 is raised to 10, and LWA between 0 and 15 is raised to 15, before
        ' the range checks.
        If linACT("APT") > 0 And linACT("APT") < 10 Then linACT("APT") = 10
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

        If linACT("OPCIONES") = "" Then
            ' With no options the VZU range scales with both length and slots; with L = 1000 and
            ' RANURAS = 2 it is {200, 1000}.
            Dim vbs As Integer() = {Math.Round((100 * linACT("L") * linACT("RANURAS")) / 1000), Math.Round((500 * linACT("L") * linACT("RANURAS")) / 1000)}

            ' A VZU of 0 skips the lower bound, but it is still checked against the upper bound.
            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < vbs(0)) Or linACT("VZU") > vbs(1) Then Return False
        Else
            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then Return False
        End If

        If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then Return False
        If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then Return False
        If (linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1))) Then Return False
        If (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0) Or linACT("Y") > YLim(1)) Then Return False
        If (linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1))) Then Return False
        If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then Return False
        If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then Return False
        If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then Return False
        If (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then Return False
        If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then Return False
        If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then Return False

        ' Any field still holding -1000000 at this point is written back as 0 on the accepted row.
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

        ' VMIT is half of VMAX, for example 2 gives 1, or 0 when VMAX is not positive.
        linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0.0)

        Return True
    End Function

    ''' <summary>
    ''' Adding a column that already exists throws, so this can run only once on a given dtModelos.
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
        dtModelos.Columns.Add("xPiezaCiega", GetType(String))

        dtModelos.AcceptChanges()
    End Sub

    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ' Joins the segments in the same order nuevalinea split them, so Descripcion can split the
        ' result again.
        Return $"{l("xTipo")}-{l("xEjecucion")}-{l("xAire")}-{l("xMarcoPerfil")}-{l("xMarcoSuperficie")}-{l("xLamasColor")}-{l("xLamasPosicion")}-{l("xEjecucionTipo")}-{l("xLongitud")}-{l("xMontaje")}-{l("xPiezaExtremo")}-{l("xPiezaCiega")}"
    End Function

    Public Overrides Function Descripcion(codigo As String) As String
        Dim lin As String() = codigo.Split("-")

        ' The length text is looked up under the fixed key "--", and its [L] placeholder is
        ' replaced with the length segment.
        Return $"{busTexto("TIPO", lin(0))} | {busTexto("EJECUCION", lin(1))} | {busTexto("AIRE", lin(2))} | {busTexto("MARCOPERFIL", lin(3))} | {busTexto("MARCOSUPERFICIE", lin(4))} | {busTexto("LAMASCOLOR", lin(5))} | {busTexto("LAMASPOSICION", lin(6))} | {busTexto("EJECUCIONTIPO", lin(7))} | {busTexto("LONGITUD", "--").Replace("[L]", lin(8))} | {busTexto("MONTAJE", lin(9))} | {busTexto("PIEZAEXTREMO", lin(10))} | {busTexto("PIEZACIEGA", lin(11))}"
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim txt As String = ""

        ' Rows without a plenum get an empty DC text.
        If l("SAK") = "SI" Then
            txt = $"{busTexto("DC_PLENUM", "SI")} | {busTexto("DC_COMPUERTA", l("COMPUERTA"))} {If(CDbl(l("X")) + CDbl(l("VMAX")) + CDbl(l("XKR")) + CDbl(l("ATOK")) + CDbl(l("TV")) + CDbl(l("I")) > 0, "| " & busTexto("DC_TECHO", "SI"), "")}"
        End If

        Return txt
    End Function

End Class
End Namespace
