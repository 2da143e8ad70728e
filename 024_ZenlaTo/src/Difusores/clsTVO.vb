' Builds the list of TVO diffuser model rows for the selected type, filling VZU, LWA and APT for
' each size from whichever of them was supplied. The constructor loads the model tables into
' Difusores and the coefficient tables into Coef, and misModelos then runs three steps in order:
' adaptaTable adds the code columns, creaPatron selects the sizes, and llenaTIPOs sends each size
' to unTVO. Coefficients come from an exact match on the separation value or are interpolated from
' the nearest rows below and above it. Rows that pass validation get octave levels, a six-part
' code and texts, are added to dtModelos and are counted in miConteo.
Imports System.Data
Imports ZenlaTo.Difusores.datos

Namespace Difusores


    Public Class clsTVO
        Inherits clsBaseDif
        Implements ITVO
        ''' <summary>
        ''' Holds the TIPO and NW pairs selected by creaPatron; llenaTIPOs iterates over it.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Replaced in the constructor by the "COE" data; its second table holds the coefficients
        ''' by TIPO, NW and n.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' The counter starts at zero; unTVO increments it once for each row it accepts.
        ''' </summary>
        Sub New()
            SLdata = New clsSacaDatosDifusores("TVO")
            Me.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The order matters: dtModelos needs the x columns before nuevalinea writes to them, and
        ''' dtPatron must exist before llenaTIPOs reads it.
        ''' </summary>
        Public Overrides Sub misModelos() Implements ITVO.misModelos
            adaptaTable()
            'lista de modelos
            creaPatron()
            'y los fabricamos
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            ' 1) creamos la datatable patron
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()

            'recuperamos datos de los modelos
            Dim filtro As String = $"TIPO = '{miTIPO}' {If(miNW <> 0, " AND NW = " & miNW, "")}"
            ' The NW condition is added only when miNW is not zero. For example, miTIPO "A" with
            ' miNW 125 keeps only size 125, while miNW 0 keeps every size of type A. ImportRow
            ' copies the matching TIPO and NW values into the pattern table.
            For Each linea As DataRow In Difusores.Tables(1).Select(filtro)
                dtPatron.ImportRow(linea)
            Next
        End Sub


        Private Sub llenaTIPOs()
            'recorremos la tabla patron
            For Each linea As DataRow In dtPatron.Rows
                unTVO(linea)
            Next
        End Sub


        ''' <summary>
        ''' Builds one model row for a single pattern size and keeps it only if coefficients are
        ''' found and lineaValida accepts it.
        ''' </summary>
        Private Sub unTVO(ByVal linea As DataRow)
            Try

                'linea de modelos para este codigo
                Dim la As DataRow = nuevalinea(dtModelos)

                'TIPO y NW Para cada modelo
                la("TIPO") = linea("TIPO")
                la("NW") = linea("NW")
                ' This overwrites the xNW part that nuevalinea took from _xCodigo, so the code
                ' carries the actual size.
                la("xNW") = linea("NW")

                'RECUPERAMOS EL COEFICIENTE
                Dim c As DataRow = buscaCoe(la)
                ' If no coefficient row exists or can be interpolated, this size is silently
                ' skipped and the row is never added.
                If c Is Nothing Then Exit Sub

                'ITERAMOS, DOS SON PRACTICAMENTE SUFICIENTES
                For index = 1 To 4
                    ' Each pass fills only fields that are still zero. Once VZU, LWA and APT are
                    ' all nonzero, further passes change nothing.
                    calculoTVO(la, c)
                Next

                If lineaValida(la) Then
                    'Calculamos las octavas de la línea
                    OktavenST(la)
                    'y ahora SST...SST_c y DC_TEXTO
                    la("CODIGO") = CreaCodigo(la)
                    la("TEXTO") = Descripcion(la("CODIGO"))
                    la("DC_TEXTO") = SacaTextoDC(la)

                    dtModelos.Rows.Add(la)
                    miConteo += 1
                    ' Runs only after the row has been added and counted.
                    RowToObject(la)

                End If
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Seeds the row from the current selection fields, with empty strings in place of a null
        ''' or empty SK.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim la As DataRow = addLin(dtModelos)
            la("TIPO") = ""
            la("NW") = 0
            la("AIRE") = "A"
            la("SEPARA") = miSepara
            la("VZU") = miVzu
            la("LWA") = miLwa
            la("APT") = miAPT
            la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            la("PRECIO") = 0
            la("PG") = ""

            ' _xCodigo must have at least six dash-separated parts, or the indexing below throws.
            Dim parts = _xCodigo.Split("-")
            la("xTipo") = parts(0)
            la("xAire") = parts(1)
            la("xNW") = parts(2)
            la("xMaterial") = parts(3)
            la("xMontaje") = parts(4)
            la("xAccesorios") = parts(5)
            Return la
        End Function

#Region "Calculo"
        ''' <summary>
        ''' Uses LWA = f101 + f102·ln(VZU/3.6) and APT = f105·(VZU/3.6)^f106. When VZU is zero it is
        ''' first recovered from LWA, or from APT if LWA is also zero, by inverting these formulas.
        ''' The missing values are then filled from it. For example, with VZU 360, f101 20 and f102
        ''' 10: ln(100) ≈ 4.605, so LWA = 20 + 46.05, which rounds to 66.
        ''' </summary>
        Private Sub calculoTVO(ByRef la As DataRow, ByVal c As DataRow)
            Dim exp As Double = 3.6
            If la("VZU") = 0 And la("LWA") <> 0 Then
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c("F101")) / c("F102")) * exp, 0)
            End If
            If la("VZU") = 0 And la("APT") <> 0 Then
                la("VZU") = calGen.miRedondeo(((la("APT") / c("F105")) ^ (1 / c("F106"))) * exp, 0)
            End If
            If la("LWA") = 0 And la("VZU") <> 0 Then
                la("LWA") = calGen.miRedondeo(c("f101") + (c("f102") * Math.Log((la("VZU") / exp))), 0)
            End If
            If la("APT") = 0 And la("VZU") <> 0 Then
                la("APT") = calGen.miRedondeo(c("f105") * ((la("VZU") / exp) ^ c("f106")), 0)
            End If
        End Sub
#End Region

        ''' <summary>
        ''' Sets VZU to 10–700, APT to 10–200 and LWA to 0–60. The nine remaining limits all
        ''' reference one two-element array of zeros.
        ''' </summary>
        Private Sub iniLimites()
            Dim v As Integer() = {10, 700}
            Dim a As Integer() = {10, 200}
            Dim l As Integer() = {0, 60}
            Dim da As Double() = New Double(1) {}

            VZULim = v
            AptLim = a
            LwaLim = l

            XLim = da
            YLim = da
            VmaxLim = da
            AthLim = da
            AtkLim = da
            XkrLim = da
            YhLim = da
            ILim = da
            TvLim = da
        End Sub


        Private Function buscaCoe(ByRef la As DataRow) As DataRow
            ' The decimal comma is replaced by a dot because DataTable.Select expressions parse
            ' numbers with a dot.
            Dim filtro As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") & " AND n=" & miSepara.ToString.Replace(",", ".")
            Dim sel As DataRow() = Coef.Tables(1).Select(filtro)
            ' Only a single exact match is returned directly. Zero matches, or several duplicates
            ' at the same n, fall through to interpolation.
            If sel.Length = 1 Then
                Return sel(0)
            Else
                'los buscamos en el minimo y en el maximo y los interpolamos   
                Dim c, m, M2 As DataRow
                ' The clone copies only the schema, so changing the interpolated row leaves Coef
                ' untouched.
                Dim dt As DataTable = Coef.Tables(1).Clone()
                m = CoeMin(la)
                M2 = CoeMax(la)
                ' Both neighbours are needed. A separation below the smallest n or above the
                ' largest n in the table returns Nothing.
                If Not (m Is Nothing) And Not (M2 Is Nothing) Then
                    'a dt la bienvenida
                    Dim target = CType(Coef.Tables(1).Select("TIPO ='" & miTIPO & "' AND NW=" & la("NW")).Clone(), DataRow())
                    dt.ImportRow(target(0))
                    'recuperamos la fila recien importada
                    c = dt.Rows(0)
                    c("n") = miSepara
                    ' For example, with miSepara 2.5 between rows n=2 and n=3, each coefficient
                    ' lands halfway between the two rows' values.
                    c("f101") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f101"), M2("f101"), 4)
                    c("f102") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f102"), M2("f102"), 4)
                    c("f103") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f103"), M2("f103"), 4)
                    c("f104") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f104"), M2("f104"), 4)
                    c("f105") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f105"), M2("f105"), 4)
                    c("f106") = calGen.interpolar(c("n"), m("n"), M2("n"), m("f106"), M2("f106"), 4)
                    Return c
                Else
                    Return Nothing
                End If
            End If
        End Function

        Private Function CoeMin(ByRef la As DataRow) As DataRow
            ' The strict "<" together with the ascending sort on n makes the last element the
            ' nearest lower row.
            Dim filtro As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") & " AND n<" & miSepara.ToString.Replace(",", ".")
            Dim sel As DataRow() = Coef.Tables(1).Select(filtro, "n")
            If sel.Length > 0 Then
                Return sel(sel.Length - 1)
            Else
                Return Nothing
            End If
        End Function

        Private Function CoeMax(ByRef la As DataRow) As DataRow
            ' The strict ">" together with the ascending sort makes the first element the nearest
            ' higher row.
            Dim filtro As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") & " AND n>" & miSepara.ToString.Replace(",", ".")
            Dim sel As DataRow() = Coef.Tables(1).Select(filtro, "n")
            If sel.Length > 0 Then
                Return sel(0)
            Else
                Return Nothing
            End If
        End Function

        Private Sub OktavenST(ByRef l As DataRow)
            'calculo de niveles por octavas SST, ponderados A
            Dim bd As String = l("NW")
            ' Chooses the octave correction set for the row's NW. An NW with no matching entry
            ' makes First throw.
            Dim Lw As LwDTO = (From x As LwDTO In New List(Of LwDTO) From {
                New LwDTO With {.Id = 100, .F63 = -7, .F125 = -6, .F250 = -6, .F500 = -4, .F1000 = -2, .F2000 = -1, .F4000 = -4, .F8000 = -11},
                New LwDTO With {.Id = 125, .F63 = -6, .F125 = -5, .F250 = -3, .F500 = -4, .F1000 = -2, .F2000 = -1, .F4000 = -4, .F8000 = -13},
                New LwDTO With {.Id = 150, .F63 = 1, .F125 = 2, .F250 = 1, .F500 = -1, .F1000 = 1, .F2000 = -4, .F4000 = -9, .F8000 = -18},
                New LwDTO With {.Id = 160, .F63 = 1, .F125 = 2, .F250 = 1, .F500 = -1, .F1000 = 1, .F2000 = -4, .F4000 = -9, .F8000 = -18},
                New LwDTO With {.Id = 200, .F63 = 1, .F125 = 2, .F250 = 4, .F500 = 0, .F1000 = -1, .F2000 = -4, .F4000 = -10, .F8000 = -18}
                } Where x.Id.Equals(bd)).First
            ' Each band equals LWA plus its correction. For example, LWA 40 at NW 100 gives
            ' F8000str 29, while LWA 20 gives 9.
            l("F63str") = l("LWA") + Lw.F63
            l("F125str") = l("LWA") + Lw.F125
            l("F250str") = l("LWA") + Lw.F250
            l("F500str") = l("LWA") + Lw.F500
            l("F1000str") = l("LWA") + Lw.F1000
            l("F2000str") = l("LWA") + Lw.F2000
            l("F4000str") = l("LWA") + Lw.F4000
            l("F8000str") = l("LWA") + Lw.F8000

            ' The floor raises any band below 15 to 15, so the 9 in that example is stored as 15.
            fijaOctavas(l, 15)

        End Sub

        ''' <summary>
        ''' Clamps each of the eight band columns to at least m and leaves higher values as they
        ''' are.
        ''' </summary>
        Public Sub fijaOctavas(l As DataRow, ByVal m As Integer)
            l("F63str") = If(l("F63str") < m, m, l("F63str"))
            l("F125str") = If(l("F125str") < m, m, l("F125str"))
            l("F250str") = If(l("F250str") < m, m, l("F250str"))
            l("F500str") = If(l("F500str") < m, m, l("F500str"))
            l("F1000str") = If(l("F1000str") < m, m, l("F1000str"))
            l("F2000str") = If(l("F2000str") < m, m, l("F2000str"))
            l("F4000str") = If(l("F4000str") < m, m, l("F4000str"))
            l("F8000str") = If(l("F8000str") < m, m, l("F8000str"))
        End Sub

        Private Sub adaptaTable()
            ' Adding a column name that already exists throws, so this can run only once for each
            ' dtModelos instance.
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xAccesorios", GetType(String))
            dtModelos.AcceptChanges()

        End Sub

        Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
            ' Joins the six x parts with dashes. This is the format Descripcion splits back into
            ' its parts.
            Return $"{l("xTipo")}-{l("xAire")}-{l("xNW")}-{l("xMaterial")}-{l("xMontaje")}-{l("xAccesorios")}"
        End Function

        Public Overrides Function Descripcion(ByVal codigo As String) As String Implements ITVO.Descripcion

            Dim partes As String() = codigo.Split("-")
            ' Each part is looked up under its own category. A part that itself contains a dash
            ' would shift every later part.
            Descripcion = $"{busTexto("TIPO", partes(0))} | {busTexto("AIRE", partes(1))} | {busTexto("NW", partes(2))} | {busTexto("MATERIAL", partes(3))} | {busTexto("MONTAJE", partes(4))} | {busTexto("ACCESORIOS", partes(5))}"

        End Function

        Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
            ' Fetches the DC_SEPARA text stored under key "--" and puts the row's SEPARA value in
            ' place of the "[A]" marker.
            Dim sSeparacion As String = busTexto("DC_SEPARA", "--").Replace("[A]", l("SEPARA"))
            Return $"{sSeparacion}"
        End Function

    End Class
End Namespace
