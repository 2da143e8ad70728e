' Builds the model rows for the CDD diffuser family from loaded model and coefficient data.
' misModelos first adds the code columns, then keeps the pattern rows that match the requested
' TIPO and CAUDAL (and NW when miNW is not 0), and passes each one to unCDD. unCDD fills a new row
' from the requested values, finds its one coefficient row, and works out the missing quantities
' with repeated formula passes. It adds the row only if lineaValida accepts it. The product code
' has nine parts joined by dashes, and nuevalinea, CreaCodigo and Descripcion all use the same
' part order.
Imports ZenlaTo.Difusores.datos
Namespace Difusores
Public Class clsCDD
    Inherits clsBaseDif
    Implements ICDD


    Sub New()
        ' The "MOD" dataset supplies the pattern rows and the "COE" dataset supplies the formula
        ' coefficients, both read from their Tables(1).
        SLdata = New clsSacaDatosDifusores("CDD")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    Overrides Sub misModelos()
        ' adaptaTable must run before unCDD, because nuevalinea writes into the x columns that it
        ' adds.
        adaptaTable()
        creaPatron()
        llenaTIPOs()

    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("CAUDAL", GetType(System.String))
        dtPatron.Columns.Add("NW", GetType(System.Int32))
        dtPatron.AcceptChanges()
        ' The NW condition is left out when miNW is 0, so every NW for that type and flow is kept.
        Dim sF As String = String.Format("TIPO = '{0}' AND CAUDAL = '{1}' {2}", miTIPO, miCaudal, If(miNW <> 0, " AND NW = " & miNW, ""))
        For Each l As DataRow In Difusores.Tables(1).Select(sF)
            dtPatron.ImportRow(l)
        Next
    End Sub

    Private Sub llenaTIPOs()
        For Each opCDD As DataRow In dtPatron.Rows
            unCDD(opCDD)
        Next
    End Sub


    Private Sub unCDD(ByVal linea As DataRow)
        ''' <summary>
        ''' Añade una linea a la tabla de modelos
        ''' </summary>

        Try
            Dim lCDD As DataRow = nuevalinea(dtModelos)
            lCDD("TIPO") = linea("TIPO")
            lCDD("NW") = linea("NW")
            ' This replaces the xNW value that nuevalinea took from _xCodigo, so the code carries
            ' this pattern's NW.
            lCDD("xNW") = linea("NW")
            Dim lcoef As DataRow = buscaCoe(lCDD)
            ' If there is no coefficient row or more than one, nothing is calculated and the row
            ' is never added.
            If lcoef Is Nothing Then
                Exit Sub
            End If
            ' Each pass reads values filled in by earlier passes. For example, given only VMAX and
            ' X, pass 1 derives VZU at the VMAX step, but the LWA and APT steps have already been
            ' skipped, so those are filled in pass 2.
            For i As Integer = 1 To 4
                calculoCDD(lCDD, lcoef)
            Next

            If lineaValida(lCDD) Then
                lCDD.Item("CODIGO") = CreaCodigo(lCDD)
                lCDD.Item("TEXTO") = Descripcion(lCDD.Item("CODIGO"))
                lCDD.Item("DC_TEXTO") = SacaTextoDC(lCDD)
                dtModelos.Rows.Add(lCDD)
                miConteo += 1

                RowToObject(lCDD)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim l As DataRow = addLin(dtModelos)

        l.Item("TIPO") = ""
        l.Item("NW") = 0
        l.Item("MONTAJE") = miMontaje.ToString.ToUpper

        l.Item("CAUDAL") = miCaudal
        l.Item("AIRE") = If(miAire = "", "Z", miAire)
        l.Item("COMPUERTA") = miCompuerta
        l.Item("VZU") = miVzu
        l.Item("LWA") = miLwa
        l.Item("APT") = miAPT
        l.Item("X") = miX
        l.Item("VMAX") = miVMAX
        l.Item("ATOK") = miATOK
        l.Item("XKR") = miXKR
        l.Item("I") = miI
        l.Item("TV") = miTV
        l.Item("PRECIO") = 0
        l.Item("PG") = ""

        ' _xCodigo must have at least nine dash-separated parts, or indexing s throws; the order
        ' matches CreaCodigo.
        Dim s() As String = _xCodigo.Split("-")
        l.Item("xTipo") = s(0)
        l.Item("xCaudal") = s(1)
        l.Item("xTaladros") = s(2)
        l.Item("xEjecucion") = s(3)
        l.Item("xAire") = s(4)
        l.Item("xNW") = s(5)
        l.Item("xMaterial") = s(6)
        l.Item("xBarniz") = s(7)
        l.Item("xMontaje") = s(8)

        Return l
    End Function

    ''' <summary>
    ''' Zero means unknown: each step fills a field only while it is 0, so given values are never
    ''' overwritten. VZU is rounded to whole numbers, and ATOK to one decimal.
    ''' </summary>
    Private Sub calculoCDD(ByRef la As DataRow, ByVal c As DataRow)
        If ((la("VZU") = 0) And (la("LWA") <> 0)) Then
            ' This is the inverse of the LWA formula below, LWA = CL + MLQ·ln(VZU).
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c("CL")) / c("MLQ")), 0)
        End If

        If ((la("VZU") = 0) And (la("APT") <> 0)) Then
            ' For example, with CW = 20 and APT = 25, VZU = 20·5 = 100, and the APT step below
            ' gives back (100/20)² = 25.
            la("VZU") = calGen.miRedondeo(c("CW") * (la("APT") ^ 0.5), 0)
        End If

        If ((la("LWA") = 0) And (la("VZU") <> 0)) Then
            la("LWA") = calGen.miRedondeo(c("CL") + c("MLQ") * Math.Log(la("VZU")), 0)
        End If

        If ((la("APT") = 0) And (la("VZU") <> 0)) Then
            la("APT") = calGen.miRedondeo((la("VZU") / c("CW")) ^ 2, 0)
        End If


        If ((la("VZU") = 0) And (la("VMAX") <> 0) And (la("X") <> 0)) Then
            ' This solves VMAX = KV·(VZU/3600)^NVQ·X^NVX for VZU, multiplying by 3600 to return to
            ' VZU's scale.
            la("VZU") = calGen.miRedondeo(((la("VMAX") / (c("KV") * (la("X") ^ c("NVX")))) ^ (1 / c("NVQ"))) * 3600, 0)
        End If

        If ((la("VMAX") = 0) And (la("VZU") <> 0) And (la("X") <> 0)) Then
            la("VMAX") = calGen.miRedondeo((c("KV") * (la("VZU") / 3600) ^ c("NVQ")) * (la("X") ^ c("NVX")), 2)
        End If

        If ((la("X") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0)) Then
            la("X") = calGen.miRedondeo(((la("VMAX") / (c("KV") * ((la("VZU") / 3600) ^ c("NVQ")))) ^ (1 / c("NVX"))), 2)
        End If

        If ((la("XKR") = 0) And (la("ATOK") <> 0) And (la("VZU") <> 0)) Then
            la("XKR") = calGen.miRedondeo((c("KXK") * ((la("VZU") / 3600) ^ c("NXKQ"))) * (la("ATOK") ^ c("NXKT")), 2)
        End If

        If ((la("ATOK") = 0) And (la("XKR") <> 0) And (la("VZU") <> 0)) Then
            la("ATOK") = calGen.miRedondeo(((la("XKR") / (c("KXK") * ((la("VZU") / 3600) ^ c("NXKQ")))) ^ (1 / c("NXKT"))), 1)
        End If

        If ((la("VZU") = 0) And (la("XKR") <> 0) And (la("ATOK") <> 0)) Then
            la("VZU") = calGen.miRedondeo(((la("XKR") / (c("KXK") * (la("ATOK") ^ c("NXKT")))) ^ (1 / c("NXKQ"))) * 3600, 0)
        End If

        If ((la("I") = 0) And (la("X") <> 0)) Then
            la("I") = calGen.miRedondeo(c("KI") * (la("X") ^ c("NIX")), 2)
        End If

        If ((la("TV") = 0) And (la("X") <> 0)) Then
            la("TV") = calGen.miRedondeo(1 / (c("KI") * (la("X") ^ c("NIX"))), 2)
        End If

        If ((la("X") = 0) And (la("I") <> 0)) Then
            la("X") = calGen.miRedondeo(((la("I") / c("KI")) ^ (1 / c("NIX"))), 2)
        End If

        If ((la("X") = 0) And (la("TV") <> 0)) Then
            la("X") = calGen.miRedondeo(((1 / (la("TV") * c("KI"))) ^ (1 / c("NIX"))), 2)
        End If

    End Sub


    Private Sub iniLimites()
        ''' <summary>
        ''' Inicializaa los limites operativos
        ''' </summary>

        VZULim = New Integer() {70, 3000}
        ' Most arrays are {lower, upper} pairs. XLim has three values, and YLim, AthLim and YhLim
        ' are two-element arrays left at 0.
        AptLim = New Integer() {4, 300}
        LwaLim = New Integer() {0, 60}

        XLim = New Double() {0.0, 5.0, 10.0}
        YLim = New Double(1) {}
        VmaxLim = New Double() {0.1, 1.0}
        AthLim = New Double(1) {}
        AtkLim = New Double() {4.0, 10.0}
        XkrLim = New Double() {0.8, 6.0}
        YhLim = New Double(1) {}
        ILim = New Double() {1, 40}
        TvLim = New Double() {0.01, 0.6}

    End Sub

    ''' <summary>
    ''' The MODELO column is matched against the row's MONTAJE value.
    ''' </summary>
    Private Function buscaCoe(ByRef la As DataRow) As DataRow
        ''' <summary>
        ''' Selecciona los coeficientes de un montaje y caudal
        ''' </summary>

        Dim s As String = String.Format("MODELO = '{0}' AND CAUDAL = '{1}' AND AIRE = '{2}' AND COMPUERTA = '{3}'", _
                                        la("MONTAJE"), la("CAUDAL"), la("AIRE"), la("COMPUERTA"))

        Dim oDatos As DataRow() = Coef.Tables(1).Select(s)
        ' A result is returned only when exactly one row matches, so duplicate coefficient rows
        ' count the same as none.
        If oDatos.Length = 1 Then
            Return oDatos(0)
        End If

        Return Nothing

    End Function
    ''' <summary>
    ''' This adds nine code columns to dtModelos, so it can run only once per table; adding an
    ''' existing column name throws.
    ''' </summary>
    Private Sub adaptaTable()
        ''' <summary>
        ''' adapta la tabla para los difusores en GLOBAL
        ''' </summary>
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xCaudal", GetType(String))
        dtModelos.Columns.Add("xTaladros", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The field order must stay in step with the split in nuevalinea and Descripcion, because the
    ''' code is later split back by position.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ''' <summary>
        ''' Crea el codigo
        ''' </summary>

        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", _
        l("xTipo"), l("xCaudal"), _
        l("xTaladros"), l("xEjecucion"), l("xAire"), _
        l("xNW"), l("xMaterial"), l("xBarniz"), _
        l("xMontaje"))


    End Function
    Overrides Function Descripcion(codigo As String) As String Implements ICDD.Descripcion
        ''' <summary>
        ''' Devuelve la descripcion del producto
        ''' </summary>
        ''' Sobre escribe
        Dim s() As String = codigo.Split("-")

        ' The NW part has no lookup of its own: the "--" entry's text is used with "[xx]" replaced
        ' by the NW value, so NW 12 becomes that text with 12 in it.
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8}", _
                             busTexto("TIPO", s(0)), busTexto("CAUDAL", s(1)), busTexto("TALADROS", s(2)), _
                              busTexto("EJECUCION", s(3)), busTexto("AIRE", s(4)), _
        busTexto("NW", "--").Replace("[xx]", s(5)), busTexto("MATERIAL", s(6)), busTexto("BARNIZ", s(7)), busTexto("MONTAJE", s(8)))

    End Function

    ''' <summary>
    ''' The damper text is looked up under "DC_COMPUERTA" using the row's COMPUERTA value as the
    ''' key.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        ''' <summary>
        ''' Devuelve el texto para la compuerta
        ''' </summary>

        Return String.Format("{0}", busTexto("DC_COMPUERTA", CStr(l("COMPUERTA"))))

    End Function

    ''' <summary>
    ''' The constructor replaces this dataset; buscaCoe reads the coefficient columns (CL, MLQ, CW,
    ''' KV, NVQ, NVX, KXK, NXKQ, NXKT, KI, NIX) from its Tables(1).
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' creaPatron rebuilds this table on every misModelos call, and llenaTIPOs reads it.
    ''' </summary>
    Protected dtPatron As DataTable


End Class
End Namespace
