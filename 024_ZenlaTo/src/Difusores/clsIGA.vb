' Builds candidate IGA diffuser models for the current request fields and adds the valid ones to
' dtModelos. The constructor loads the model and coefficient tables and the default limits.
' misModelos then adds the code-part columns, filters the catalogue by type and optional NW, and
' runs unIGA for each match. unIGA seeds a row from the request and solves the missing quantities
' with calculoIGA. It then sets NW-specific VZU limits and, if lineaValida accepts the row, stores
' it with its code and texts. The shared VZULim array is reset after each row so the limits for
' one NW never carry over to the next.
Imports ZenlaTo.Difusores.datos


Namespace Difusores
    Public Class clsIGA
        Inherits clsBaseDif
        Implements IIGA
        Protected dtPatron As DataTable
        Protected Coef As New DataSet

        Sub New()
            ' Both datasets come from the same source; their second table (index 1) holds the rows
            ' used by creaPatron and buscaCoe.
            SLdata = New clsSacaDatosDifusores("IGA")
            Me.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Order matters: the x columns must exist before nuevalinea fills them, and dtPatron must
        ''' be built before llenaTIPOs reads it. Adding the columns again to the same dtModelos
        ''' would fail on duplicate names.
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
            ' The NW condition is appended only when miNW is set. For example, TIPO X with NW 630
            ' gives "TIPO = 'X'  AND NW = 630"; without NW, every size of that type is taken.
            Dim eXpresion = String.Format("TIPO = '{0}' {1}",
                                       miTIPO,
                                       If(miNW <> Nothing, " AND NW = " & miNW,
                                       ""))
            Dim rowsA = Difusores.Tables(1).Select(eXpresion)
            For Each Row As DataRow In rowsA
                ' dtPatron has only TIPO and NW columns, so ImportRow copies just those two values
                ' from each catalogue row.
                dtPatron.ImportRow(Row)
            Next
        End Sub

        Private Sub llenaTIPOs()
            For Each Row As DataRow In dtPatron.Rows
                unIGA(Row)
            Next
        End Sub

        Private Sub unIGA(linea As DataRow)
            Try
                Dim la As DataRow
                la = nuevalinea(dtModelos)

                la("TIPO") = linea("TIPO")
                la("NW") = linea("NW")
                ' xNW is overwritten with the catalogue NW, so the generated code carries the real
                ' size instead of the request's second code part.
                la("xNW") = linea("NW")


                Dim lc = buscaCoe(la)
                ' When the NW/mode pair has no single coefficient row, the row is dropped
                ' silently; it was never added to dtModelos.
                If lc Is Nothing Then
                    Exit Sub
                End If
                Dim i = 1
                ' Four passes are needed because quantities derived late in one pass feed earlier
                ' formulas in the next. For example, VZU solved from VMAX and X only lets LWA and
                ' APT be computed on the second pass.
                Do
                    calculoIGA(la, lc)
                    i += 1
                Loop Until i > 4

                ' These limits narrow VZULim per size before lineaValida checks the row; other
                ' sizes keep the defaults from iniLimites.
                Select Case la("NW")
                    Case "500"
                        VZULim(0) = 500
                        VZULim(1) = 5000
                    Case "630"
                        VZULim(0) = 1000
                        VZULim(1) = 8000
                    Case "800"
                        VZULim(0) = 1200
                        VZULim(1) = 10000
                End Select

                If lineaValida(la) Then
                    la("CODIGO") = CreaCodigo(la)
                    la("TEXTO") = Descripcion(la("CODIGO"))
                    la("DC_TEXTO") = SacaTextoDC(la)
                    dtModelos.Rows.Add(la)
                    miConteo += 1
                    RowToObject(la)
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' The values restore the iniLimites defaults whether the row was accepted,
                ' rejected or failed.
                VZULim(0) = 500
                VZULim(1) = 10000
            End Try
        End Sub

        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim la = addLin(dtModelos)

            la("TIPO") = ""
            la("NW") = 0
            ' An empty air setting defaults to Z, which is the only case SacaTextoDC gives a text
            ' for.
            la("AIRE") = If(miAire = "", "Z", miAire)
            la("TEMPERATURA") = miTemperatura.ToString.ToUpper
            la("TECHO") = miTecho
            la("VZU") = miVzu
            la("LWA") = miLwa
            la("APT") = miAPT
            la("X") = miX
            la("VMAX") = miVMAX
            la("ATOH") = miATOH
            la("YH") = miYH
            la("ATOK") = miATOK
            la("XKR") = miXKR
            la("I") = miI
            la("TV") = miTV
            la("PRECIO") = 0
            la("PG") = ""

            ' _xCodigo must have at least seven dash-separated parts, otherwise indexing the split
            ' array throws.
            Dim _xPartes = _xCodigo.Split("-")
            la("xTipo") = _xPartes(0)
            la("xNW") = _xPartes(1)
            la("xAire") = _xPartes(2)
            la("xBarniz") = _xPartes(3)
            la("xRegulador") = _xPartes(4)
            la("xJunta") = _xPartes(5)
            la("xServomotor") = _xPartes(6)
            Return la
        End Function

        ''' <summary>
        ''' Each formula fills a field only when it is zero and its inputs are non-zero, so values
        ''' given by the user are never overwritten. Non-zero therefore means known.
        ''' </summary>
        Private Sub calculoIGA(ByRef la As DataRow, c As DataRow)

            ' A TECHO value of SI scales the KV and KXR coefficients by 1.4; any other value
            ' leaves them unchanged.
            Dim s As Double = If(la("TECHO") = "SI", 1.4, 1)

            If la("VZU") = 0 And la("LWA") <> 0 Then
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c("CL")) / c("MLQ")), 0)
            End If

            If la("VZU") = 0 And la("APT") <> 0 Then
                la("VZU") = calGen.miRedondeo((c("CW") * (la("APT") ^ 0.5)), 0)
            End If

            If la("LWA") = 0 And la("VZU") <> 0 Then
                la("LWA") = calGen.miRedondeo(c("CL") + c("MLQ") * Math.Log(la("VZU")), 0)
            End If

            If la("APT") = 0 And la("VZU") <> 0 Then
                la("APT") = calGen.miRedondeo((la("VZU") / (c("CW"))) ^ 2, 0)
            End If

            ' Air setting A skips all mode-dependent formulas, so only the LWA/APT/VZU relations
            ' apply.
            If Not la("AIRE") = "A" Then
                If "KF".Contains(la("TEMPERATURA").ToString) Then
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        ' The throw formulas work on VZU/3600. When solving for VZU, the result is
                        ' multiplied back by 3600.
                        la("VZU") = calGen.miRedondeo((la("VMAX") / ((s * c("KV")) * (la("X") ^ c("NVX")))) ^
                          (1 / c("NVQ")) * 3600, 0)
                    End If

                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                        la("VMAX") = calGen.miRedondeo((s * c("KV")) * ((la("VZU") / 3600) ^ c("NVQ")) * (la("X") ^ c("NVX")), 2)
                    End If

                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                        la("X") = calGen.miRedondeo((la("VMAX") / ((s * c("KV")) * ((la("VZU") / 3600) ^ c("NVQ")))) ^
                          (1 / c("NVX")), 2)
                    End If

                End If

                If "HF".Contains(la("TEMPERATURA").ToString) Then
                    If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then
                        la("YH") = calGen.miRedondeo((c("KY") * (la("VZU") / 3600) ^ c("NYQ")) *
                          (la("ATOH") ^ c("NYT")), 1)
                    End If

                    If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                        la("ATOH") = calGen.miRedondeo((la("YH") / (c("KY") * (la("VZU") / 3600) ^ c("NYQ"))) ^
                          (1 / c("NYT")), 1)
                    End If

                    If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then
                        la("VZU") = calGen.miRedondeo((la("YH") / (c("KY") * (la("ATOH") ^ c("NYT")))) ^
                          (1 / c("NYQ")) * 3600, 0)
                    End If

                End If

                ' The XKR relation is used only for K or F modes and only when TECHO is exactly
                ' NO.
                If "KF".Contains(la("TEMPERATURA").ToString) And la("TECHO") = "NO" Then
                    If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        la("XKR") = calGen.miRedondeo((s * c("KXR") * (la("VZU") / 3600) ^
                          c("NXRQ")) * (la("ATOK") ^ c("NXRT")), 2)
                    End If

                    If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                        la("ATOK") = calGen.miRedondeo((la("XKR") / (s * c("KXR") * (la("VZU") / 3600) ^
                          c("NXRQ"))) ^ (1 / c("NXRT")), 1)
                    End If

                    If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                        la("VZU") = calGen.miRedondeo((la("XKR") / (s * c("KXR") * (la("ATOK") ^ c("NXRT")))) ^
                          (1 / c("NXRQ")) * 3600, 0)
                    End If
                End If

                If "KF".Contains(la("TEMPERATURA").ToString) Then
                    If la("I") = 0 And la("X") <> 0 Then
                        la("I") = calGen.miRedondeo(c("KI") * (la("X") ^ c("NIX")), 2)
                    End If

                    If la("TV") = 0 And la("X") <> 0 Then
                        la("TV") = calGen.miRedondeo((1 / (c("KI") * (la("X") ^ c("NIX")))), 2)
                    End If

                    If la("X") = 0 And la("I") <> 0 Then
                        la("X") = calGen.miRedondeo((la("I") / c("KI")) ^ (1 / c("NIX")), 2)
                    End If

                    If la("X") = 0 And la("TV") <> 0 Then
                        la("X") = calGen.miRedondeo((1 / (la("TV") * c("KI"))) ^ (1 / c("NIX")), 2)
                    End If
                End If
            End If
        End Sub

        Private Sub iniLimites()
            ' Each array holds a lower and an upper bound; VZULim is the only one changed per row
            ' in unIGA.
            VZULim = {500, 10000}
            AptLim = {1, 350}
            LwaLim = {0, 75}
            XLim = {1, 30}
            YLim = {0, 0}
            VmaxLim = {0.1, 2}
            AthLim = {5, 25}
            AtkLim = {4, 12}
            XkrLim = {1, 40}
            YhLim = {2, 30}
            ILim = {2, 40}
            TvLim = {0.02, 0.4}
        End Sub

        Private Function buscaCoe(ByRef la As DataRow) As DataRow
            Dim lc As DataRow
            Dim exPresion As String = String.Format("NW = '{0}' AND MODO = '{1}'",
                                                     la("NW"),
                                                     la("TEMPERATURA"))
            Dim rowOut = Coef.Tables(1).Select(exPresion)
            ' Both zero matches and several matches return Nothing, so ambiguous coefficient data
            ' rejects the model instead of picking one row.
            If rowOut.Length = 1 Then
                lc = rowOut(0)
                Return lc
            Else
                Return Nothing
            End If
        End Function


        Private Sub adaptaTable()
            'Construimos la taba modelos
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xRegulador", GetType(String))
            dtModelos.Columns.Add("xJunta", GetType(String))
            dtModelos.Columns.Add("xServomotor", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' The format rejoins the seven parts split from _xCodigo. With parts A-B-C-D-E-F-G and NW
        ''' 630, the code becomes A-630-C-D-E-F-G.
        ''' </summary>
        Protected Overrides Function CreaCodigo(l As DataRow) As String
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}",
                          l("xTipo"),
                          l("xNW"),
                          l("xAire"),
                          l("xBarniz"),
                          l("xRegulador"),
                          l("xJunta"),
                          l("xServomotor"))
        End Function

        Public Overrides Function Descripcion(codigo As String) As String Implements IIGA.Descripcion
            Dim p As String()

            p = codigo.Split("-")
            ' Each part is looked up under its own key. NW is the exception: one shared "--" text
            ' has its [xx] placeholder replaced by the size, so the code must have seven parts.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6}",
                                 busTexto("TIPO", p(0)),
                                 busTexto("NW", "--").Replace("[xx]", p(1)),
                                 busTexto("AIRE", p(2)),
                                 busTexto("BARNIZ", p(3)),
                                 busTexto("REGULADOR", p(4)),
                                 busTexto("JUNTA", p(5)),
                                 busTexto("SERVOMOTOR", p(6))
                                 )
        End Function

        Protected Overrides Function SacaTextoDC(l As DataRow) As String
            ' Only rows with air setting Z get a DC text, chosen by the temperature mode.
            If Not l("AIRE").Equals("Z") Then Return ""
            Return busTexto("DC_MODO", l("TEMPERATURA"))
        End Function
    End Class
End Namespace
