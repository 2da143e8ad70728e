Imports ZenlaToC.datos

Namespace Combi
    ''' <summary>
    ''' Linear slot diffuser DSC on its plenum box (SAK). The models are the slot counts (NW = 1 to
    ''' 3 slots); the coefficients are per 1000 mm of length, so every flow is scaled by L. With the
    ''' blades in position V the throw runs along Y instead of X.
    ''' </summary>
    Public Class clsCOMBIDSC
        Inherits clsBaseCombi
        Implements ICombiDSC
        ''' <summary>
        ''' Holds the rows of the MOD data's second table that match the current model and, if one
        ''' is given, the slot count; creaPatron rebuilds it on every misModelos call and llenaTIPOs
        ''' walks it once.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Holds the coefficient tables read from the COE source; buscaCoe picks one row of
        ''' Tables(1) for each model, slot count and air direction.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Holds one object per accepted row, in acceptance order; getCOMBIDSC hands out this same
        ''' list, so a caller holding it sees it cleared and refilled on the next misModelos.
        ''' </summary>
        Protected listCOMBIDSC As New List(Of objCombiDSC)

        ''' <summary>
        ''' The setters below only store values; newLin copies them into each new row, so they must
        ''' be set before misModelos to take effect.
        ''' </summary>
        Protected miTemperatura As String
        Protected miRanuras As String
        Protected miLargo As Integer
        Protected miPosicionLamas As String
        Protected miSAKBoca As String

        Public WriteOnly Property Temperatura As String Implements ICombiDSC.Temperatura
            Set(value As String)
                miTemperatura = value
            End Set
        End Property
        ''' <summary>
        ''' Slot count of a line reopened from a project; "0" takes every slot count.
        ''' </summary>
        Public WriteOnly Property Ranuras As String Implements ICombiDSC.Ranuras
            Set(value As String)
                ' Val turns the text into the NW filter: "2" adds "AND NW = 2" in creaPatron, and
                ' empty text gives Val 0, so, like "0", it adds no slot filter.
                miRanuras = value
            End Set
        End Property
        ''' <summary>
        ''' Largo feeds both the flow limits and the L of each row, where it divides into the
        ''' per-metre scaling, so it has to be set before misModelos.
        ''' </summary>
        Public WriteOnly Property Largo As Integer Implements ICombiDSC.Largo
            Set(value As Integer)
                miLargo = value
            End Set
        End Property
        Public WriteOnly Property PosicionLamas As String Implements ICombiDSC.PosicionLamas
            Set(value As String)
                miPosicionLamas = value
            End Set
        End Property
        Public WriteOnly Property SAKBoca As String Implements ICombiDSC.SAKBoca
            Set(value As String)
                miSAKBoca = value
            End Set
        End Property

        Public ReadOnly Property getCOMBIDSC As List(Of objCombiDSC) Implements ICombiDSC.getCOMBIDSC
            Get
                Return listCOMBIDSC
            End Get
        End Property

        ''' <summary>
        ''' SLdata has to exist before the two sacaDatos calls; the limits that do not depend on
        ''' length are fixed here once.
        ''' </summary>
        Public Sub New()
            ' se leen los coeficientes- y la combis DSC
            SLdata = New datos.clsSacaDatosCombis("DSC")
            COMBIS = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The flow limits are recomputed from the current length on each call, before any row is
        ''' built: for L = 1500 both come to {30, 900}.
        ''' </summary>
        Public Overrides Sub misModelos()
            ' los caudales admisibles dependen de la longitud
            VZULim = limVZU(miLargo)
            VABLim = limVAB(miLargo)
            Call creaPatron()
            Call llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("MODELO", GetType(System.String))
            dtPatron.Columns.Add("NW", GetType(System.Int32))
            dtPatron.AcceptChanges()

            Dim chain As String = $"MODELO = '{miTIPO}'"
            If Val(miRanuras) <> 0 Then
                chain += " AND NW = " & CInt(Val(miRanuras))
            End If

            ' ImportRow copies only the MODELO and NW values, the two columns dtPatron has.
            For Each fila As DataRow In COMBIS.Tables(1).Select(chain)
                dtPatron.ImportRow(fila)
            Next
        End Sub

        Private Sub llenaTIPOs()
            ' Clearing the list, the rows and the count together keeps repeated calls from piling
            ' onto the results of an earlier run.
            listCOMBIDSC.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            For Each linea As DataRow In dtPatron.Rows
                Call unCOMBIDSC(linea)
            Next
        End Sub

        Private Sub unCOMBIDSC(ByVal linea As DataRow)
            ' The row starts from the user's inputs; it reaches dtModelos only at the Rows.Add
            ' below, once it passes the checks.
            Dim dr As DataRow = newLin(dtModelos)
            dr("MODELO") = linea("MODELO")
            dr("NW") = linea("NW")
            ' RANURAS mirrors NW so that creaCodigo, the SK code and the texts can read the slot
            ' count under that name.
            dr("RANURAS") = linea("NW")

            ' One coefficient row serves all four passes; for ZA it is the row stored under AIRE
            ' ZA, while calculoCOMBIDSC looks up the Z and A rows itself.
            Dim drCOE As DataRow = buscaCoe(dr)
            ' Most steps fill a value still at zero from values already known, so repeated passes
            ' let results chain: with only VMAX and X given, the first pass finds VZU in the throw
            ' steps, which run after the level and pressure steps, and the second pass then
            ' derives LWA and APTzu from it.
            For i As Integer = 1 To 4
                Call calculoCOMBIDSC(dr, drCOE)
            Next
            dr("I") = Math.Round(dr("I"), 1)
            dr("TV") = Math.Round(dr("TV"), 2)

            ' impulsión y retorno en el mismo plenum: el retorno no puede doblar la impulsión
            If dr("AIRE") = "ZA" Then
                ' A rejected row sets vMal and leaves without adding anything; the loop in
                ' llenaTIPOs still goes on with the next pattern row.
                If Not volumenBien(dr("VZU"), dr("VAB")) Then
                    vMal = True
                    Exit Sub
                End If
            End If
            If lineaValida(dr) Then
                ' CODIGO has to be written before TEXTO, because sacaTexto builds the text by
                ' splitting CODIGO.
                dr("CODIGO") = creaCodigo(dr)
                dr("TEXTO") = sacaTexto(dr)
                dr("SK_CODIGO") = creaCodigoSK(dr)
                dr("SK_TEXTO") = sacaTextoSK(dr)
                dtModelos.Rows.Add(dr)
                miConteo += 1
                ' The object is built only after the row is in dtModelos, so each object added
                ' here has a matching row.
                RowToObject(dr)
            End If
        End Sub

        ''' <summary>
        ''' Zeros in the copied inputs mean unknown, and the calculation steps derive values only
        ''' into cells that are still zero.
        ''' </summary>
        Private Function newLin(ByRef dtModelos As DataTable) As DataRow
            Dim dr As DataRow = addLin(dtModelos)
            dr("MODELO") = ""
            dr("NW") = 0
            dr("L") = miLargo
            ' An empty air setting falls back to Z.
            dr("AIRE") = If(miAire = "", "Z", miAire)
            dr("VZU") = miVzu
            dr("VAB") = miVab
            dr("LWA") = miLwa
            dr("APTzu") = miAPTzu
            dr("APTab") = miAPTab
            dr("X") = miX
            dr("Y") = miY
            dr("VMAX") = miVMAX
            dr("ATH") = miATH
            dr("ATK") = miATK
            dr("XKR") = miXKR
            dr("I") = miI
            dr("TV") = miTV
            dr("LAMAS") = miPosicionLamas
            dr("TEMPERATURA") = If(String.IsNullOrEmpty(miTemperatura), "", miTemperatura)
            dr("SAKBOCA") = miSAKBoca
            dr("PRECIO") = 0
            dr("PG") = ""
            Return dr
        End Function

        ' las ecuaciones de clsCOMBIPIL con el caudal por metro de ranura (VZU·a)
        Private Sub calculoCOMBIDSC(ByRef la As DataRow, ByVal k As DataRow)
            ' a, b and c carry the per-metre coefficients over to the real length: for L = 2000, a
            ' = 0.5, b = 2 and c ≈ 3.01 dB, so a VZU of 300 enters the equations as 150 per metre
            ' and a level found from them gets 3 dB added.
            Dim a As Double = 1000 / la("L")
            Dim b As Double = la("L") / 1000
            Dim c As Double = 10 * Math.Log10(b)
            ' con lamas en V el dardo va en vertical: la distancia es Y
            Dim d As String = If(la("LAMAS").ToString = "V", "Y", "X")

            Select Case la("AIRE")
                Case "Z"
                    ' This inverts the level equation below, LWA = B1 + A1·ln(VZU·a) + c, giving
                    ' VZU = exp((LWA − c − B1)/A1)·b; it runs before the pressure step, so when
                    ' both LWA and APTzu are given, the flow comes from LWA and APTzu keeps its
                    ' given value.
                    If la("VZU") = 0 And la("LWA") <> 0 Then
                        la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c - k("B1")) / k("A1")) * b, 0)
                    End If
                    ' This inverts APTzu = 1.2·(VZU·a/CW)²: the flow per metre is CW·√(APTzu/1.2),
                    ' scaled back to the full length by b.
                    If la("VZU") = 0 And la("APTzu") <> 0 Then
                        la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTzu") / 1.2) * b, 0)
                    End If
                    If la("LWA") = 0 And la("VZU") <> 0 Then
                        la("LWA") = calGen.miRedondeo(k("B1") + k("A1") * Math.Log(la("VZU") * a) + c, 0)
                    End If
                    If la("APTzu") = 0 And la("VZU") <> 0 Then
                        la("APTzu") = calGen.miRedondeo((la("VZU") * a / k("CW")) ^ 2 * 1.2, 0)
                    End If
                    ' LWAzu copies the total level here, since with Z alone it is the only
                    ' contribution.
                    If la("LWA") <> 0 Then
                        la("LWAzu") = la("LWA")
                    End If
                Case "A"
                    ' These are the same four steps as Z, using VAB, APTab and LWAab, and k is the
                    ' coefficient row stored for A.
                    If la("VAB") = 0 And la("LWA") <> 0 Then
                        la("VAB") = calGen.miRedondeo(Math.Exp((la("LWA") - c - k("B1")) / k("A1")) * b, 0)
                    End If
                    If la("VAB") = 0 And la("APTab") <> 0 Then
                        la("VAB") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTab") / 1.2) * b, 0)
                    End If
                    If la("LWA") = 0 And la("VAB") <> 0 Then
                        la("LWA") = calGen.miRedondeo(k("B1") + k("A1") * Math.Log(la("VAB") * a) + c, 0)
                    End If
                    If la("APTab") = 0 And la("VAB") <> 0 Then
                        la("APTab") = calGen.miRedondeo((la("VAB") * a / k("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("LWA") <> 0 Then
                        la("LWAab") = la("LWA")
                    End If
                Case Else ' ZA: impulsión y retorno
                    ' Each direction has its own coefficient row; k, used in the level-only step
                    ' below, is the row for ZA.
                    Dim drz As DataRow = buscaCoe(la, "Z")
                    Dim dra As DataRow = buscaCoe(la, "A")
                    ' When nothing but the total level is given, the flow is found from the ZA row
                    ' and both directions are taken as equal.
                    If la("VZU") = 0 And la("VAB") = 0 And la("APTzu") = 0 And la("APTab") = 0 And la("LWA") <> 0 Then
                        la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c - k("B1")) / k("A1")) * b, 0)
                        la("VAB") = la("VZU")
                    End If
                    ' Each direction's level is computed here only when no total was given, and
                    ' calGen.pb10 then combines the two into LWA; when LWA was given, the steps
                    ' further down fill LWAzu and LWAab instead.
                    If la("LWA") = 0 And la("VZU") <> 0 Then
                        la("LWAzu") = calGen.miRedondeo(drz("B1") + drz("A1") * Math.Log(la("VZU") * a) + c, 0)
                    End If
                    If la("LWA") = 0 And la("VAB") <> 0 Then
                        la("LWAab") = calGen.miRedondeo(dra("B1") + dra("A1") * Math.Log(la("VAB") * a) + c, 0)
                    End If
                    If la("LWA") = 0 And la("LWAzu") <> 0 And la("LWAab") <> 0 Then
                        la("LWA") = calGen.pb10(la("LWAzu"), la("LWAab"), 0)
                    End If
                    If la("LWAzu") = 0 And la("VZU") <> 0 Then
                        la("LWAzu") = calGen.miRedondeo(drz("B1") + drz("A1") * Math.Log(la("VZU") * a) + c, 0)
                    End If
                    If la("LWAab") = 0 And la("VAB") <> 0 Then
                        la("LWAab") = calGen.miRedondeo(dra("B1") + dra("A1") * Math.Log(la("VAB") * a) + c, 0)
                    End If
                    ' Pressures are derived from flows first and flows from pressures after, each
                    ' using its own direction's CW.
                    If la("APTzu") = 0 And la("VZU") <> 0 Then
                        la("APTzu") = calGen.miRedondeo((la("VZU") * a / drz("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("APTab") = 0 And la("VAB") <> 0 Then
                        la("APTab") = calGen.miRedondeo((la("VAB") * a / dra("CW")) ^ 2 * 1.2, 0)
                    End If
                    If la("VZU") = 0 And la("APTzu") <> 0 Then
                        la("VZU") = calGen.miRedondeo(drz("CW") * Math.Sqrt(la("APTzu") / 1.2) * b, 0)
                    End If
                    If la("VAB") = 0 And la("APTab") <> 0 Then
                        la("VAB") = calGen.miRedondeo(dra("CW") * Math.Sqrt(la("APTab") / 1.2) * b, 0)
                    End If
            End Select

            ' The throw equations use the supply flow VZU, so a pure A row skips them; for ZA they
            ' use the ZA coefficient row k.
            If la("AIRE") <> "A" Then
                ' VMAX = KV·(VZU·a)^NV·d^MV, with d the X or Y column chosen above; the next two
                ' steps solve the same equation for the flow and for the distance.
                If la("VMAX") = 0 And la("VZU") <> 0 And la(d) <> 0 Then
                    la("VMAX") = calGen.miRedondeo(k("KV") * (la("VZU") * a) ^ k("NV") * la(d) ^ k("MV"), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la(d) <> 0 Then
                    la("VZU") = calGen.miRedondeo((la("VMAX") / (k("KV") * la(d) ^ k("MV"))) ^ (1 / k("NV")) * b, 0)
                End If
                If la(d) = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la(d) = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("VZU") * a) ^ k("NV"))) ^ (1 / k("MV")), 1)
                End If
                ' XKR = KX·ATK^NX·(VZU·a)^MX, solved in the next two steps for the flow and for
                ' ATK.
                If la("XKR") = 0 And la("VZU") <> 0 And la("ATK") <> 0 Then
                    la("XKR") = calGen.miRedondeo(k("KX") * la("ATK") ^ k("NX") * (la("VZU") * a) ^ k("MX"), 1)
                End If
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATK") <> 0 Then
                    la("VZU") = calGen.miRedondeo((la("XKR") / (k("KX") * la("ATK") ^ k("NX"))) ^ (1 / k("MX")) * b, 0)
                End If
                If la("ATK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                    la("ATK") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("VZU") * a) ^ k("MX"))) ^ (1 / k("NX")), 1)
                End If
                ' TV depends only on the slot count and the distance: TV = KR·NW^NR·d^MR.
                If la("TV") = 0 And la(d) <> 0 Then
                    la("TV") = calGen.miRedondeo(k("KR") * la("NW") ^ k("NR") * la(d) ^ k("MR"), 3)
                End If
                If la(d) = 0 And la("TV") <> 0 Then
                    la(d) = calGen.miRedondeo((la("TV") / (k("KR") * la("NW") ^ k("NR"))) ^ (1 / k("MR")), 1)
                End If
                If la("I") = 0 And la("TV") <> 0 Then
                    la("I") = calGen.miRedondeo(1 / la("TV"), 2)
                End If
                If la("TV") = 0 And la("I") <> 0 Then
                    la("TV") = calGen.miRedondeo(1 / la("I"), 3)
                End If
            End If
        End Sub 'calculoCOMBIDSC

        ''' <summary>
        ''' The optional aire replaces the row's own direction; the result is Nothing unless exactly
        ''' one coefficient row matches.
        ''' </summary>
        Private Function buscaCoe(ByVal linACT As DataRow, Optional ByVal aire As String = "") As DataRow
            Dim chain As String = $"MODELO ='{linACT("MODELO")}' AND NW ={linACT("NW")} AND AIRE ='{If(aire = "", linACT("AIRE"), aire)}'"
            Dim drs As DataRow() = Coef.Tables(1).Select(chain)
            If drs.Length = 1 Then
                Return drs(0)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' 20 to 600 m³/h per metre of length, never below 10.
        ''' </summary>
        Public ReadOnly Property limVZU(ByVal L As Integer) As Integer() Implements ICombiDSC.limVZU
            Get
                ' The bounds are computed in floating point and rounded: L = 300 gives 6 and 180,
                ' and the lower one is raised to 10.
                Return {Math.Max(10, CInt(Math.Round(20 * L / 1000))), Math.Max(10, CInt(Math.Round(600 * L / 1000)))}
            End Get
        End Property
        ''' <summary>
        ''' This returns the same range as limVZU, so VZU and VAB share the per-metre bounds.
        ''' </summary>
        Public ReadOnly Property limVAB(ByVal L As Integer) As Integer() Implements ICombiDSC.limVAB
            Get
                Return {Math.Max(10, CInt(Math.Round(20 * L / 1000))), Math.Max(10, CInt(Math.Round(600 * L / 1000)))}
            End Get
        End Property

        ''' <summary>
        ''' These ranges are fixed, with separate bounds for APTzu and APTab; the flow bounds are
        ''' left to misModelos because they vary with length.
        ''' </summary>
        Private Sub iniLimites()
            LwaLim = New Integer() {0, 70}
            AptZuLim = New Integer() {6, 185}
            AptAbLim = New Integer() {8, 92}
            XLim = New Double() {0.5, 10}
            YLim = New Double() {0.5, 5}
            VmaxLim = New Double() {0.1, 1}
            AtkLim = New Double() {4, 10}
            AthLim = New Double() {4, 10}
            XkrLim = New Double() {1, 5}
            ILim = New Double() {1, 70}
            TvLim = New Double() {0.01, 0.7}
        End Sub

        ''' <summary>
        ''' The division is done in Double: VZU 200 against VAB 450 gives 0.44 and fails; VAB 0 with
        ''' a positive VZU gives infinity and passes; both at 0 give NaN and fail.
        ''' </summary>
        Public Function volumenBien(ByVal vzu As Integer, ByVal vab As Integer) As Boolean
            Return vzu / vab > 0.5
        End Function

        ' el código que llega del formulario con el número de ranuras del modelo
        Protected Overrides Function creaCodigo(l As DataRow) As String
            ' Only the second dash-separated field of the incoming code changes, so "A-1-B"
            ' becomes "A-3-B" for three slots; the code needs at least two fields.
            Dim partes As String() = _xCodigo.Split("-"c)
            partes(1) = CStr(l("RANURAS"))
            Return String.Join("-", partes)
        End Function

        Protected Overrides Function sacaTexto(l As DataRow) As String
            Return Descripcion(l("CODIGO"))
        End Function

        Protected Overrides Function creaCodigoSK(l As DataRow) As String
            ' For MODELO COMBIDSC, 2 slots and L = 1500 this gives "SAKC-DSC-2-01500-" followed by
            ' the SAKBOCA value, with the length zero-padded to five digits.
            Return String.Format("{0}-{1}-{2}-{3}-{4}", "SAKC", l("MODELO").ToString.Replace("COMBI", ""),
                                 l("RANURAS"), l("L").ToString.PadLeft(5, "0"c), l("SAKBOCA"))
        End Function

        Protected Overrides Function sacaTextoSK(l As DataRow) As String
            Return String.Format("{0} | {1} | {2} | {3}",
                                 busTexto("SAK").Replace("[MODELO]", "COMBIDSC"),
                                 busTexto("RANURAS", CStr(l("RANURAS"))),
                                 busTexto("LONGITUD").Replace("[L]", CStr(l("L"))),
                                 busTexto("SAKBOCA", CStr(l("SAKBOCA"))))
        End Function

        ''' <summary>
        ''' The code must have at least twelve dash-separated fields; field 8 is parsed as an
        ''' integer, so a padded length such as 01500 is shown as 1500.
        ''' </summary>
        Public Overrides Function Descripcion(codigo As String) As String Implements ICombiDSC.Descripcion
            Dim r As String() = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                                 busTexto("TIPO", r(0)), busTexto("RANURAS", r(1)), busTexto("AIRE", r(2)),
                                 busTexto("MARCOPERFIL", r(3)), busTexto("MARCOSUPERFICIE", r(4)), busTexto("LAMASCOLOR", r(5)),
                                 busTexto("LAMASPOSICION", r(6)), busTexto("EJECUCIONTIPO", r(7)),
                                 busTexto("LONGITUD").Replace("[L]", Integer.Parse(r(8)).ToString),
                                 busTexto("MONTAJE", r(9)), busTexto("PIEZAEXTREMO", r(10)), busTexto("PIEZACIEGA", r(11)))
        End Function

        Public Sub RowToObject(ByVal l As DataRow) Implements ICombiDSC.RowToObject
            ' A conversion failure drops just that object: the row stays in dtModelos and in
            ' miConteo, so the list can end up shorter than the table.
            Try
                Dim Coach As New objCombiDSC With {
                    .MODELO = l("MODELO"),
                    .NW = l("NW"),
                    .L = l("L"),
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
                    .ATH = l("ATH"),
                    .ATK = l("ATK"),
                    .XKR = l("XKR"),
                    .I = l("I"),
                    .TV = l("TV"),
                    .LAMAS = l("LAMAS"),
                    .Ranuras = l("RANURAS"),
                    .Temperatura = l("TEMPERATURA"),
                    .SAKBOCA = l("SAKBOCA"),
                    .PRECIO = l("PRECIO"),
                    .PG = l("PG"),
                    .DLLVERSION = l("DLLVERSION"),
                    .CODIGO = l("CODIGO"),
                    .TEXTO = l("TEXTO"),
                    .SK_CODIGO = l("SK_CODIGO"),
                    .SK_TEXTO = l("SK_TEXTO")
                }
                listCOMBIDSC.Add(Coach)
            Catch ex As Exception
                ' en una sola no quiero que pare
            End Try
        End Sub

    End Class

End Namespace
