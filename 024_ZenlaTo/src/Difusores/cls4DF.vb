' Builds the catalog of model rows for the 4DF diffuser type. The constructor loads the model and
' coefficient data sets and sets the value limits. misModelos then widens dtModelos, selects the
' pattern rows that match miTIPO and miNW, and turns each one into a model row. Each new row is
' seeded from the user's inputs, gets its coefficient row, and has its missing physical values
' derived from the given ones before it is checked, coded, described and added. The six code parts
' set in nuevalinea are joined by CreaCodigo and split back out by Descripcion.
Namespace Difusores
Public Class cls4DF : Inherits clsBaseDif : Implements I4DF
    Protected dtPatron As DataTable
    Protected Coef As New DataSet

    Public Sub New()
        ' The "MOD" and "COE" data sets both come from this loader, and later code reads only
        ' their second table, Tables(1).
        SLdata = New Global.ZenlaTo.Difusores.datos.clsSacaDatosDifusores("4DF")
        Me.Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        ' miConteo counts the rows that un4DF adds and starts at zero for each new instance.
        miConteo = 0
    End Sub

    ''' <summary>
    ''' crea la tabla de patrones 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub misModelos()
        ' adaptaTable must run first so the x-columns exist when nuevalinea fills them.
        ' Columns.Add throws on a duplicate name, so misModelos can run only once per dtModelos.
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("NW", GetType(System.Int32))
        dtPatron.AcceptChanges()

        ' A miNW of 0 means no NW filter, so every NW for miTIPO is taken. For example, TIPO A
        ' with NW 3 gives "TIPO = 'A'  AND NW = 3".
        Dim strFILTRO As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW = 0, "", " AND NW = " & miNW))
        Dim filasBuscadas() As DataRow = Me.Difusores.Tables(1).Select(strFILTRO)
        For Each fila As DataRow In filasBuscadas
            ' ImportRow copies only the values of columns whose names match, so each pattern row
            ' keeps just TIPO and NW.
            dtPatron.ImportRow(fila)
        Next
    End Sub

    Private Sub llenaTIPOs()
        For Each linea As DataRow In dtPatron.Rows
            un4DF(linea)
        Next
    End Sub

    ''' <summary>
    ''' ponese Caudal
    ''' X      Alcance
    ''' Y      AlcanceResidual
    ''' Vmax velMaxima
    ''' Ath altura penetracion 
    ''' AtK distancia
    ''' XKR velocidad eje
    ''' YH anchura
    ''' Tvr perimetro
    ''' I    LengthChar
    ''' TemVar
    ''' </summary>
    ''' <param name="linea">resto de datos existentes</param>
    ''' <remarks></remarks>
    Private Sub un4DF(ByVal linea As DataRow)
        Dim lin As DataRow = nuevalinea(dtModelos)
        lin.Item("TIPO") = linea.Item("TIPO")
        lin.Item("NW") = linea.Item("NW")
        ' This replaces the third part taken from _xCodigo in nuevalinea, so the code carries the
        ' pattern's NW.
        lin.Item("xNW") = linea.Item("NW")

        Dim coe As DataRow = buscaCoe(lin)

        ' Without exactly one matching coefficient row, no values are derived, and the row reaches
        ' lineaValida with only the user's inputs.
        If coe IsNot Nothing Then
            ' One pass can fill a value after the formulas that need it have already run, so
            ' repeated passes let results feed each other. For example, with only XKR and ATOK
            ' given, pass one derives VZU near its end, and pass two fills LWA and APT from it.
            For i As Integer = 1 To 4
                calculo4DF(lin, coe)
            Next
        End If

        If lineaValida(lin) Then
            lin.Item("CODIGO") = CreaCodigo(lin)
            lin.Item("TEXTO") = SacaTexto(lin)
            lin.Item("DC_TEXTO") = sacaTextoDC(lin)

            ' Only rows that pass lineaValida are added, counted and passed to RowToObject.
            dtModelos.Rows.Add(lin)
            miConteo += 1
            RowToObject(lin)
        End If


    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lin As DataRow = addLin(dtModelos)
        lin("TIPO") = ""
        lin("NW") = 0
        lin("COMPUERTA") = miCompuerta
        lin("OPCIONES") = ""
        lin("SAK") = ""
        ' An empty miAire falls back to "Z", and buscaCoe then matches that value against the AIRE
        ' column of the coefficients.
        lin("AIRE") = If(miAire = "", "Z", miAire)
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
        ' nueva linea
        lin("PRECIO") = 0
        lin("PG") = ""

        ' _xCodigo must split on '-' into at least six parts, or the indexing below throws.
        Dim xCodisArr() As String = _xCodigo.Split("-"c)

        lin("xTipo") = xCodisArr(0)
        lin("xAire") = xCodisArr(1)
        lin("xNW") = xCodisArr(2)
        lin("xPlacaMaterial") = xCodisArr(3)
        lin("xPlacaBarniz") = xCodisArr(4)
        lin("xMontaje") = xCodisArr(5)

        Return lin
    End Function

    Private Sub calculo4DF(ByRef la As DataRow, ByVal k As DataRow)
        ' Each block fills a field only while it is still zero, so zero means unknown and values
        ' the user gave are never overwritten. This block gets VZU by inverting the LWA formula
        ' below.
        If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then 'V
            la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - k.Item("A1")) / k.Item("B1")), 0)
        End If
        ' This runs only if LWA did not already supply VZU, so LWA takes precedence when both are
        ' given.
        If la.Item("VZU") = 0 And la.Item("APT") <> 0 Then 'VZU
            ' This is the inverse of APT = 1.2*(VZU/CW)^B2. With CW=50, B2=2 and APT=120, VZU =
            ' 50*(100)^(1/2) = 500.
            la.Item("VZU") = calGen.miRedondeo(k.Item("CW") * (la.Item("APT") / 1.2) ^ (1 / k.Item("B2")), 0)
        End If
        '-----------------------------
        If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then 'LWA
            ' With A1 = -20, B1 = 10 and VZU = 1000, LWA = -20 + 10 * ln(1000) = 49.08, rounded to
            ' about 49.
            la.Item("LWA") = calGen.miRedondeo(k.Item("A1") + k.Item("B1") * Math.Log((la.Item("VZU"))), 0)
        End If
        If la.Item("APT") = 0 And la.Item("VZU") <> 0 Then 'APT
            ' With CW=50, B2=2 and VZU=500, APT = 10^2 * 1.2 = 120.
            la.Item("APT") = calGen.miRedondeo(((la.Item("VZU") / k.Item("CW")) ^ k.Item("B2")) * 1.2, 0)
        End If
        '-----------------------------
        If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then 'VMAXZ
            ' VMAX = KV * VZU^NV * X^MV, and the next two blocks solve the same relation for VZU
            ' or X. With KV = 0.01, NV = 0.5, MV = -1, VZU = 400 and X = 2, VMAX = 0.01 * 20 * 0.5
            ' = 0.1.
            la.Item("VMAX") = calGen.miRedondeo(k.Item("KV") * (la.Item("VZU") ^ k.Item("NV")) * (la.Item("X") ^ k.Item("MV")), 2)
        End If
        If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then 'VZU
            la.Item("VZU") = calGen.miRedondeo((la.Item("VMAX") / (k.Item("KV") * (la.Item("X") ^ k.Item("MV")))) ^ (1 / k.Item("NV")), 0)
        End If
        If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then 'X
            la.Item("X") = calGen.miRedondeo((la.Item("VMAX") / (k.Item("KV") * (la.Item("VZU") ^ k.Item("NV")))) ^ (1 / k.Item("MV")), 1)
        End If
        '-----------------------------
        If la.Item("XKR") = 0 And la.Item("VZU") <> 0 And la.Item("ATOK") <> 0 Then 'XKR
            ' XKR = KX * ATOK^NX * VZU^MX, and the next two blocks solve it for VZU and ATOK the
            ' same way.
            la.Item("XKR") = calGen.miRedondeo(k.Item("KX") * (la.Item("ATOK") ^ k.Item("NX")) * (la.Item("VZU") ^ k.Item("MX")), 1)
        End If
        If la.Item("VZU") = 0 And la.Item("XKR") <> 0 And la.Item("ATOK") <> 0 Then 'VZU
            la.Item("VZU") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * (la.Item("ATOK") ^ k.Item("NX")))) ^ (1 / k.Item("MX")), 0)
        End If
        If la.Item("ATOK") = 0 And la.Item("VZU") <> 0 And la.Item("XKR") <> 0 Then 'ATOK
            la.Item("ATOK") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * (la.Item("VZU") ^ k.Item("MX")))) ^ (1 / k.Item("NX")), 1)
        End If
        '-----------------------------
        If la.Item("TV") = 0 And la.Item("X") <> 0 Then 'TV
            la.Item("TV") = calGen.miRedondeo(k.Item("KR") * la.Item("X") ^ k.Item("NR"), 3)
        End If
        If la.Item("X") = 0 And la.Item("TV") <> 0 Then 'X
            la.Item("X") = calGen.miRedondeo((la.Item("TV") / k.Item("KR")) ^ (1 / k.Item("NR")), 1)
        End If
        '-----------------------------
        If la.Item("I") = 0 And la.Item("TV") <> 0 Then 'It
            la.Item("I") = calGen.miRedondeo(1 / la.Item("TV"), 2)
        End If
        If la.Item("TV") = 0 And la.Item("I") <> 0 Then 'Tr
            la.Item("TV") = calGen.miRedondeo(1 / la.Item("I"), 3)
        End If
    End Sub

    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' NW and COMPUERTA go into the filter unquoted and are compared as numbers, while MODELO
        ' and AIRE are compared as quoted strings.
        Dim Filtro As String = String.Format("MODELO ='{0}' AND AIRE ='{1}' AND NW={2} AND DK ={3}", linACT.Item("TIPO"), linACT.Item("AIRE"), linACT.Item("NW"), linACT.Item("COMPUERTA"))

        Dim coelia() As DataRow = Coef.Tables(1).Select(Filtro)
        ' Both zero matches and duplicate matches return Nothing, so an ambiguous coefficient
        ' table makes un4DF skip the calculation.
        If coelia.Length = 1 Then
            Return coelia(0)
        Else
            Return Nothing
        End If
    End Function

    Private Sub iniLimites()
        ' Each array is a pair of two values with the first not above the second, and each is
        ' stored in an inherited limit field. ATOH is fixed at 0 to 0.
        Dim VZUl() As Int32 = {100, 2500}
        Dim Aptl() As Int32 = {0, 250}
        Dim Lwal() As Int32 = {0, 75}
        Dim X() As Double = {0.5, 10}
        Dim Y() As Double = {0.5, 2}
        Dim Vmax() As Double = {0.1, 1}
        Dim ATOH() As Double = {0, 0}
        Dim ATOK() As Double = {4, 12}
        Dim XKR() As Double = {1, 10}
        Dim YH() As Double = {1, 10}
        Dim I() As Double = {1, 100}
        Dim TV() As Double = {0.01, 1}

        VZULim = VZUl
        AptLim = Aptl
        LwaLim = Lwal
        XLim = X
        YLim = Y
        VmaxLim = Vmax
        AthLim = ATOH
        AtkLim = ATOK
        XkrLim = XKR
        YhLim = YH
        ILim = I
        TvLim = TV
    End Sub

    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(System.String))
        dtModelos.Columns.Add("xAire", GetType(System.String))
        dtModelos.Columns.Add("xNW", GetType(System.String))
        dtModelos.Columns.Add("xPlacaMaterial", GetType(System.String))
        dtModelos.Columns.Add("xPlacaBarniz", GetType(System.String))
        dtModelos.Columns.Add("xMontaje", GetType(System.String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' forma el Codigo unico a partir de la linea
    ''' </summary>
    ''' <param name="l"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        ' The six x-columns are joined with '-' in the order Descripcion reads them back, so a
        ' part that contains '-' would shift every later part.
        Dim cod As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}",
                                          l.Item("xTipo"),
                                          l.Item("xAire"),
                                          l.Item("xNW"),
                                          l.Item("xPlacaMaterial"),
                                          l.Item("xPlacaBarniz"),
                                          l.Item("xMontaje"))
        Return cod
    End Function

    Protected Overrides Function SacaTexto(ByVal l As DataRow) As String
        ' This gives the same text Descripcion builds from a code, but reads the parts straight
        ' from the row's columns.
        Dim cod As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5}",
                                          busTexto("TIPO", CStr(l.Item("xTipo"))),
                                          busTexto("AIRE", CStr(l.Item("xAire"))),
                                          busTexto("NW", CStr(l.Item("xNW"))),
                                          busTexto("MATERIAL", CStr(l.Item("xPlacaMaterial"))),
                                          busTexto("BARNIZ", CStr(l.Item("xPlacaBarniz"))),
                                          busTexto("MONTAJE", CStr(l.Item("xMontaje"))))
        Return cod
    End Function

    ''' <summary>
    ''' añade detalles de compuerta descripcion de compuerta
    ''' </summary>
    ''' <param name="l">fila de la tabla modelo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Shadows Function sacaTextoDC(ByVal l As DataRow) As String
        ' The COMPUERTA value is looked up under the DC_COMPUERTA group. The result goes to
        ' DC_TEXTO, kept apart from TEXTO.
        Dim cod As String = String.Format("{0}",
                                          busTexto("DC_COMPUERTA", CStr(l.Item("COMPUERTA"))))
        Return cod
    End Function


    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements I4DF.Descripcion
        ' The code must follow the CreaCodigo format. Fewer than six '-'-separated parts makes the
        ' indexing throw, and any extra parts are ignored.
        Dim CodisArray() As String = codigo.Split("-"c)

        Dim TXT As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5}",
                                          busTexto("TIPO", CodisArray(0)),
                                          busTexto("AIRE", CodisArray(1)),
                                          busTexto("NW", CodisArray(2)),
                                          busTexto("MATERIAL", CodisArray(3)),
                                          busTexto("BARNIZ", CodisArray(4)),
                                          busTexto("MONTAJE", CodisArray(5)))
        Return TXT

    End Function

End Class
End Namespace
