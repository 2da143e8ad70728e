' Builds the list of DQJAR diffuser models that match the current selection. The constructor loads
' the model and coefficient tables from the "DQJAR" data source and sets the limit ranges.
' misModelos then adds the code columns to dtModelos, picks candidate rows by TIPO and an optional
' NW, and turns each candidate into a model row. For each candidate, any missing VZU, LWA or APT
' is derived from the given values through that size's coefficients. Only rows that pass
' lineaValida get a code and description and are added.
Imports ZenlaTo.Difusores.datos
Imports BELVOVIA.Calculators.Extensions


Namespace Difusores
Public Class clsDQJAR
    Inherits clsBaseDif
    Implements IDQJAR

#Region "Miembros Privados"
    Protected dtPatron As DataTable
    Protected Coef As New DataSet

#End Region


#Region "Metodos Privados"

    Public Sub New()
        MyBase.New()
        SLdata = New clsSacaDatosDifusores("DQJAR")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Order matters: adaptaTable must add the x columns before nuevalinea writes them, and
    ''' creaPatron must fill dtPatron before llenaTIPOs reads it.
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
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.AcceptChanges()

        ' A zero miNW drops the NW condition; e.g. miTIPO "A" with miNW 0 gives "TIPO = 'A' ", and
        ' with miNW 200 gives "TIPO = 'A'  AND NW = 200".
        Dim miSql As String = $"TIPO = '{miTIPO}' {If(miNW <> 0, " AND NW = " & miNW, "")}"

        For Each row In Difusores.Tables(1).Select(miSql)
            dtPatron.ImportRow(row)
        Next
    End Sub

    Private Sub llenaTIPOs()
        For Each l As DataRow In dtPatron.Rows
            unDQJAR(l)
        Next
    End Sub

    Private Sub unDQJAR(linea As DataRow)

        Dim la As DataRow = nuevalinea(dtModelos)
        la("TIPO") = linea("TIPO")
        la("NW") = linea("NW")

        ' Overwrites the NW segment taken from _xCodigo, so each generated code carries the
        ' candidate's own size rather than the one in the template code.
        la("xNW") = linea("NW")


        Dim lc As DataRow = buscaCoe(la)

        ' Each pass fills only fields that are still zero, so once VZU, LWA and APT are all set,
        ' later passes change nothing.
        For i As Integer = 1 To 4
            calculoDQJAR(la, lc)
        Next

        If lineaValida(la) Then
            la("CODIGO") = creaCodigo(la)
            la("TEXTO") = Descripcion(la("CODIGO"))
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
        la("LAMAS") = miVena
        '--------------------
        la("VZU") = miVzu
        '--------------------
        la("LWA") = miLwa
        '--------------------
        la("APT") = miAPT
        '--------------------

        la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)

        la("PRECIO") = 0
        la("PG") = ""

        ' _xCodigo must split into at least nine dash-separated parts, or indexing the array
        ' throws.
        Dim txtListaCod() As String = Me._xCodigo.Split("-")

        la("xTipo") = txtListaCod(0)
        la("xAire") = txtListaCod(1)
        la("xNW") = txtListaCod(2)
        la("xPlacaMaterial") = txtListaCod(3)
        la("xPlacaBarniz") = txtListaCod(4)
        la("xLamasColor") = txtListaCod(5)
        la("xVenaAire") = txtListaCod(6)
        la("xMontaje") = txtListaCod(7)
        la("xUnion") = txtListaCod(8)

        Return (la)
    End Function

    Private Sub calculoDQJAR(ByRef la As DataRow, c As DataRow)

        If c Is Nothing Then Exit Sub

        ' VZU is derived from LWA first; when both LWA and APT are given, APT is then kept as
        ' entered. Example: f105 = 2, f106 = 2, APT = 50 gives VZU = (50/2)^(1/2) = 5 before
        ' miRedondeo.
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo((Math.Exp((la("LWA") - c("f101")) / c("f102"))), 0)
        End If
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo((la("APT") / c("f105")) ^ (1 / c("f106")), 0)
        End If

        ' LWA = f101 + f102·ln(VZU) is the inverse of the VZU-from-LWA formula above, and APT =
        ' f105·VZU^f106 is the inverse of the VZU-from-APT formula.
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(c("f101") + c("f102") * Math.Log(la("VZU")), 0)
        End If

        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(c("f105") * la("VZU") ^ c("f106"), 0)
        End If

    End Sub

    Private Function buscaCoe(linACT As DataRow) As DataRow

        Dim cs As String = "TIPO = '" & linACT("TIPO") & "' AND NW=" & linACT("NW")
        Dim rows As DataRow() = Me.Coef.Tables(1).Select(cs)

        ' Zero matches or several matches both return Nothing, which makes calculoDQJAR leave the
        ' row's values as entered.
        If rows.Length = 1 Then
            buscaCoe = rows(0)
        Else
            buscaCoe = Nothing
        End If

    End Function

    Private Sub iniLimites()
        Dim a() As Integer
        Dim b() As Double

        a = {30, 350} : VZULim = a
        a = {10, 150} : AptLim = a
        a = {20, 55} : LwaLim = a

        ' ReDim allocates a new two-element zero array each time, so no two limits share the same
        ' array.
        ReDim b(0 To 1) : XLim = b
        ReDim b(0 To 1) : YLim = b
        ReDim b(0 To 1) : VmaxLim = b
        ReDim b(0 To 1) : AthLim = b
        ReDim b(0 To 1) : AtkLim = b
        ReDim b(0 To 1) : XkrLim = b
        ReDim b(0 To 1) : YhLim = b
        ReDim b(0 To 1) : ILim = b
        ReDim b(0 To 1) : TvLim = b
    End Sub

    ''' <summary>
    ''' Adding a column name that already exists throws, so this can run only once on the same
    ''' dtModelos.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xPlacaMaterial", GetType(String))
        dtModelos.Columns.Add("xPlacaBarniz", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xVenaAire", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xUnion", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
    Protected Overridable Function creaCodigo(l As DataRow) As String
        Return $"{l("xTipo")}-{l("xAire")}-{l("xNW")}-{l("xPlacaMaterial")}-{l("xPlacaBarniz")}-{l("xLamasColor")}-{l("xVenaAire")}-{l("xMontaje")}-{l("xUnion")}"
    End Function

    ''' <summary>
    ''' Reads the segments by position, so their order must match creaCodigo, and no segment may
    ''' itself contain a dash.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String Implements IDQJAR.Descripcion

        Dim texto() As String = codigo.Split("-")

        Return $"{busTexto("TIPO", texto(0))} | {busTexto("AIRE", texto(1))} | {busTexto("NW", texto(2))} | {busTexto("MATERIAL", texto(3))} | {busTexto("BARNIZ", texto(4))} | {busTexto("COLORLAMA", texto(5))} | {busTexto("VENAAIRE", texto(6))} | {busTexto("MONTAJE", texto(7))} | {busTexto("PIEZAUNION", texto(8))}"
    End Function

#End Region

End Class
End Namespace
