Namespace Difusores
''' <summary>
''' Four-way square diffusers 4DE: fin direction (LAMAS H/V) and slide damper (OPC SAK/SSK).
''' Calculated as cls4DF, with the coefficients of its own size, air, fins and damper.
''' </summary>
Public Class cls4DE : Inherits clsBaseDif : Implements I4DE
    ''' <summary>
    ''' Holds the TIPO and NW of each size to model, filled by creaPatron; llenaTIPOs turns each row
    ''' into at most one model row.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' The COE data; buscaCoe searches its second table.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' Coefficients and limits are loaded here once, before any misModelos call reads them.
    ''' </summary>
    Public Sub New()
        SLdata = New Global.ZenlaTo.Difusores.datos.clsSacaDatosDifusores("4DE")
        Me.Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable adds the ten x columns that nuevalinea writes, and creaPatron
    ''' fills dtPatron before llenaTIPOs walks it.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    ''' <summary>
    ''' With miTIPO 4DE and miNW 300 the filter is TIPO = '4DE'  AND NW = 300, and each matching row
    ''' of the model data's second table becomes a pattern.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("NW", GetType(System.Int32))
        dtPatron.AcceptChanges()

        ' When miNW is 0 every size of the type becomes a pattern.
        Dim strFILTRO As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW = 0, "", " AND NW = " & miNW))
        For Each fila As DataRow In Me.Difusores.Tables(1).Select(strFILTRO)
            dtPatron.ImportRow(fila)
        Next
    End Sub

    ''' <summary>
    ''' Clears listDifusores first. Sizes without coefficients, or rows that fail lineaValida, add
    ''' nothing.
    ''' </summary>
    Private Sub llenaTIPOs()
        listDifusores.Clear()
        For Each linea As DataRow In dtPatron.Rows
            un4DE(linea)
        Next
    End Sub

    ''' <summary>
    ''' Starts from the form's values and then takes TIPO and NW from the pattern. xNW is
    ''' overwritten, so the code carries the pattern's size instead of the form's.
    ''' </summary>
    Private Sub un4DE(ByVal linea As DataRow)
        Dim lin As DataRow = nuevalinea(dtModelos)
        lin.Item("TIPO") = linea.Item("TIPO")
        lin.Item("NW") = linea.Item("NW")
        lin.Item("xNW") = linea.Item("NW")

        Dim coe As DataRow = buscaCoe(lin)
        ' A size without coefficients gives no model.
        If coe Is Nothing Then Exit Sub

        ' Four passes let values found late in one pass feed earlier formulas in the next. With
        ' only VMAX and X given, the first pass finds VZU from VMAX, and the second derives LWA
        ' and APT from that VZU.
        For i As Integer = 1 To 4
            calculo4DE(lin, coe)
        Next

        ' Only valid rows get a code and texts, join dtModelos and are counted.
        If lineaValida(lin) Then
            lin.Item("CODIGO") = CreaCodigo(lin)
            lin.Item("TEXTO") = Descripcion(lin.Item("CODIGO"))
            lin.Item("DC_TEXTO") = SacaTextoDC(lin)
            dtModelos.Rows.Add(lin)
            miConteo += 1
            RowToObject(lin)
        End If
    End Sub

    ''' <summary>
    ''' Fills every column from the form's mi values. Empty text values become empty strings, and an
    ''' empty miAire becomes Z.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lin As DataRow = addLin(dtModelos)
        lin("TIPO") = ""
        lin("NW") = 0
        lin("COMPUERTA") = miCompuerta
        lin("OPCIONES") = ""
        lin("SAK") = If(String.IsNullOrEmpty(miOpc), "", miOpc)
        lin("AIRE") = If(miAire = "", "Z", miAire)
        lin("LAMAS") = If(String.IsNullOrEmpty(miLama), "", miLama)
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
        lin("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        lin("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        lin("PRECIO") = 0
        lin("PG") = ""

        ' The ten parts of the form's codigoOn, e.g. 4DE-Z-000-SB-9010-L9010-H-SM-SN-B0.
        Dim xCodisArr() As String = _xCodigo.Split("-"c)
        ' _xCodigo needs at least ten dash-separated parts, otherwise the indexing below throws
        ' IndexOutOfRangeException.
        lin("xTipo") = xCodisArr(0)
        lin("xAire") = xCodisArr(1)
        lin("xNW") = xCodisArr(2)
        lin("xMaterial") = xCodisArr(3)
        lin("xBarniz") = xCodisArr(4)
        lin("xLamasColor") = xCodisArr(5)
        lin("xVenaAire") = xCodisArr(6)
        lin("xMontaje") = xCodisArr(7)
        lin("xCompuerta") = xCodisArr(8)
        lin("xCubierta") = xCodisArr(9)
        Return lin
    End Function

    ''' <summary>
    ''' The formulas of cls4DF: zero means unknown, each field is filled only from known ones.
    ''' </summary>
    Private Sub calculo4DE(ByRef la As DataRow, ByVal k As DataRow)
        ' VZU is sought from LWA before APT, so when both are given LWA decides VZU and the given
        ' APT is kept, not recomputed. A missing LWA is then A1 + B1·ln(VZU) and APT is
        ' (VZU/CW)^B2·1.2. With A1 10, B1 10 and VZU 100, LWA is 10 + 10·4.605, about 56.
        If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then
            la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - k.Item("A1")) / k.Item("B1")), 0)
        End If
        If la.Item("VZU") = 0 And la.Item("APT") <> 0 Then
            la.Item("VZU") = calGen.miRedondeo(k.Item("CW") * (la.Item("APT") / 1.2) ^ (1 / k.Item("B2")), 0)
        End If
        If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
            la.Item("LWA") = calGen.miRedondeo(k.Item("A1") + k.Item("B1") * Math.Log((la.Item("VZU"))), 0)
        End If
        If la.Item("APT") = 0 And la.Item("VZU") <> 0 Then
            la.Item("APT") = calGen.miRedondeo(((la.Item("VZU") / k.Item("CW")) ^ k.Item("B2")) * 1.2, 0)
        End If
        ' Return air has no jet.
        If la.Item("AIRE") = "A" Then Exit Sub

        ' The relation VMAX = KV·VZU^NV·X^MV is solved for whichever of the three is the only one
        ' missing.
        If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then
            la.Item("VMAX") = calGen.miRedondeo(k.Item("KV") * (la.Item("VZU") ^ k.Item("NV")) * (la.Item("X") ^ k.Item("MV")), 2)
        End If
        If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then
            la.Item("VZU") = calGen.miRedondeo((la.Item("VMAX") / (k.Item("KV") * (la.Item("X") ^ k.Item("MV")))) ^ (1 / k.Item("NV")), 0)
        End If
        If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then
            la.Item("X") = calGen.miRedondeo((la.Item("VMAX") / (k.Item("KV") * (la.Item("VZU") ^ k.Item("NV")))) ^ (1 / k.Item("MV")), 1)
        End If
        ' The same holds for XKR = KX·ATOK^NX·VZU^MX.
        If la.Item("XKR") = 0 And la.Item("VZU") <> 0 And la.Item("ATOK") <> 0 Then
            la.Item("XKR") = calGen.miRedondeo(k.Item("KX") * (la.Item("ATOK") ^ k.Item("NX")) * (la.Item("VZU") ^ k.Item("MX")), 1)
        End If
        If la.Item("VZU") = 0 And la.Item("XKR") <> 0 And la.Item("ATOK") <> 0 Then
            la.Item("VZU") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * (la.Item("ATOK") ^ k.Item("NX")))) ^ (1 / k.Item("MX")), 0)
        End If
        If la.Item("ATOK") = 0 And la.Item("VZU") <> 0 And la.Item("XKR") <> 0 Then
            la.Item("ATOK") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * (la.Item("VZU") ^ k.Item("MX")))) ^ (1 / k.Item("NX")), 1)
        End If
        If la.Item("TV") = 0 And la.Item("X") <> 0 Then
            la.Item("TV") = calGen.miRedondeo(k.Item("KR") * la.Item("X") ^ k.Item("NR"), 3)
        End If
        If la.Item("X") = 0 And la.Item("TV") <> 0 Then
            la.Item("X") = calGen.miRedondeo((la.Item("TV") / k.Item("KR")) ^ (1 / k.Item("NR")), 1)
        End If
        If la.Item("I") = 0 And la.Item("TV") <> 0 Then
            la.Item("I") = calGen.miRedondeo(1 / la.Item("TV"), 2)
        End If
        If la.Item("TV") = 0 And la.Item("I") <> 0 Then
            la.Item("TV") = calGen.miRedondeo(1 / la.Item("I"), 3)
        End If
    End Sub

    ''' <summary>
    ''' Nothing unless exactly one row matches. Return air ignores the fin direction.
    ''' </summary>
    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' Example filter: TIPO ='4DE' AND AIRE ='Z' AND NW=300 AND COMPUERTA =1 AND LAMAS = 'H'.
        Dim Filtro As String = String.Format("TIPO ='{0}' AND AIRE ='{1}' AND NW={2} AND COMPUERTA ={3}{4}", linACT.Item("TIPO"), linACT.Item("AIRE"), linACT.Item("NW"), linACT.Item("COMPUERTA"),
                                             If(linACT.Item("AIRE") = "A", "", String.Format(" AND LAMAS = '{0}'", linACT.Item("LAMAS"))))
        Dim coelia() As DataRow = Coef.Tables(1).Select(Filtro)
        ' Zero matches and several matches both give Nothing, and un4DE then skips the size.
        Return If(coelia.Length = 1, coelia(0), Nothing)
    End Function

    ''' <summary>
    ''' Each array holds two bounds, the lower one first; AthLim has both set to 0.
    ''' </summary>
    Private Sub iniLimites()
        VZULim = {100, 2500}
        AptLim = {0, 250}
        LwaLim = {0, 75}
        XLim = {0.5, 10}
        YLim = {0.5, 2}
        VmaxLim = {0.1, 1}
        AthLim = {0, 0}
        AtkLim = {4, 12}
        XkrLim = {1, 10}
        YhLim = {1, 10}
        ILim = {1, 100}
        TvLim = {0.01, 1}
    End Sub

    ''' <summary>
    ''' Adds the ten text columns that nuevalinea fills from _xCodigo and CreaCodigo joins.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(System.String))
        dtModelos.Columns.Add("xAire", GetType(System.String))
        dtModelos.Columns.Add("xNW", GetType(System.String))
        dtModelos.Columns.Add("xMaterial", GetType(System.String))
        dtModelos.Columns.Add("xBarniz", GetType(System.String))
        dtModelos.Columns.Add("xLamasColor", GetType(System.String))
        dtModelos.Columns.Add("xVenaAire", GetType(System.String))
        dtModelos.Columns.Add("xMontaje", GetType(System.String))
        dtModelos.Columns.Add("xCompuerta", GetType(System.String))
        dtModelos.Columns.Add("xCubierta", GetType(System.String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins the parts in the order nuevalinea split them. A form code
    ''' 4DE-Z-000-SB-9010-L9010-H-SM-SN-B0 with a pattern of NW 300 becomes
    ''' 4DE-Z-300-SB-9010-L9010-H-SM-SN-B0.
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", l.Item("xTipo"), l.Item("xAire"), l.Item("xNW"), l.Item("xMaterial"), l.Item("xBarniz"),
                             l.Item("xLamasColor"), l.Item("xVenaAire"), l.Item("xMontaje"), l.Item("xCompuerta"), l.Item("xCubierta"))
    End Function

    ''' <summary>
    ''' Looks up the COMPUERTA value under the DC_COMPUERTA key.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        Return String.Format("{0}", busTexto("DC_COMPUERTA", CStr(l.Item("COMPUERTA"))))
    End Function

    ''' <summary>
    ''' Each of the ten parts is looked up under its own key, in code order, and the texts are
    ''' joined with " | ". A code with fewer than ten parts throws IndexOutOfRangeException.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements I4DE.Descripcion
        Dim c() As String = codigo.Split("-"c)
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}",
                             busTexto("TIPO", c(0)), busTexto("AIRE", c(1)), busTexto("NW", c(2)), busTexto("MATERIAL", c(3)), busTexto("BARNIZ", c(4)),
                             busTexto("LAMASCOLOR", c(5)), busTexto("VENAAIRE", c(6)), busTexto("MONTAJE", c(7)), busTexto("COMPUERTA", c(8)), busTexto("CUBIERTA", c(9)))
    End Function

End Class
End Namespace
