' Builds the catalogue of BDA diffuser models from two datasets loaded at construction: base
' records and per-size coefficients. misModelos first adds the code-part columns to dtModelos,
' then filters the base records into dtPatron, then turns each record into one model row. For each
' record, the single matching coefficient row drives the type's equations. These equations fill in
' whichever of the sound, flow and throw values are still zero. Rows that pass lineaValida get a
' code and texts and are added to dtModelos and counted.
Namespace Difusores
    Public Class clsBDA
        Inherits clsBaseDif
        Protected dtPatron As DataTable 'patron con solo los registros que necesito para los modelos del tipo en concreto
        Protected Coef As New DataSet   'datos de tablas Difusores/Coeficientes/...

        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Both datasets come from the same "BDA" source; the code later reads only table index
            ' 1 of each.
            SLdata = New datos.clsSacaDatosDifusores("BDA")
            Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")

            iniLimites()

            miConteo = 0
        End Sub

        ''' <summary>
        ''' Calculo de todos los modelos del tipo en concreto.
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub misModelos()
            adaptaTable()
            ' adaptaTable must run before llenaTIPOs, because nuevalinea writes xTipo, xMaterial,
            ' xNW and xCanasta, which exist only after it.
            creaPatron()
            llenaTIPOs()
        End Sub

        ''' <summary>
        ''' Crea una tabla con solo los datos del tipo en concreto.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", System.Type.GetType("System.String"))
            dtPatron.Columns.Add("NW", System.Type.GetType("System.Int32"))
            dtPatron.AcceptChanges()

            ' With miNW = 0 the filter is "TIPO = 'BDA'" and takes every size; with miNW = 200 it
            ' becomes "TIPO = 'BDA' AND NW = 200".
            Dim filtro As String = "TIPO = 'BDA'" & If(miNW = 0, "", " AND NW = " & miNW)

            ' ImportRow keeps only values whose column names match, so each copied record holds
            ' just TIPO and NW.
            For Each row As DataRow In Difusores.Tables(1).Select(filtro)
                dtPatron.ImportRow(row)
            Next
        End Sub

        ''' <summary>
        ''' Lee los registros que sirven de base para la creacion de los modelos
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub llenaTIPOs()
            For Each linea As DataRow In dtPatron.Rows
                unBDA(linea)
            Next
        End Sub

        ''' <summary>
        ''' Crea un una línea de modelo
        ''' </summary>
        ''' <param name="linea"></param>
        ''' <remarks></remarks>
        Private Sub unBDA(ByVal linea As DataRow)
            ' The new row starts from the defaults in nuevalinea; only NW and xNW come from the
            ' base record.
            Dim nueLin As DataRow = nuevalinea(dtModelos)
            nueLin.Item("NW") = linea.Item("NW")
            nueLin.Item("xNW") = linea.Item("NW")

            ' Exactly one coefficient row must match NW and COMPUERTA. No match or several matches
            ' give Nothing, and then this base record is skipped.
            Dim linK As DataRow = buscaCoe(nueLin)
            If linK Is Nothing Then Exit Sub

            ' The equations depend on each other, so they run four times. A value found late in
            ' one pass, such as VZU from Y, can then feed an earlier equation, such as LWA from
            ' VZU, on the next pass.
            For r = 1 To 4
                calculoBDA(nueLin, linK)
            Next

            ' Only rows accepted by lineaValida are added to dtModelos, counted and passed to
            ' RowToObject.
            If lineaValida(nueLin) Then
                nueLin.Item("CODIGO") = CreaCodigo(nueLin)
                nueLin.Item("TEXTO") = SacaTexto(nueLin)
                nueLin.Item("DC_TEXTO") = SacaTextoDC(nueLin)
                dtModelos.Rows.Add(nueLin)
                miConteo += 1

                RowToObject(nueLin)
            End If
        End Sub

        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim nl As DataRow = addLin(dtModelos)
            nl("TIPO") = miTIPO
            nl("NW") = 0
            nl("AIRE") = "Z"
            nl("COMPUERTA") = miCompuerta
            nl("VZU") = miVzu
            nl("LWA") = miLwa
            nl("APT") = miAPT
            nl("X") = miX
            nl("Y") = miY
            nl("VMAX") = miVMAX

            nl("ATOH") = miATOH
            nl("ATOK") = miATOK
            nl("XKR") = miXKR
            nl("YH") = miYH
            nl("I") = miI
            nl("TV") = miTV
            nl("PRECIO") = 0
            nl("PG") = ""

            ' _xCodigo must have at least four parts split by "-", or the indexing below throws;
            ' the parts fill the four code columns in order.
            Dim aPartes() As String = _xCodigo.Split("-")
            nl("xTipo") = aPartes(0)
            nl("xMaterial") = aPartes(1)
            nl("xNW") = aPartes(2)
            nl("xCanasta") = aPartes(3)

            Return nl

        End Function

        ''' <summary>
        ''' Ecuaciones propias del tipo de modelo
        ''' </summary>
        ''' <param name="la">linea en curso</param>
        ''' <param name="K">coeficientes iniciados por defecto</param>
        ''' <remarks></remarks>
        Private Sub calculoBDA(ByRef la As DataRow, ByVal K As DataRow)
            ' A value of zero means unknown; each equation fills a field only when it is zero and
            ' its inputs are nonzero. Example: VZU = 0, LWA = 30, f101 = 10, f102 = 5 gives exp(4)
            ' ≈ 54.6, rounded to 55.
            If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then
                la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - K("f101")) / K("f102")), 0)
            End If
            If la.Item("APT") = 0 And la.Item("LWA") <> 0 Then
                la.Item("APT") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - K("f103")) / K("f104")), 0)
            End If
            ' These are the inverses of the two lines above: LWA = f101 + f102·ln(VZU) and LWA =
            ' f103 + f104·ln(APT), rounded to whole numbers.
            If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
                la.Item("LWA") = calGen.miRedondeo(K("f101") + K("f102") * Math.Log(la.Item("VZU")), 0)
            End If
            If la.Item("LWA") = 0 And la.Item("APT") <> 0 Then
                la.Item("LWA") = calGen.miRedondeo(K("f103") + K("f104") * Math.Log(la.Item("APT")), 0)
            End If

            ' All three lines in this group use the law Y = f301 · ATOK^f302 · VZU^f303, each
            ' solved for the missing term. VZU is rounded to 0 decimals, ATOK to 1 and Y to 2.
            If la.Item("VZU") = 0 And la.Item("Y") <> 0 And la.Item("ATOK") <> 0 Then
                la.Item("VZU") = calGen.miRedondeo((la.Item("Y") / (K("f301") * la.Item("ATOK") ^ K("f302"))) ^ (1 / K("f303")), 0)
            End If

            If la.Item("ATOK") = 0 And la.Item("Y") <> 0 And la.Item("VZU") <> 0 Then
                la.Item("ATOK") = calGen.miRedondeo((la.Item("Y") / (K("f301") * la.Item("VZU") ^ K("f303"))) ^ (1 / K("f302")), 1)
            End If

            If la.Item("Y") = 0 And la.Item("ATOK") <> 0 And la.Item("VZU") <> 0 Then
                la.Item("Y") = calGen.miRedondeo(K("f301") * la.Item("ATOK") ^ K("f302") * la.Item("VZU") ^ K("f303"), 2)
            End If

            If la.Item("I") = 0 And la.Item("Y") <> 0 Then
                la.Item("I") = calGen.miRedondeo(K("f401") * K("f402") * la.Item("Y") ^ K("f403"), 1)
            End If

            If la.Item("Y") = 0 And la.Item("I") <> 0 Then
                la.Item("Y") = calGen.miRedondeo((la.Item("I") / (K("f401") * K("f402"))) ^ (1 / K("f403")), 2)
            End If

            If la.Item("TV") = 0 And la.Item("Y") <> 0 Then
                la.Item("TV") = calGen.miRedondeo(K("f501") * K("f502") * la.Item("Y") ^ K("f503"), 2)
            End If

            If la.Item("Y") = 0 And la.Item("TV") <> 0 Then
                la.Item("Y") = calGen.miRedondeo((la.Item("TV") / (K("f501") * K("f502"))) ^ (1 / K("f503")), 2)
            End If
        End Sub

        ''' <summary>
        ''' Bucar los coeficientes para el tipo de modelo que toca.
        ''' </summary>
        ''' <param name="linACT">linea en curso</param>
        ''' <returns>registro DataRow con los coeficientes</returns>
        ''' <remarks></remarks>
        Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
            ' NW goes into the filter unquoted, as a number; COMPUERTA is quoted as text.
            Dim filtro As String = "TIPO ='BDA' AND NW=" & linACT.Item("NW") & " AND COMPUERTA ='" & linACT.Item("COMPUERTA") & "'"
            Dim aCOE() As DataRow = Coef.Tables(1).Select(filtro)

            If aCOE.Length = 1 Then
                buscaCoe = aCOE(0)
            Else
                buscaCoe = Nothing
            End If
        End Function

        Private Sub iniLimites()
            ' Each limit is a two-element array whose first value is not above the second.
            VZULim = {20, 300}
            AptLim = {0, 100}
            LwaLim = {0, 45}
            XLim = {0.0, 0.0}
            YLim = {0.3, 3.0}
            VmaxLim = {0.0, 0.0}
            AthLim = {1.0, 5.0}
            AtkLim = {1.0, 5.0}
            XkrLim = {1.0, 6.0}
            YhLim = {0.0, 0.0}
            ILim = {2.0, 50.0}
            TvLim = {0.02, 0.5}
        End Sub

        Private Sub adaptaTable()
            ' Adding a column that already exists throws, so this may run only once for a given
            ' dtModelos.
            dtModelos.Columns.Add("xTipo", System.Type.GetType("System.String"))
            dtModelos.Columns.Add("xNW", System.Type.GetType("System.String"))
            dtModelos.Columns.Add("xMaterial", System.Type.GetType("System.String"))
            dtModelos.Columns.Add("xCanasta", System.Type.GetType("System.String"))
            dtModelos.AcceptChanges() 'indispensable para añadir datos
        End Sub

        Protected Overrides Function CreaCodigo(l As DataRow) As String
            ' Joins the parts with "-", the same separator nuevalinea uses to split _xCodigo.
            Return $"{l("xTipo")}-{l("xMaterial")}-{l("xNW")}-{l("xCanasta")}"
        End Function

        Protected Overrides Function SacaTexto(l As DataRow) As String
            ' Each code part is turned into display text through busTexto under its own key, and
            ' the results are joined with " | ".
            Return $"{busTexto("TIPO", l("xTipo"))} | {busTexto("MATERIAL", l("xMaterial"))} | " &
                    $"{busTexto("NW", l("xNW"))} | {busTexto("CANASTA", l("xCanasta"))}"
        End Function

        Protected Overrides Function SacaTextoDC(l As DataRow) As String
            ' Spaces are removed from COMPUERTA before the lookup, so "A B" is looked up as "AB".
            Return $"{busTexto("DC_CESTA", l("COMPUERTA").replace(" ", ""))}"
        End Function

    End Class
End Namespace
