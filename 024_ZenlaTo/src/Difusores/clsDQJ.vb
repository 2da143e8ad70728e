Imports ZenlaTo.Difusores.datos

Namespace Difusores
''' <summary>
''' Square ceiling diffusers DQJ. TIPO is "type-execution-fins" (for example DQJ-R-SR) and picks
''' the model and coefficient rows. clsDQJF uses calculoDQJ and FrLwa for its own rows.
''' </summary>
Public Class clsDQJ
    Inherits clsBaseDif
    Implements IDQJ

#Region "Miembros Privados"
    ''' <summary>
    ''' Rows of the model table that match the current search. Each creaPatron call rebuilds them,
    ''' and llenaTIPOs walks them, making one candidate model per row.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient tables, loaded once in the constructor. buscaCoe searches only the second table
    ''' for the row that matches a candidate.
    ''' </summary>
    Protected Coef As New DataSet
    ''' <summary>
    ''' Octave band offsets for each air direction. They are built once here, so FrLwa can look them
    ''' up for every model.
    ''' </summary>
    Private listFrs As List(Of Frs)
#End Region

    Public Sub New()
        MyBase.New()
        listFrs = cargaFrs()
        ' The data source must exist before the next two lines read the model and coefficient sets
        ' from it.
        SLdata = New clsSacaDatosDifusores("DQJ")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    Public Overrides Sub misModelos()
        ' Order matters here. The code-part columns must be in dtModelos before nuevalinea writes
        ' them, and llenaTIPOs walks the pattern rows that creaPatron has just built.
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("LAMAS", GetType(String))
        dtPatron.Columns.Add("TECHO", GetType(String))
        dtPatron.AcceptChanges()

        ' As in clsDQJF: LAMAS and TECHO filter only supply air. miNWx 0 = this size, 1 = this
        ' size or smaller, 2 = this size or larger.
        Dim miSql As String = "TIPO = '" & miTIPO & "' AND "
        If miAire = "Z" Then miSql &= "LAMAS = '" & miLama & "' AND TECHO = '" & miTecho & "' AND "
        miSql &= "AIRE = '" & miAire & "'"

        ' With miTIPO "DQJ-R-SR", return air "A", miNW 400 and miNWx 1, the filter reads TIPO =
        ' 'DQJ-R-SR' AND AIRE = 'A' AND NW <= 400. A miNW of 0, or a miNWx outside 0 to 2, adds no
        ' size condition, so every size of the type is kept.
        If miNW <> 0 Then
            Select Case miNWx
                Case 0
                    miSql &= " AND NW = " & miNW
                Case 1
                    miSql &= " AND NW <= " & miNW
                Case 2
                    miSql &= " AND NW >= " & miNW
            End Select
        End If

        ' Only the second table of the model set is searched. ImportRow copies each match, so work
        ' on dtPatron leaves the model set as it was.
        For Each row As DataRow In Difusores.Tables(1).Select(miSql)
            dtPatron.ImportRow(row)
        Next
    End Sub

    Private Sub llenaTIPOs()
        ' The object list is emptied first, so a new search does not keep the models of the
        ' previous one.
        listDifusores.Clear()
        For Each l As DataRow In dtPatron.Rows
            unDQJ(l)
        Next
    End Sub

    Private Sub unDQJ(linea As DataRow)
        ' A size without coefficients is left out, as in clsDQF.
        Try
            ' nuevalinea runs inside the Try. A code with fewer than 13 parts therefore throws
            ' and, like a size with no coefficient row, just leaves this size out.
            Dim la As DataRow = nuevalinea(dtModelos)
            la("TIPO") = linea("TIPO")
            la("NW") = linea("NW")
            ' xNW first holds the size typed in the code. It is replaced by this pattern's own
            ' size, so each model's code names its real size.
            la("xNW") = linea("NW")

            Dim lc As DataRow = buscaCoe(la)
            If lc Is Nothing Then Exit Sub

            For i As Integer = 1 To 4
                calculoDQJ(la, lc)
            Next

            ' Only rows that pass lineaValida get a code and texts, are added to dtModelos and the
            ' object list, and are counted in miConteo.
            If lineaValida(la) Then
                ' Band levels are written only when the overall level is 50 or lower. Above that,
                ' this method does not write the band columns.
                If la("LWA") <= 50 Then FrLwa(la)
                la("CODIGO") = CreaCodigo(la)
                la("TEXTO") = Descripcion(la("CODIGO"))
                la("DC_TEXTO") = SacaTextoDC(la)
                dtModelos.Rows.Add(la)
                miConteo += 1
                RowToObject(la)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim la = addLin(dtModelos)
        la("TIPO") = ""
        la("NW") = 0
        ' An empty air choice is taken as supply air "Z", so the row and the coefficient lookup
        ' never use an empty AIRE.
        la("AIRE") = If(miAire = "", "Z", miAire)
        la("COMPUERTA") = miCompuerta
        la("LAMAS") = miLama
        la("TECHO") = miTecho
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
        ' A null or empty accessory code or text is stored as an empty string.
        la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        la("PRECIO") = 0
        la("PG") = ""

        ' _xCodigo holds the 13 dash-separated parts of the form's codigoOn.
        Dim txtListaCod() As String = Me._xCodigo.Split("-")
        la("xTipo") = txtListaCod(0)
        la("xEjecucion") = txtListaCod(1)
        la("xLamasPosicion") = txtListaCod(2)
        la("xAire") = txtListaCod(3)
        la("xNW") = txtListaCod(4)
        la("xMaterial") = txtListaCod(5)
        la("xBarniz") = txtListaCod(6)
        la("xEsquema") = txtListaCod(7)
        la("xLamas") = txtListaCod(8)
        la("xLamasColor") = txtListaCod(9)
        la("xVenaAire") = txtListaCod(10)
        la("xMontaje") = txtListaCod(11)
        la("xCubierta") = txtListaCod(12)
        Return la
    End Function

    ''' <summary>
    ''' Fills the fields left at zero from the known ones (zero means unknown), as the DQJ family
    ''' does in clsDQJSL. Return air gets flow, pressure and noise only.
    ''' </summary>
    Public Sub calculoDQJ(ByRef la As DataRow, ByVal C As DataRow)
        ' Flow is solved first, from noise or pressure, because every later formula needs VZU. The
        ' noise formula LWA = f101 + f102·ln(VZU) + f111 is inverted here. With f102 = 10, f101 +
        ' f111 = 20 and LWA 43, VZU = e^2.3 ≈ 10.
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - C("f111") - C("f101")) / C("f102")), 0)
        End If
        ' The pressure formula APT = f105·VZU^f106 + f222 is solved for VZU. It is tried only when
        ' the noise gave no flow.
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Pow((la("APT") - C("f222")) / C("f105"), 1 / C("f106")), 0)
        End If
        ' Once VZU is known, whichever of noise and pressure is still zero is computed forward,
        ' rounded to whole units.
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * Math.Log(la("VZU")) + C("f111"), 0)
        End If
        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(C("f105") * la("VZU") ^ C("f106") + C("f222"), 0)
        End If

        ' Return air stops here. Throw, velocity, temperature and induction fields are derived
        ' only for supply air.
        If la("AIRE") = "A" Then Exit Sub

        ' Any LAMAS value other than "V" takes the adjustable-fin formulas. "V" takes the
        ' fixed-fin ones below.
        If la("LAMAS") <> "V" Then ' ---------------------------- LAMAS DIRIGIBLES
            ' VMAX = f201·VZU^f203·X^f202·f299 links velocity, flow and distance. Whichever of the
            ' three is zero is solved from the other two; VMAX and X are kept to two decimals.
            If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / C("f299") / (C("f201") * la("X") ^ C("f202"))) ^ (1 / C("f203")), 0)
            End If
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                la("VMAX") = calGen.miRedondeo(C("f201") * la("VZU") ^ C("f203") * la("X") ^ C("f202") * C("f299"), 2)
            End If
            If la("X") = 0 And la("VMAX") <> 0 And la("VZU") <> 0 Then
                la("X") = calGen.miRedondeo(((la("VMAX") / C("f299") / (C("f201") * la("VZU") ^ C("f203"))) ^ (1 / C("f202"))), 2)
            End If

            ' The same pattern applies to VZU = F301·XKR^F302·ATOK^F303·F399. Any one of flow, XKR
            ' and ATOK is solved from the other two, and the last two are kept to one decimal.
            If la("VZU") = 0 And la("ATOK") <> 0 And la("XKR") <> 0 Then
                la("VZU") = calGen.miRedondeo(C("F301") * la("XKR") ^ C("F302") * la("ATOK") ^ C("F303") * C("F399"), 0)
            End If
            If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                la("ATOK") = calGen.miRedondeo((la("VZU") / C("F399") / (C("F301") * la("XKR") ^ C("F302"))) ^ (1 / C("F303")), 1)
            End If
            If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then
                la("XKR") = calGen.miRedondeo((la("VZU") / C("F399") / (C("F301") * la("ATOK") ^ C("F303"))) ^ (1 / C("F302")), 1)
            End If
        Else ' ------------------ LAMAS FIJAS DE ALETAS
            ' Fixed fins use VZU = f601·YH^f602·ATOH^f603, with no extra factor. Whichever of the
            ' three is zero is solved the same way.
            If la("VZU") = 0 And la("ATOH") <> 0 And la("YH") <> 0 Then
                la("VZU") = calGen.miRedondeo((C("f601") * la("YH") ^ C("f602") * la("ATOH") ^ C("f603")), 0)
            End If
            If la("YH") = 0 And la("VZU") <> 0 And la("ATOH") <> 0 Then
                la("YH") = calGen.miRedondeo((la("VZU") / (C("f601") * la("ATOH") ^ C("f603"))) ^ (1 / C("f602")), 1)
            End If
            If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                la("ATOH") = calGen.miRedondeo((la("VZU") / (C("f601") * la("YH") ^ C("f602"))) ^ (1 / C("f603")), 1)
            End If
        End If
        ' TV = F401·X^F402·F403 and I = F501·X^F502·F503 depend on X alone. So they are filled
        ' from X, or X from them, whatever the fins.
        If la("TV") = 0 And la("X") <> 0 Then
            la("TV") = calGen.miRedondeo(C("F401") * la("X") ^ C("F402") * C("F403"), 2)
        End If
        If la("X") = 0 And la("TV") <> 0 Then
            la("X") = calGen.miRedondeo(((la("TV") / (C("F401") * C("F403"))) ^ (1 / C("F402"))), 2)
        End If
        If la("I") = 0 And la("X") <> 0 Then
            la("I") = calGen.miRedondeo(C("F501") * la("X") ^ C("F502") * C("F503"), 2)
        End If
        If la("X") = 0 And la("I") <> 0 Then
            la("X") = calGen.miRedondeo(((la("I") / (C("F501") * C("F503"))) ^ (1 / C("F502"))), 2)
        End If
    End Sub

    Private Function buscaCoe(linACT As DataRow) As DataRow
        ' For AIRE "A" the lookup ignores LAMAS and TECHO. Nothing unless exactly one row matches.
        Dim cs As String = "TIPO ='" & linACT("TIPO") & "' AND NW =" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND COMPUERTA=" & CInt(linACT("COMPUERTA")) & If(linACT("AIRE") = "A", "", " AND LAMAS ='" & linACT("LAMAS") & "' AND TECHO ='" & linACT("TECHO") & "'")
        ' COMPUERTA goes through CInt, so a value that is not numeric throws here. unDQJ's Try
        ' then skips the size.
        Dim rows As DataRow() = Me.Coef.Tables(1).Select(cs)
        ' Several matching rows count as none, the same as a missing row, so the size is dropped
        ' rather than calculated with one of them.
        Return If(rows.Length = 1, rows(0), Nothing)
    End Function

    Private Sub iniLimites()
        ' Each pair is a lower and an upper bound, in the order lineaValidaLineal in clsDSC reads
        ' them. Flow here runs from 75 to 3000.
        VZULim = {75, 3000}
        AptLim = {0, 300}
        LwaLim = {0, 70}
        XLim = {0.5, 10.0}
        YLim = {0.5, 3}
        VmaxLim = {0.1, 2.7}
        AthLim = {3.0, 25}
        AtkLim = {3.0, 15}
        XkrLim = {0.5, 10}
        YhLim = {1, 10}
        ILim = {1, 150}
        TvLim = {0.01, 0.4}
    End Sub

    Private Sub adaptaTable()
        ' These thirteen columns take the parts of the selection code. nuevalinea fills them, and
        ' CreaCodigo joins them back in the same order.
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xLamasPosicion", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xEsquema", GetType(String))
        dtModelos.Columns.Add("xLamas", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xVenaAire", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xCubierta", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ' The code is rebuilt in the order nuevalinea split it, so Descripcion can split it again
        ' by position.
        Return $"{l("xTipo")}-{l("xEjecucion")}-{l("xLamasPosicion")}-{l("xAire")}-{l("xNW")}-{l("xMaterial")}-{l("xBarniz")}-{l("xEsquema")}-{l("xLamas")}-{l("xLamasColor")}-{l("xVenaAire")}-{l("xMontaje")}-{l("xCubierta")}"
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        ' The damper and ceiling values serve as keys for their texts.
        Return $"{busTexto("DC_COMPUERTA", CStr(l("COMPUERTA")))} | {busTexto("DC_TECHO", CStr(l("TECHO")))}"
    End Function

    Public Overrides Function Descripcion(codigo As String) As String Implements IDQJ.Descripcion
        ' A code with fewer than 13 parts throws when it reads a missing index.
        Dim texto() As String = codigo.Split("-")
        Return $"{busTexto("TIPO", texto(0))} | {busTexto("EJECUCION", texto(1))} | {busTexto("LAMASPOSICION", texto(2))} | " &
                        $"{busTexto("AIRE", texto(3))} | {busTexto("NW", texto(4))} | {busTexto("MATERIAL", texto(5))} | " &
                        $"{busTexto("BARNIZ", texto(6))} | {busTexto("ESQUEMA", texto(7))} | {busTexto("LAMAS", texto(8))} | " &
                        $"{busTexto("LAMASCOLOR", texto(9))} | {busTexto("VENAAIRE", texto(10))} | {busTexto("MONTAJE", texto(11))} | " &
                        $"{busTexto("CUBIERTA", texto(12))}"
    End Function

#Region "Corrección frecuencial"
    ''' <summary>
    ''' Octave bands from LWA: each band is LWA plus the offset of its air direction, floored at 15.
    ''' </summary>
    Public Sub FrLwa(ByRef miLin As DataRow)
        ' An AIRE other than "Z" or "A" finds no entry. Find then returns an Frs with every offset
        ' 0, so each band equals LWA, floored at 15.
        Dim aire As String = miLin("AIRE")
        Dim fr As Frs = listFrs.Find(Function(f) f.Aire = aire)
        ' Example for supply air with LWA 30: the 63 band gives 34, and the 8000 band gives 30 -
        ' 21 = 9, which is raised to the floor of 15.
        miLin("F63str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F63, 0)))
        miLin("F125str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F125, 0)))
        miLin("F250str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F250, 0)))
        miLin("F500str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F500, 0)))
        miLin("F1000str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F1000, 0)))
        miLin("F2000str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F2000, 0)))
        miLin("F4000str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F4000, 0)))
        miLin("F8000str") = Math.Max(15, CInt(Math.Round(miLin("LWA") + fr.F8000, 0)))
    End Sub

    Private Structure Frs
        Public Aire As String
        Public F63 As Double
        Public F125 As Double
        Public F250 As Double
        Public F500 As Double
        Public F1000 As Double
        Public F2000 As Double
        Public F4000 As Double
        Public F8000 As Double
    End Structure

    Private Function cargaFrs() As List(Of Frs)
        ' These offsets are added to LWA band by band, with one entry per air direction.
        Return New List(Of Frs) From {
            New Frs With {.Aire = "Z", .F63 = 4, .F125 = 1, .F250 = -1, .F500 = -3, .F1000 = -6, .F2000 = -10, .F4000 = -15, .F8000 = -21},
            New Frs With {.Aire = "A", .F63 = 6, .F125 = 2, .F250 = 0, .F500 = -3, .F1000 = -6, .F2000 = -9, .F4000 = -14, .F8000 = -20}}
    End Function
#End Region

End Class
End Namespace
