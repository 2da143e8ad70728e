' Generates DQF diffuser models by working out, for each catalogue size, the quantities the user
' left at zero. The constructor loads the model and coefficient data and sets the limits.
' misModelos then adds the code columns to dtModelos, filters the model table into dtPatron and
' runs unDQF on each pattern row. unDQF seeds a row with the user's inputs, looks up that size's
' coefficient row and derives the missing values with power-law formulas. A row is added to
' dtModelos and counted in miConteo only if lineaValida accepts it.
Imports ZenlaTo.Difusores.datos

Namespace Difusores

    Public Class clsDQF
        Inherits clsBaseDif
        Implements IDQF

#Region "Variables"
        ''' <summary>
        ''' Holds one TIPO/NW row per size to try; creaPatron rebuilds it on each misModelos call.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Loaded once in the constructor; only Tables(1) is queried, by buscaCoe.
        ''' </summary>
        Protected Coef As New DataSet
#End Region

#Region "Niveles"

        ''' <summary>
        ''' Constructor. Comienza creando la base de datos 
        ''' Aquí habrá que llamar a los objetos que acceden a la BBDD
        ''' </summary>
        ''' <remarks>
        ''' En esta primera prueba se llena el objeto con la información (dif,cst) que viene de la BBDD
        ''' Posteriormente la llamada habrá que hacerla directamente a los objetos que hayan sido cargados en
        ''' los formularios correspondientes
        ''' </remarks>
        Public Sub New()
            SLdata = New clsSacaDatosDifusores("DQF")
            Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Aqui va todo lo que realiza la captura de datos del formulario, el chequeo de los mismos
        ''' y hace la llamada a los datos
        ''' </summary>
        Public Overrides Sub misModelos()
            ' Order matters: the x-columns must exist before nuevalinea writes to them, and
            ' dtPatron must be filled before llenaTIPOs iterates over it.
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

#End Region

        ''' <summary>
        ''' realizo un patron con el que empezar a calcular los 
        ''' diferentes modelos
        ''' </summary>
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()

            ' With miTIPO "DQF" and miNW 600 the filter is "TIPO = 'DQF'  AND NW = 600"; with miNW
            ' 0 the NW clause is dropped and every size of the type is tried.
            Dim sql As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW <> 0, " AND NW = " & miNW, ""))
            Dim lin() As DataRow = Difusores.Tables(1).Select(sql)
            For Each linea As DataRow In lin
                dtPatron.ImportRow(linea)
            Next
        End Sub

        Private Sub llenaTIPOs()
            ' Each pattern row is handled on its own, so a size that fails inside unDQF does not
            ' stop the remaining ones.
            For Each linea As DataRow In dtPatron.Rows
                unDQF(linea)
            Next
        End Sub

        Private Sub unDQF(ByVal linea As DataRow)
            ' Any exception, such as _xCodigo having fewer than eight parts, leaves this size out
            ' without adding or counting anything.
            Try
                Dim nueva As DataRow = nuevalinea(dtModelos)

                nueva("TIPO") = linea("TIPO")
                nueva("NW") = linea("NW")
                nueva("xNW") = linea("NW")
                ' If there is not exactly one coefficient row for this size, the size is skipped.
                Dim linCOE As DataRow = buscaCoe(nueva)
                If linCOE Is Nothing Then Exit Sub

                ' A pass can only use values already known when each formula runs, so repeating
                ' lets a value found late feed earlier formulas. For example, VZU obtained from
                ' VMAX and X in pass one lets LWA and APT be filled in pass two.
                For i As Integer = 1 To 4
                    calculoDQF(nueva, linCOE)
                Next

                ' The code and texts are built only for rows that pass lineaValida, and only those
                ' reach dtModelos and miConteo.
                If lineaValida(nueva) Then
                    nueva("CODIGO") = CreaCodigo(nueva)
                    nueva("TEXTO") = Descripcion(nueva("CODIGO"))
                    nueva("DC_TEXTO") = SacaTextoDC(nueva)
                    dtModelos.Rows.Add(nueva)
                    miConteo += 1
                    RowToObject(nueva)
                End If
            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Seeds a row with the user's inputs, where a numeric zero means the value is unknown and
        ''' left for calculoDQF. An empty miAire is stored as "Z". The ByRef parameter hides the
        ''' field of the same name.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As System.Data.DataRow
            Dim nl As DataRow = addLin(dtModelos)
            nl("TIPO") = ""
            nl("NW") = 0
            nl("AIRE") = If(miAire = "", "Z", miAire)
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
            nl("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            nl("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            nl("PRECIO") = 0
            nl("PG") = ""

            'partimos miCodigo "DZ-Taras-Todos-600-GalTp-Pintado-Sin-Sin"
            Dim aPartes() As String = _xCodigo.Split("-")
            ' _xCodigo must split into at least eight dash-separated parts; xNW, the fourth part,
            ' is then overwritten by unDQF with the pattern's NW so each size gets its own code.
            nl("xTipo") = aPartes(0)
            nl("xEjecucion") = aPartes(1)
            nl("xAire") = aPartes(2)
            nl("xNW") = aPartes(3)
            nl("xMaterial") = aPartes(4)
            nl("xBarniz") = aPartes(5)
            nl("xMontaje") = aPartes(6)
            nl("xProteccion") = aPartes(7)
            Return nl
        End Function

        Private Sub calculoDQF(ByRef la As DataRow, ByVal c As DataRow)

            ' Inverse of the LWA formula below: with f101 = 10, f102 = 10 and LWA = 50 it gives
            ' Exp(4), about 54.6, before rounding. Because LWA is tried before APT, LWA decides
            ' VZU when both are given.
            If la("VZU") = 0 And la("LWA") <> 0 Then
                'Pk=Log(Lk-f101)/f102
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c("f101")) / c("f102")), 0)
            End If

            If la("VZU") = 0 And la("APT") <> 0 Then
                'Ak=(A/f105)^(1/f106)
                la("VZU") = calGen.miRedondeo(CDbl(la("APT") / c("f105")) ^ CDbl(1 / c("f106")), 0)
            End If

            If la("LWA") = 0 And la("VZU") <> 0 Then
                'Lk=f101+f102*Log(Pk)
                la("LWA") = calGen.miRedondeo(c("f101") + c("f102") * Math.Log(la("VZU")), 0)
            End If

            If la("APT") = 0 And la("VZU") <> 0 Then
                'A=f105*Pk^f106
                la("APT") = calGen.miRedondeo(c("f105") * CDbl(la("VZU")) ^ CDbl(c("f106")), 0)
            End If

            If la("AIRE") = "A" Then
                Exit Sub
            End If

            ' Each group below solves one three-term power law for whichever member is zero,
            ' provided the other two are known.
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                ' Vmax=f201*Pk^f202*X^f203
                la("VMAX") = calGen.miRedondeo(c("f201") * CDbl(la("VZU")) ^ CDbl(c("f202")) * CDbl(la("X")) ^ CDbl(c("f203")), 2)
            End If
            If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                'Pk=(Vmax/(f201*X^f203))^(1/f202)
                la("VZU") = calGen.miRedondeo(CDbl(la("VMAX") / (c("f201") * CDbl(la("X")) ^ CDbl(c("f203")))) ^ CDbl(1 / c("f202")), 0)
            End If
            If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                'X=(Vmax/(f201*Pk^f202))^(1/f203)
                la("X") = calGen.miRedondeo(CDbl(la("VMAX") / (c("f201") * CDbl(la("VZU")) ^ CDbl(c("f202")))) ^ CDbl(1 / c("f203")), 2)
            End If

            If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then
                'Xkr=f301*Atok^f302*Pk^f303
                la("XKR") = calGen.miRedondeo(c("f301") * CDbl(la("ATOK")) ^ CDbl(c("f302")) * CDbl(la("VZU")) ^ CDbl(c("f303")), 2)
            End If
            If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                'Pk=(Xkr/(f301*Atok^f302))^(1/f303)
                la("VZU") = calGen.miRedondeo(CDbl(la("XKR") / (c("f301") * CDbl(la("ATOK")) ^ CDbl(c("f302")))) ^ CDbl(1 / c("f303")), 0)
            End If
            If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                'Atok=(Xkr/(f301*Pk^f303))^(1/f302)
                la("ATOK") = calGen.miRedondeo(CDbl(la("XKR") / (c("f301") * CDbl(la("VZU")) ^ CDbl(c("f303")))) ^ CDbl(1 / c("f302")), 1)
            End If

            If la("I") = 0 And la("X") <> 0 Then
                ' I=F401*NW^F402*X^F403
                la("I") = calGen.miRedondeo(c("F401") * la("NW") ^ c("F402") * la("X") ^ c("F403"), 1)
            End If
            If la("X") = 0 And la("I") <> 0 Then
                ' X=(I/F401*NW^F402)^1/F403
                la("X") = calGen.miRedondeo((la("I") / (c("F401") * la("NW") ^ c("F402"))) ^ (1 / c("F403")), 2)
            End If
            If la("TV") = 0 And la("X") <> 0 Then
                'TV =F501 NWF502 XF503
                la("TV") = calGen.miRedondeo(c("F501") * la("NW") ^ c("F502") * la("X") ^ c("F503"), 2)
            End If
            If la("X") = 0 And la("TV") <> 0 Then
                ' X=(TV/F501*NW^F502)^1/F503
                la("X") = calGen.miRedondeo((la("TV") / (c("F501") * la("NW") ^ c("F502"))) ^ (1 / c("F503")), 2)
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing when zero or several rows match. AIRE is quoted in the filter but
        ''' COMPUERTA is not, so COMPUERTA has to be numeric.
        ''' </summary>
        Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
            Dim sql As String = "TIPO ='DQF' AND NW=" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND COMPUERTA =" & linACT("COMPUERTA")
            Dim lin() As DataRow = Coef.Tables(1).Select(sql)
            If lin.Length = 1 Then
                buscaCoe = lin(0)
            Else
                buscaCoe = Nothing
            End If
        End Function

        Private Sub iniLimites()

            ' Each array is a low/high pair; YLim, AthLim and YhLim get two zeros.
            VZULim = {70, 2800}
            AptLim = {0, 150}
            LwaLim = {0, 65}
            XLim = {0.5, 10}
            YLim = New Double(1) {}
            VmaxLim = {0.1, 1}
            AthLim = New Double(1) {}
            AtkLim = {4, 14}
            XkrLim = {1, 10}
            YhLim = New Double(1) {}
            ILim = {1, 80}
            TvLim = {0.01, 0.8}
        End Sub

        Private Sub adaptaTable()
            ' Columns.Add throws when a column of that name already exists, so this can run only
            ' once per dtModelos, and a second misModelos on the same table fails here.
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xProteccion", GetType(String))

            dtModelos.AcceptChanges()
        End Sub

        Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
            ' Rejoins the eight x-parts in the order nuevalinea split them, so the result differs
            ' from _xCodigo only in the NW part.
            CreaCodigo = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("xTipo"), l("xEjecucion"), l("xAire"), l("xNW"),
                                       l("xMaterial"), l("xBarniz"), l("xMontaje"), l("xProteccion"))
        End Function
        ''' <summary>
        ''' Shadows, not Overrides: a call through a clsBaseDif reference reaches the base version,
        ''' while calls inside this class, such as the one in unDQF, get this one, which returns
        ''' only the DC_COMPUERTA text.
        ''' </summary>
        Protected Shadows Function SacaTextoDC(ByVal l As DataRow) As String
            SacaTextoDC = String.Format("{0}", busTexto("DC_COMPUERTA", l("COMPUERTA")))
        End Function

        ''' <summary>
        ''' Expects at least eight dash-separated parts, as CreaCodigo produces, and maps each part
        ''' through busTexto under its own category, joined with " | ".
        ''' </summary>
        Public Overrides Function Descripcion(codigo As String) As String Implements IDQF.Descripcion
            Dim aa() As String = codigo.Split("-")
            Descripcion = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}", busTexto("TIPO", aa(0)),
                                        busTexto("EJECUCION", aa(1)), busTexto("AIRE", aa(2)), busTexto("NW", aa(3)),
                                        busTexto("MATERIAL", aa(4)), busTexto("BARNIZ", aa(5)), busTexto("MONTAJE", aa(6)),
                                        busTexto("PROTECCION", aa(7)))
        End Function

    End Class

End Namespace
