Imports ZenlaTo.Difusores.datos

Namespace Difusores
''' <summary>
''' Swirl diffusers SAR (round), SAQ (square) and SARP (a plate holding RANURAS diffusers).
''' The coefficients are those of one diffuser: VZU is the total flow and VZUpu the flow of each
''' diffuser; the noise of n equal diffusers is that of one plus 10·log10(n).
''' </summary>
Public Class clsSARQP
    Inherits clsBaseDif
    Implements ISARQP

    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient sets. buscaCoe reads only the second table.
    ''' </summary>
    Protected Coef As New DataSet

    Sub New()
        SLdata = New clsSacaDatosDifusores("SARQP")
        Difusores = SLdata.sacaDatos("MOD")
        ' The model and coefficient sets come from the same SARQP data source.
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    Public Overrides Sub misModelos()
        ' adaptaTable must run first, because nuevalinea writes the code-part columns it adds.
        ' llenaTIPOs then walks the rows creaPatron just built.
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("NW", GetType(System.Int32))
        dtPatron.Columns.Add("RANURAS", GetType(System.Int32))
        dtPatron.AcceptChanges()

        ' NW 0 keeps every size and RANURAS 0 every number of diffusers.
        Dim consulta As String = "TIPO = '" & miTIPO & "'"
        If miNW <> 0 Then consulta &= " AND NW = " & miNW
        If miRanura <> 0 Then consulta &= " AND RANURAS = " & miRanura
        ' Example: miTIPO "SARP", miNW 0 and miRanura 4 give TIPO = 'SARP' AND RANURAS = 4, which
        ' keeps every plate size with four diffusers.
        For Each linea As DataRow In Difusores.Tables(1).Select(consulta)
            dtPatron.ImportRow(linea)
        Next
    End Sub

    Private Sub llenaTIPOs()
        ' The object list is emptied so that each search starts afresh.
        listDifusores.Clear()
        For Each ldif As DataRow In dtPatron.Rows
            unSARQP(ldif)
        Next
    End Sub

    Private Sub unSARQP(linea As DataRow)
        Dim dif As DataRow = nuevalinea(dtModelos)
        dif("TIPO") = linea("TIPO")
        dif("NW") = linea("NW")
        dif("RANURAS") = linea("RANURAS")
        ' The size part of the code is replaced by this pattern's own size.
        dif("xNW") = linea("NW")
        ' Only SARP codes have a diffuser-count part, and it takes this pattern's count.
        If dif("TIPO") = "SARP" Then dif("xDifusores") = linea("RANURAS")

        Dim miCoe As DataRow = buscaCoe(dif)
        ' A size with no coefficient row, or with several, is left out.
        If miCoe Is Nothing Then Exit Sub

        ' Each pass fills only zero fields, so some need a second pass. Given only VMAX and X, VZU
        ' is found at the VMAX step, after the noise and pressure lines, and LWA and APT follow in
        ' the next pass.
        For c As Integer = 1 To 4
            calculoSARQP(dif, miCoe)
        Next

        If lineaValida(dif) Then
            dif("CODIGO") = CreaCodigo(dif)
            dif("TEXTO") = Descripcion(dif("CODIGO"))
            dif("DC_TEXTO") = SacaTextoDC(dif)
            dtModelos.Rows.Add(dif)
            miConteo += 1
            RowToObject(dif)
        End If
    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim ndif As DataRow = addLin(dtModelos)
        ndif("TIPO") = ""
        ndif("NW") = 0
        ' The default is one diffuser; unSARQP replaces it with the pattern's count.
        ndif("RANURAS") = 1
        ndif("AIRE") = If(miAire = "", "Z", miAire)
        ndif("COMPUERTA") = If(String.IsNullOrEmpty(miCompuerta), "", miCompuerta)
        ndif("VZU") = miVzu
        ndif("LWA") = miLwa
        ndif("APT") = miAPT
        ndif("X") = miX
        ndif("Y") = miY
        ndif("VMAX") = miVMAX
        ndif("ATOH") = miATOH
        ndif("ATOK") = miATOK
        ndif("XKR") = miXKR
        ndif("YH") = miYH
        ndif("I") = miI
        ndif("TV") = miTV
        ndif("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        ndif("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        ndif("PRECIO") = 0
        ndif("PG") = ""

        ' SARP codes have eight parts (type, size, material, diffusers, length, width, colour,
        ' mounting); SAR and SAQ six (type, size, material, colour, mounting, cover).
        Dim division As String() = _xCodigo.Split("-")
        ndif("xTipo") = division(0)
        ndif("xNW") = division(1)
        ndif("xMaterial") = division(2)
        ' The branch follows the type typed in the code, not the pattern's TIPO. An SARP code with
        ' fewer than 8 parts, or another with fewer than 6, throws. Nothing here catches it, so
        ' the whole search stops.
        If division(0) = "SARP" Then
            ndif("xDifusores") = division(3)
            ndif("xLargo") = division(4)
            ndif("xAncho") = division(5)
            ndif("xBarniz") = division(6)
            ndif("xMontaje") = division(7)
        Else
            ndif("xBarniz") = division(3)
            ndif("xMontaje") = division(4)
            ndif("xCubierta") = division(5)
        End If
        Return ndif
    End Function

    ''' <summary>
    ''' Zero means unknown. Flow per diffuser q = VZU / n: APT = f105·q^f106,
    ''' LWA = f101 + f102·ln(q) + 10·log10(n), VMAX = f201·q^f203·X^f202, I = f301·X^f302,
    ''' TV = f401·X^f402.
    ''' </summary>
    Private Sub calculoSARQP(ByRef la As DataRow, ByVal coe As DataRow)
        ' A count below 1 is treated as 1, so the division and the logarithm stay defined.
        Dim n As Integer = If(la("RANURAS") > 0, la("RANURAS"), 1)
        ' Four diffusers give about 6.02; a single one gives 0.
        Dim lwN As Double = 10 * Math.Log10(n)

        ' The noise formula is inverted per diffuser: q = e^((LWA - lwN - f101)/f102), and then q
        ' is multiplied by n to give the total flow.
        If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - lwN - coe("f101")) / coe("f102")) * n, 0)
        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo((la("APT") / coe("f105")) ^ (1 / coe("f106")) * n, 0)
        ' Example: VZU 800 with n = 4 uses q = 200 in the logarithm and then adds 6.02 for the
        ' four diffusers.
        If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(coe("f101") + coe("f102") * Math.Log(la("VZU") / n) + lwN, 0)
        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(coe("f105") * (la("VZU") / n) ^ coe("f106"), 0)

        ' The throw velocity uses the flow of one diffuser. The inverse for VZU multiplies the
        ' result by n, and X is solved from the per-diffuser flow.
        If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = calGen.miRedondeo(coe("f201") * (la("VZU") / n) ^ coe("f203") * la("X") ^ coe("f202"), 2)
        If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = calGen.miRedondeo((la("VMAX") / (coe("f201") * la("X") ^ coe("f202"))) ^ (1 / coe("f203")) * n, 0)
        If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = calGen.miRedondeo((la("VMAX") / (coe("f201") * (la("VZU") / n) ^ coe("f203"))) ^ (1 / coe("f202")), 2)

        If la("I") = 0 And la("X") <> 0 Then la("I") = calGen.miRedondeo(coe("f301") * la("X") ^ coe("f302"), 1)
        If la("X") = 0 And la("I") <> 0 Then la("X") = calGen.miRedondeo((la("I") / coe("f301")) ^ (1 / coe("f302")), 2)
        If la("TV") = 0 And la("X") <> 0 Then la("TV") = calGen.miRedondeo(coe("f401") * la("X") ^ coe("f402"), 2)
        If la("X") = 0 And la("TV") <> 0 Then la("X") = calGen.miRedondeo((la("TV") / coe("f401")) ^ (1 / coe("f402")), 2)

        ' VZUpu is refreshed every pass and ends as the total flow over n, rounded. For example,
        ' 1000 over 3 gives 333; it is 0 while the flow is unknown.
        la("VZUpu") = calGen.miRedondeo(la("VZU") / n, 0)
    End Sub

    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' SARP plates use the coefficients of their single diffuser SAR.
        Dim consulta As String = "TIPO ='" & If(linACT("TIPO") = "SARP", "SAR", linACT("TIPO")) & "' AND NW =" & linACT("NW")
        ' There is no AIRE or COMPUERTA condition, so supply and return of one size share a
        ' coefficient row.
        Dim coes As DataRow() = Coef.Tables(1).Select(consulta)
        ' Only a single match is used; none or several give Nothing.
        If coes.Length = 1 Then Return coes(0) Else Return Nothing
    End Function

    Private Sub iniLimites()
        ' Each pair is a lower and an upper bound. Y, ATOH, ATOK, XKR and YH get {0, 0}, since
        ' calculoSARQP never computes those fields.
        VZULim = {50, 4000}
        AptLim = {0, 150}
        LwaLim = {0, 60}
        XLim = {0.3, 8}
        YLim = {0, 0}
        VmaxLim = {0.1, 1.5}
        AthLim = {0, 0}
        AtkLim = {0, 0}
        XkrLim = {0, 0}
        YhLim = {0, 0}
        ILim = {1, 60}
        TvLim = {0.01, 0.6}
    End Sub

    Private Sub adaptaTable()
        ' These columns cover both code layouts. SAR and SAQ rows leave xDifusores, xLargo and
        ' xAncho unset, and SARP rows leave xCubierta unset.
        dtModelos.Columns.Add("xTipo", GetType(System.String))
        dtModelos.Columns.Add("xNW", GetType(System.String))
        dtModelos.Columns.Add("xMaterial", GetType(System.String))
        dtModelos.Columns.Add("xDifusores", GetType(System.String))
        dtModelos.Columns.Add("xLargo", GetType(System.String))
        dtModelos.Columns.Add("xAncho", GetType(System.String))
        dtModelos.Columns.Add("xBarniz", GetType(System.String))
        dtModelos.Columns.Add("xMontaje", GetType(System.String))
        dtModelos.Columns.Add("xCubierta", GetType(System.String))
        dtModelos.AcceptChanges()
    End Sub

    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        ' The part order matches the split in nuevalinea, so Descripcion can read each layout by
        ' position.
        If l("xTipo") = "SARP" Then
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("xTipo"), l("xNW"), l("xMaterial"), l("xDifusores"), l("xLargo"), l("xAncho"), l("xBarniz"), l("xMontaje"))
        End If
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}", l("xTipo"), l("xNW"), l("xMaterial"), l("xBarniz"), l("xMontaje"), l("xCubierta"))
    End Function

    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        ' The extra text is looked up by the number of diffusers.
        Return String.Format("{0}", busTexto("DC_DIFUSORES", CStr(l("RANURAS"))))
    End Function

    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements ISARQP.Descripcion
        Dim d As String() = codigo.Split("-")
        If d(0) = "SARP" Then
            ' The count, length and width parts fill the [N], [L] and [B] placeholders of their
            ' text templates.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}", busTexto("TIPO", d(0)), busTexto("NW", d(1)), busTexto("MATERIAL", d(2)),
                                 busTexto("DIFUSORES", "--").Replace("[N]", d(3)), busTexto("LARGO", "--").Replace("[L]", d(4)), busTexto("ANCHO", "--").Replace("[B]", d(5)),
                                 busTexto("BARNIZ", d(6)), busTexto("MONTAJE", d(7)))
        End If
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5}", busTexto("TIPO", d(0)), busTexto("NW", d(1)), busTexto("MATERIAL", d(2)),
                             busTexto("BARNIZ", d(3)), busTexto("MONTAJE", d(4)), busTexto("CUBIERTA", d(5)))
    End Function

End Class
End Namespace
