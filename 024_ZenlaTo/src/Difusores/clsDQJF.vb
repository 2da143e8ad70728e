' Builds DQJF diffuser models that are calculated as DQJ-R-SR units. The constructor loads the
' "DQJ" model and coefficient tables and keeps a clsDQJ instance for the shared air calculations.
' misModelos adds thirteen code columns, filters pattern rows by air type, slats, ceiling and an
' NW comparison, and runs each candidate through clsDQJ with coefficients matched on size, air,
' damper and, for non-"A" air, slats and ceiling. Valid rows are renamed to DQJF-R-SR, get FrLwa
' applied when LWA is 50 or less, and are given a code, a description and a damper/ceiling text
' before being added.
Imports ZenlaTo.Difusores.datos
Imports BELVOVIA.Calculators.Extensions

Namespace Difusores
Public Class clsDQJF
    Inherits clsBaseDif
    Implements IDQJF

#Region "Miembros Privados"
    ''' <summary>
    ''' Supplies calculoDQJ and FrLwa, which fill in and adjust each candidate row.
    ''' </summary>
    Protected dqjService As clsDQJ
    Protected dtPatron As DataTable
    Protected Coef As New DataSet

#End Region

#Region "Metodos Privados"

    Public Sub New()
        MyBase.New()
        dqjService = New clsDQJ()
        SLdata = New clsSacaDatosDifusores("DQJ")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
    Public Overrides Sub misModelos()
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
        dtPatron.Columns.Add("COMPUERTA", GetType(Integer))
        dtPatron.Columns.Add("TEMPERATURA", GetType(String))
        dtPatron.Columns.Add("TECHO", GetType(String))
        dtPatron.Columns.Add("SAK", GetType(String))
        dtPatron.AcceptChanges()

        ' Candidates always come from the DQJ-R-SR rows; the DQJF type is applied only in unDQJF
        ' after validation.
        Dim miSql As String = "TIPO = 'DQJ-R-SR' AND "

        Dim elAire As String = If(miAire = "", "Z", miAire)

        ' Slat and ceiling filters apply only when the effective air type is "Z", which is also
        ' used when miAire is empty.
        If elAire = "Z" Then miSql &= "LAMAS = '" & miLama & "' AND TECHO = '" & miTecho & "' AND "

        miSql &= "AIRE = '" & elAire & "'"

        ' miNWx chooses the comparison: 0 means equal, 1 means up to, and 2 means from miNW
        ' upward. Example: miAire "", miLama "H", miTecho "T", miNW 400, miNWx 1 gives "TIPO =
        ' 'DQJ-R-SR' AND LAMAS = 'H' AND TECHO = 'T' AND AIRE = 'Z' AND NW <= 400". Any other
        ' miNWx adds no size filter.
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


        For Each row In Difusores.Tables(1).Select(miSql)
            ' Rows of size 625 are never imported, whatever the NW filter.
            If row("NW") <> "625" Then dtPatron.ImportRow(row)
        Next
    End Sub

    Private Sub llenaTIPOs()
        ' Clears the list first, so each misModelos call starts from an empty listDifusores.
        listDifusores.Clear()
        For Each l As DataRow In dtPatron.Rows
            unDQJF(l)
        Next
    End Sub

    Private Sub unDQJF(linea As DataRow)

        Dim la As DataRow = nuevalinea(dtModelos)
        la("TIPO") = "DQJ-R-SR"
        la("NW") = linea("NW")
        la("xNW") = linea("NW")
        ' The air-vane segment comes from miVena, not from _xCodigo.
        la("xVenaAire") = miVena

        ' Lookup uses TIPO "DQJ-R-SR", which is set just above; the rename to DQJF happens only
        ' after the calculation.
        Dim lc As DataRow = buscaCoe(la)

        For i As Integer = 1 To 4
            dqjService.calculoDQJ(la, lc)
        Next

        If lineaValida(la) Then
            ' lineaValida has already checked the row while TIPO was still DQJ-R-SR. The code's
            ' type segment comes from xTipo, not from this column.
            la("TIPO") = "DQJF-R-SR"
            ' FrLwa runs only for valid rows with LWA at or below 50, after the four calculation
            ' passes.
            If la("LWA") <= 50 Then dqjService.FrLwa(la)
            la("CODIGO") = CreaCodigo(la)
            la("TEXTO") = Descripcion(la("CODIGO"))
            la("DC_TEXTO") = SacaTextoDC(la)
            dtModelos.Rows.Add(la)
            miConteo += 1
            RowToObject(la)
        End If

    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim la = addLin(dtModelos)
        la("TIPO") = ""
        la("NW") = 0
        '--------------------
        la("AIRE") = If(miAire = "", "Z", miAire)
        '--------------------
        la("COMPUERTA") = miCompuerta
        '--------------------
        la("TEMPERATURA") = ""
        '--------------------
        la("LAMAS") = miLama
        '--------------------
        la("TECHO") = miTecho
        '--------------------
        la("SAK") = ""
        '--------------------
        la("ACCESORIO") = ""
        '--------------------
        la("VZU") = miVzu
        '--------------------
        la("LWA") = miLwa
        '--------------------
        la("APT") = miAPT
        '--------------------
        la("X") = miX
        '--------------------
        la("Y") = miY
        '--------------------
        la("VMAX") = miVMAX
        '--------------------
        la("ATOH") = miATOH
        '--------------------
        la("ATOK") = miATOK
        '--------------------
        la("XKR") = miXKR
        '--------------------
        la("YH") = miYH
        '--------------------
        la("I") = miI
        '--------------------
        la("TV") = miTV
        '--------------------
        la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)

        la("PRECIO") = 0
        la("PG") = ""

        ' _xCodigo must split into at least thirteen dash-separated parts, or indexing the array
        ' throws.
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


        Return (la)
    End Function

    Private Function buscaCoe(linACT As DataRow) As DataRow
        ' Adds COMPUERTA to the match, plus LAMAS and TECHO unless AIRE is "A". Returns Nothing
        ' unless exactly one coefficient row matches.
        Dim cs As String = "TIPO ='DQJ-R-SR' AND NW =" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND COMPUERTA=" & CInt(linACT("COMPUERTA")) & If(linACT("AIRE") = "A", "", " AND LAMAS ='" & linACT("LAMAS") & "' AND TECHO ='" & linACT("TECHO") & "'")
        Dim rows As DataRow() = Me.Coef.Tables(1).Select(cs)

        If rows.Length = 1 Then
            buscaCoe = rows(0)
        Else
            buscaCoe = Nothing
        End If

    End Function

    Private Sub iniLimites()
        Dim a() As Integer
        Dim b() As Double

        ' Unlike DQJAR, every limit here gets a real range; the integer ranges go to VZU, APT and
        ' LWA, and the double ranges to the other limits.
        a = {75, 3000} : VZULim = a
        a = {0, 300} : AptLim = a
        a = {0, 70} : LwaLim = a

        b = {0.5, 10.0} : XLim = b
        b = {0.5, 3} : YLim = b
        b = {0.1, 2.7} : VmaxLim = b

        b = {3.0, 25} : AthLim = b
        b = {3.0, 15} : AtkLim = b
        b = {0.5, 10} : XkrLim = b
        b = {1, 10} : YhLim = b
        b = {1, 150} : ILim = b
        b = {0.01, 0.4} : TvLim = b
    End Sub

    Private Sub adaptaTable()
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

    ''' <summary>
    ''' Joins the thirteen x columns with dashes in the order Descripcion expects.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        Return $"{l("xTipo")}-{l("xEjecucion")}-{l("xLamasPosicion")}-{l("xAire")}-{l("xNW")}-{l("xMaterial")}-{l("xBarniz")}-{l("xEsquema")}-{l("xLamas")}-{l("xLamasColor")}-{l("xVenaAire")}-{l("xMontaje")}-{l("xCubierta")}"
    End Function

    Protected Overrides Function SacaTextoDC(l As DataRow) As String

        ' Builds the damper and ceiling texts from the row's COMPUERTA and TECHO values; this
        ' result goes to DC_TEXTO, separate from the code-based TEXTO.
        Return $"{busTexto("DC_COMPUERTA", CStr(l("COMPUERTA")))} | {busTexto("DC_TECHO", CStr(l("TECHO")))}"
    End Function

    ''' <summary>
    ''' Maps each of the thirteen positions to its lookup key; a segment that itself contains a dash
    ''' would shift every later lookup.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String Implements IDQJF.Descripcion

        Dim texto() As String = codigo.Split("-")

        Return $"{busTexto("TIPO", texto(0))} | {busTexto("EJECUCION", texto(1))} | {busTexto("LAMASPOSICION", texto(2))} | " &
                        $"{busTexto("AIRE", texto(3))} | {busTexto("NW", texto(4))} | {busTexto("MATERIAL", texto(5))} | " &
                        $"{busTexto("BARNIZ", texto(6))} | {busTexto("ESQUEMA", texto(7))} | {busTexto("LAMAS", texto(8))} | " &
                        $"{busTexto("LAMASCOLOR", texto(9))} | {busTexto("VENAAIRE", texto(10))} | {busTexto("MONTAJE", texto(11))} | " &
                        $"{busTexto("CUBIERTA", texto(12))}"
    End Function

#End Region

End Class
End Namespace
