' Generates the valid PIL combinations for one requested model. The constructor loads the model
' catalogue and the coefficient tables. misModelos filters the catalogue into a pattern table,
' then builds one row per pattern entry. Each row is seeded with the caller's inputs and completed
' by repeated passes of the coefficient equations. Rows that pass the volume and validity checks
' are added to dtModelos and mirrored into listCOMBIPIL. Placa, SAKCompuerta, SAKJunta and the
' inherited input fields must be set before misModelos is called, because newLin copies them into
' every row.
Imports ZenlaToC.Calculos
Imports ZenlaToC.files

Namespace Combi
    Public Class clsCOMBIPIL
        Inherits clsBaseCombi
        Implements ICombiPIL
        ''' <summary>
        ''' Catalogue rows that match the requested model and NW filter; creaPatron rebuilds it on
        ''' every misModelos call, and llenaTIPOs walks it.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient tables read in the constructor; buscaCoe queries its second table (index 1)
        ''' by MODELO, NW and AIRE.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Output objects, one per accepted row; llenaTIPOs clears it at the start of each run.
        ''' </summary>
        Protected listCOMBIPIL As New List(Of objCombiPIL)

        ''' <summary>
        ''' Values copied unchanged into the PLACA, SAKCOMPUERTA and SAKJUNTA columns of every new
        ''' row by newLin.
        ''' </summary>
        Protected miPlaca As String
        Protected miSAKCompuerta As String
        Protected miSAKJunta As String

        Public WriteOnly Property Placa As String Implements ICombiPIL.Placa
            Set(value As String)
                miPlaca = value
            End Set
        End Property
        Public WriteOnly Property SAKCompuerta As String Implements ICombiPIL.SAKCompuerta
            Set(value As String)
                miSAKCompuerta = value
            End Set
        End Property
        Public WriteOnly Property SAKJunta As String Implements ICombiPIL.SAKJunta
            Set(value As String)
                miSAKJunta = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the live list rather than a copy, so a later misModelos call empties and refills
        ''' the same instance the caller holds.
        ''' </summary>
        Public ReadOnly Property getCOMBIPIL As List(Of objCombiPIL) Implements ICombiPIL.getCOMBIPIL
            Get
                Return listCOMBIPIL
            End Get
        End Property

        ''' <summary>
        ''' Both datasets come from the same "PIL" source, and limits and the count are reset, so
        ''' misModelos can run straight after construction.
        ''' </summary>
        Public Sub New()
            ' se leen los coeficientes- y la combis PIL
            SLdata = New datos.clsSacaDatosCombis("PIL")
            COMBIS = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The order matters: llenaTIPOs iterates dtPatron, which only exists once creaPatron has
        ''' run.
        ''' </summary>
        Public Overrides Sub misModelos()
            Call creaPatron()
            ' ahora toca crear las combis acústicas
            Call llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            'se crea un DT patron
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("MODELO", GetType(System.String))
            dtPatron.Columns.Add("NW", GetType(System.Int32))
            dtPatron.AcceptChanges()

            ' Builds a DataTable.Select filter; for example, miNW = 500 with miNWx = 2 gives
            ' "MODELO = '<miTIPO>' AND NW >= 500".
            Dim chain As String = ""
            chain += $"MODELO = '{miTIPO}'"
            ' A zero miNW means no NW restriction, so the filter matches on the model name alone.
            If miNW = 0 Then

            Else
                Select Case miNWx
                    Case 1 ' el nw se indica como un límite
                        chain += " AND NW <= " & miNW
                    Case 2
                        chain += " AND NW >= " & miNW
                    Case Else
                        chain += " AND NW = " & miNW
                End Select
            End If

            ' Queries the second table of the catalogue. dtPatron defines only MODELO and NW, so
            ' those are the only columns that later code reads from each pattern row.
            Dim infila() = COMBIS.Tables(1).Select(chain)
            For Each fila As DataRow In infila
                dtPatron.ImportRow(fila)
            Next
        End Sub

        'a partir de los TIPOs en dTPatron toca inflar los modelos
        'a partir de cada TIPO se sacarán modelos en función de W y LwA
        Private Sub llenaTIPOs()
            ' The list, the table and the count are cleared so that repeated calls to misModelos
            ' do not pile up results.
            listCOMBIPIL.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            For Each linea As DataRow In dtPatron.Rows
                Call unCOMBIPIL(linea)
            Next
        End Sub

        ''' <summary>
        ''' Builds one candidate row from a pattern entry, solves the missing quantities, and keeps
        ''' the row only if it passes the checks for its air type.
        ''' </summary>
        Private Sub unCOMBIPIL(ByVal linea As DataRow)
            Dim dr As DataRow = newLin(dtModelos)
            dr("MODELO") = linea("MODELO")
            dr("NW") = linea("NW")

            ' Uses the row's own AIRE (seeded from miAire, or "Z" by default), so the coefficient
            ' set depends on the air type the caller asked for.
            Dim drCOE As DataRow = buscaCoe(dr)
            ' A single pass can derive a value that an earlier equation needed. For example, in
            ' "Z" with only VMAX and X given, pass 1 gets VZU from the VMAX equation, and pass 2
            ' then derives LWA and APTzu from it. Four passes let such chains settle.
            For i As Integer = 1 To 4
                Call calculoCOMBIPIL(dr, drCOE)
            Next
            ' Rounding happens only after all passes, so the equations work on the finer values
            ' computed inside calculoCOMBIPIL.
            dr("I") = Math.Round(dr("I"), 1)
            dr("TV") = Math.Round(dr("TV"), 2)

            ' Rows with AIRE "C" must also meet the VZU/VAB ratio and the per-NW VZU range before
            ' lineaValida is checked.
            If dr("AIRE") = "C" Then
                ' miramos si VZU es permisible para el modelo
                If Not volumenBien(dr("VZU"), dr("VAB")) Then
                    ' Flags the ratio failure in the shared vMal field and leaves without adding
                    ' the row, so no count, list entry or code is produced.
                    vMal = True
                    Exit Sub
                End If
                ' A VZU outside limVZU for this NW drops the row silently, without setting vMal.
                If Not volumenDentro(dr("NW"), dr("VZU")) Then
                Else
                    If lineaValida(dr) Then
                        dr("CODIGO") = creaCodigo(dr)
                        dr("TEXTO") = sacaTexto(dr)
                        dr("SK_CODIGO") = creaCodigoSK(dr)
                        dr("SK_TEXTO") = sacaTextoSK(dr)
                        dtModelos.Rows.Add(dr)
                        miConteo += 1
                        RowToObject(dr)
                    End If
                End If
                Exit Sub
            End If
            ' to miramos si VZU es permisible para el modelo - si pasa da igual que sea 0_0
            If lineaValida(dr) Then
                dr("CODIGO") = creaCodigo(dr)
                dr("TEXTO") = sacaTexto(dr)
                dr("SK_CODIGO") = creaCodigoSK(dr)
                dr("SK_TEXTO") = sacaTextoSK(dr)
                dtModelos.Rows.Add(dr)
                miConteo += 1
                RowToObject(dr)
            End If
        End Sub

        ''' <summary>
        ''' Creates a row through addLin and seeds every input column from the current request. A
        ''' zero in a numeric column is read by calculoCOMBIPIL as "unknown, solve it". PRECIO and
        ''' PG start empty.
        ''' </summary>
        Private Function newLin(ByRef dtModelos As DataTable) As DataRow
            Dim dr As DataRow = addLin(dtModelos)
            dr("MODELO") = ""
            dr("NW") = 0
            ' An empty miAire falls back to "Z", so calculoCOMBIPIL always gets a known air type
            ' for the request.
            dr("AIRE") = If(miAire = "", "Z", miAire)
            dr("VZU") = miVzu
            dr("VAB") = miVab
            dr("LWA") = miLwa
            dr("APTzu") = miAPTzu
            dr("APTab") = miAPTab
            dr("X") = miX
            dr("VMAX") = miVMAX
            dr("ATK") = miATK
            dr("XKR") = miXKR
            dr("I") = miI
            dr("TV") = miTV
            dr("PLACA") = miPlaca
            dr("SAKCOMPUERTA") = miSAKCompuerta
            dr("SAKJUNTA") = miSAKJunta
            dr("PRECIO") = 0
            dr("PG") = ""
            Return dr
        End Function

        ' se calcula usando la hoja de cálculo facilitada
        ' las ecuaciones se resuelven de forma sencilla
        ' cada CALL lo que hace es actualizar (o no) un item/propiedad de la CombiPil
        Private Sub calculoCOMBIPIL(ByRef la As DataRow, ByVal k As DataRow)
            ' Each equation fires only when its target is zero and its inputs are non-zero, so
            ' values supplied by the caller are never overwritten. Repeating the call only fills
            ' the remaining gaps.
            Select Case la("AIRE")
                Case "Z"
                    If la("VZU") = 0 And la("LWA") <> 0 Then
                        ' Inverse of the LWA line below (LWA = B1 + A1·ln V), so either quantity
                        ' can be recovered from the other with the same coefficients.
                        la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                    End If
                    If la("VZU") = 0 And la("APTzu") <> 0 Then
                        ' Inverse of APT = 1.2·(V/CW)², used in the APTzu line below; the two
                        ' round-trip apart from rounding to whole numbers.
                        la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTzu") / 1.2), 0)
                    End If
                    If la("LWA") = 0 And la("VZU") <> 0 Then
                        la("LWA") = calGen.miRedondeo(k("B1") + k("A1") * Math.Log(la("VZU")), 0)
                    End If
                    If la("APTzu") = 0 And la("VZU") <> 0 Then
                        la("APTzu") = calGen.miRedondeo((la("VZU") / k("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("LWA") <> 0 Then
                        la("LWAzu") = la("LWA")
                    End If
                Case "A"
                    If la("VAB") = 0 And la("LWA") <> 0 Then
                        la("VAB") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                    End If
                    If la("VAB") = 0 And la("APTab") <> 0 Then
                        la("VAB") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTab") / 1.2), 0)
                    End If
                    If la("LWA") = 0 And la("VAB") <> 0 Then
                        la("LWA") = calGen.miRedondeo(k("B1") + k("A1") * Math.Log(la("VAB")), 0)
                    End If
                    If la("APTab") = 0 And la("VAB") <> 0 Then
                        la("APTab") = calGen.miRedondeo((la("VAB") / k("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("LWA") <> 0 Then
                        la("LWAab") = la("LWA")
                    End If
                ' Any AIRE other than "Z" or "A" (including "C") is solved with both sides at
                ' once. Separate "Z" and "A" coefficient rows give per-side LWAzu and LWAab, while
                ' k is still the row for the row's own AIRE.
                Case Else ' Es exclusivo
                    Dim drz As DataRow = buscaCoe(la, "Z")
                    Dim dra As DataRow = buscaCoe(la, "A")
                    ' toca ir por pasos
                    If la("VZU") = 0 And la("VAB") = 0 And la("APTzu") = 0 And la("APTab") = 0 And la("LWA") <> 0 Then
                        la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                        la("VAB") = la("VZU")
                    End If
                    If la("LWA") = 0 And la("VZU") <> 0 Then
                        la("LWAzu") = calGen.miRedondeo(drz("B1") + drz("A1") * Math.Log(la("VZU")), 0)
                    End If
                    If la("LWA") = 0 And la("VAB") <> 0 Then
                        la("LWAab") = calGen.miRedondeo(dra("B1") + dra("A1") * Math.Log(la("VAB")), 0)
                    End If
                    If la("LWA") = 0 And la("LWAzu") <> 0 And la("LWAab") <> 0 Then
                        ' The total level is built from the two side levels via calGen.pb10, and
                        ' only when no LWA was supplied.
                        la("LWA") = calGen.pb10(la("LWAzu"), la("LWAab"), 0)
                    End If

                    If la("LWAzu") = 0 And la("VZU") <> 0 Then
                        la("LWAzu") = calGen.miRedondeo(drz("B1") + drz("A1") * Math.Log(la("VZU")), 0)
                    End If
                    If la("LWAab") = 0 And la("VAB") <> 0 Then
                        la("LWAab") = calGen.miRedondeo(dra("B1") + dra("A1") * Math.Log(la("VAB")), 0)
                    End If

                    If la("APTzu") = 0 And la("VZU") <> 0 Then
                        la("APTzu") = calGen.miRedondeo((la("VZU") / drz("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("APTab") = 0 And la("VAB") <> 0 Then
                        la("APTab") = calGen.miRedondeo((la("VAB") / dra("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("VZU") = 0 And la("APTzu") <> 0 Then
                        la("VZU") = calGen.miRedondeo(drz("CW") * Math.Sqrt(la("APTzu") / 1.2), 0)
                    End If
                    If la("VAB") = 0 And la("APTab") <> 0 Then
                        la("VAB") = calGen.miRedondeo(dra("CW") * Math.Sqrt(la("APTab") / 1.2), 0)
                    End If
            End Select

            ' calculo de VMAX
            If la("AIRE") <> "A" Then
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    ' VMAX = KV·VZU^NV·X^MV. The next two lines solve the same power law for VZU
                    ' or X, so any two of the three give the third.
                    la("VMAX") = calGen.miRedondeo(k("KV") * la("VZU") ^ k("NV") * la("X") ^ k("MV"), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    la("VZU") = calGen.miRedondeo((la("VMAX") / (k("KV") * la("X") ^ k("MV"))) ^ (1 / k("NV")), 0)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = calGen.miRedondeo((la("VMAX") / (k("KV") * la("VZU") ^ k("NV"))) ^ (1 / k("MV")), 1)
                End If
                ' calculo de XKR
                If la("XKR") = 0 And la("VZU") <> 0 And la("ATK") <> 0 Then
                    ' XKR = KX·ATK^NX·VZU^MX, solved below for VZU or ATK in the same way as the
                    ' VMAX relation.
                    la("XKR") = calGen.miRedondeo(k("KX") * la("ATK") ^ k("NX") * la("VZU") ^ k("MX"), 1)
                End If
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATK") <> 0 Then
                    la("VZU") = calGen.miRedondeo((la("XKR") / (k("KX") * la("ATK") ^ k("NX"))) ^ (1 / k("MX")), 0)
                End If
                If la("ATK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                    la("ATK") = calGen.miRedondeo((la("XKR") / (k("KX") * la("VZU") ^ k("MX"))) ^ (1 / k("NX")), 1)
                End If

                ' calculo de TV y I
                If la("TV") = 0 And la("X") <> 0 Then
                    ' TV depends on NW and X. NW always comes from the pattern row, so X alone is
                    ' enough to get TV, and TV alone is enough to get X.
                    la("TV") = calGen.miRedondeo(k("KR") * la("NW") ^ k("NR") * la("X") ^ k("MR"), 3)
                End If
                If la("X") = 0 And la("TV") <> 0 Then
                    la("X") = calGen.miRedondeo((la("TV") / (k("KR") * la("NW") ^ k("NR"))) ^ (1 / k("MR")), 1)
                End If
                ' metemos I
                If la("I") = 0 And la("TV") <> 0 Then
                    la("I") = calGen.miRedondeo(1 / la("TV"), 2)
                End If
                If la("TV") = 0 And la("I") <> 0 Then
                    la("TV") = calGen.miRedondeo(1 / la("I"), 3)
                End If
            End If
        End Sub 'calculoCOMBIPIL

        ''' <summary>
        ''' Looks up the coefficient row for the current model and NW. The optional aire argument
        ''' overrides the row's own AIRE, which lets the mixed-air case fetch the "Z" and "A" rows
        ''' separately.
        ''' </summary>
        Private Function buscaCoe(ByVal linACT As DataRow, Optional ByVal aire As String = "") As DataRow

            Dim dr As DataRow
            Dim chain As String = $"MODELO ='{linACT("MODELO")}' AND NW ={linACT("NW")} AND AIRE ='{If(aire = "", linACT("AIRE"), aire)}'"
            Dim drs As DataRow() = Coef.Tables(1).Select(chain)
            ' Any count other than one match, whether none or duplicates, returns Nothing rather
            ' than choosing a row.
            If drs.Length = 1 Then
                dr = drs(0)
            Else
                dr = Nothing
            End If

            Return dr
        End Function

        ''' <summary>
        ''' NW arrives as text, so the numeric NW passed in by volumenDentro is matched as a string
        ''' such as "500". Unlisted sizes get the widest lower bound, 90.
        ''' </summary>
        Public ReadOnly Property limVZU(ByVal nw As String) As Integer() Implements ICombiPIL.limVZU
            Get
                Dim limite As Integer()
                Select Case nw
                    Case "400"
                        limite = New Integer() {90, 600}
                    Case "500"
                        limite = New Integer() {150, 600}
                    Case "600", "625"
                        limite = New Integer() {200, 600}
                    Case Else
                        limite = New Integer() {90, 600}
                End Select
                Return limite
            End Get
        End Property

        ''' <summary>
        ''' Sets {min, max} pairs in inherited fields. Integer arrays hold the volume, level and APT
        ''' ranges; double arrays hold the ranges that need decimals.
        ''' </summary>
        Private Sub iniLimites()
            VZULim = New Integer() {90, 600}
            VABLim = New Integer() {90, 600}
            LwaLim = New Integer() {0, 70}
            AptZuLim = New Integer() {6, 185}
            AptAbLim = New Integer() {8, 92}
            XLim = New Double() {0.5, 10}
            VmaxLim = New Double() {0.1, 1}
            AtkLim = New Double() {4, 10}
            XkrLim = New Double() {1, 5}
            ILim = New Double() {1, 70}
            TvLim = New Double() {0.01, 0.7}

        End Sub

        ''' <summary>
        ''' Uses floating-point division with a strict comparison: 300/500 = 0.6 passes, 250/500 =
        ''' 0.5 fails. When both values are 0 the result is NaN, so the check fails.
        ''' </summary>
        Public Function volumenBien(ByVal vzu As Integer, ByVal vab As Integer) As Boolean
            Dim ok As Boolean
            If vzu / vab > 0.5 Then
                ok = True
            Else
                ok = False
            End If

            Return ok
        End Function

        ''' <summary>
        ''' Inclusive range check; with NW 500, a VZU of 150 or 600 passes and 149 fails.
        ''' </summary>
        Public Function volumenDentro(ByVal nw As String, ByVal vzu As Integer) As Boolean
            Dim ok As Boolean
            Dim limite = limVZU(nw)
            If (vzu >= limite(0)) And (vzu <= limite(1)) Then
                ok = True
            Else
                ok = False
            End If
            Return ok
        End Function

        ''' <summary>
        ''' Copies every column of an accepted row into an objCombiPIL. If a conversion or column
        ''' lookup throws, only the list entry is skipped: the row stays in dtModelos and in
        ''' miConteo, so the list can end up shorter than the count.
        ''' </summary>
        Public Sub RowToObject(ByVal l As DataRow) Implements ICombiPIL.RowToObject

            Try
                Dim Coach As New objCombiPIL With {
                    .MODELO = l("MODELO"),
                    .NW = l("NW"),
                    .AIRE = l("AIRE"),
                    .VZU = l("VZU"),
                    .VAB = l("VAB"),
                    .LWA = l("LWA"),
                    .LWAzu = l("LWAzu"),
                    .LWAab = l("LWAab"),
                    .APTzu = l("APTzu"),
                    .APTab = l("APTab"),
                    .X = l("X"),
                    .Y = l("Y"),
                    .VMAX = l("VMAX"),
                    .VMit = l("VMIT"),
                    .ATK = l("ATK"),
                    .XKR = l("XKR"),
                    .I = l("I"),
                    .TV = l("TV"),
                    .PLACA = l("PLACA"),
                    .SAKCOMPUERTA = l("SAKCOMPUERTA"),
                    .SAKJUNTA = l("SAKJUNTA"),
                    .PRECIO = l("PRECIO"),
                    .PG = l("PG"),
                    .DLLVERSION = l("DLLVERSION"),
                    .CODIGO = l("CODIGO"),
                    .TEXTO = l("TEXTO"),
                    .SK_CODIGO = l("SK_CODIGO"),
                    .SK_TEXTO = l("SK_TEXTO")
                }

                listCOMBIPIL.Add(Coach)
            Catch ex As Exception
                ' en una sola no quiero que pare
            End Try
        End Sub

    End Class

End Namespace
