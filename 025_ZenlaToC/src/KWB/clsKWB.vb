' Builds a list of calculated KWB model lines. It filters pattern rows for the chosen model and
' NW, gives each one a result row seeded with the form's values, fills in the missing quantities
' from per-model coefficients, and keeps only the rows that pass validation. misModelos drives a
' run: creaPatron fills dtPatron, then llenaTIPOs turns every pattern row into a row of dtModelos
' and an objKWB in listKWB through unKWB. The setters and the inherited mi* fields must be set
' before misModelos is called, because newLin copies them into each row. Throughout the
' calculation a value of zero means unknown, and it is the only value a formula will overwrite.
Option Explicit On
Imports ZenlaToC.Combi
Imports ZenlaToC.datos

Namespace KWB

    Public Class clsKWB : Inherits clsBaseCombi : Implements IKWB
        ''' <summary>
        ''' Holds the MODELO, NW and RANURAS of the pattern rows chosen by creaPatron; it is rebuilt
        ''' on every run.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient tables read in the constructor; buscaCoe searches its second table (index 1)
        ''' by MODELO, NW and AIRE.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Filled by RowToObject for each valid row and cleared at the start of llenaTIPOs, so it
        ''' only reflects the last misModelos run.
        ''' </summary>
        Protected listKWB As New List(Of objKWB)

        Protected miLargo As Integer
        Protected miRanuras As String 'Cadena recibida del programa
        Protected miPosicionLamas As String

        WriteOnly Property Ranuras As String Implements IKWB.Ranuras
            Set(value As String)
                miRanuras = value

            End Set
        End Property
        WriteOnly Property Largo As Integer Implements IKWB.Largo
            Set(value As Integer)
                miLargo = value

            End Set
        End Property

        WriteOnly Property PosicionLamas As String Implements IKWB.PosicionLamas
            Set(value As String)
                miPosicionLamas = value
            End Set
        End Property

        ''' <summary>
        ''' Hands out the same list instance that llenaTIPOs clears and refills, so a reference kept
        ''' by a caller changes on the next run.
        ''' </summary>
        ReadOnly Property getKWB As List(Of objKWB) Implements IKWB.getKWB
            Get
                Return listKWB
            End Get
        End Property

        Sub New()

            'trabajo con la clase de acceso a datos que devuelve 2 dataset
            '1- "COMBIS" el patron de los combis
            '2- "Coef" los coeficientes de los equipos

            SLdata = New clsSacaDatosCombis("KWB")
            COMBIS = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")

            ' The limits are set once here and are not reset by misModelos.
            iniLimites()

            miConteo = 0

        End Sub

        ''' <summary>
        ''' The order matters: llenaTIPOs walks dtPatron, which creaPatron rebuilds just before it.
        ''' </summary>
        Public Overrides Sub misModelos()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("MODELO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.Columns.Add("RANURAS", GetType(Integer))
            dtPatron.AcceptChanges()

            ' The filter runs on the second table of COMBIS, and with miNW = 0 every NW of the
            ' model is taken. For example, miTIPO "K1", miNW 40 and miNWx 1 give "MODELO = 'K1'
            ' AND NW <= 40".
            Dim filtro As String = ""
            filtro &= $"MODELO = '{miTIPO}'"

            If miNW <> 0 Then
                Select Case miNWx
                    Case 1 ' inferiores
                        filtro &= " AND NW <= " & miNW
                    Case 2 ' superiores
                        filtro &= " AND NW >= " & miNW
                    Case Else ' 0 =toda carga
                        filtro &= " AND NW = " & miNW
                End Select
            End If

            Dim lineas As DataRow() = COMBIS.Tables(1).Select(filtro)

            For Each linea As DataRow In lineas

                ' ImportRow keeps only the values whose columns dtPatron defines, which are
                ' MODELO, NW and RANURAS.
                dtPatron.ImportRow(linea)
            Next


        End Sub

        ''' <summary>
        ''' The list, the rows and the counter are reset together so that dtModelos, listKWB and
        ''' miConteo stay in step for this run.
        ''' </summary>
        Private Sub llenaTIPOs()
            listKWB.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            For Each linea As DataRow In dtPatron.Rows

                unKWB(linea)

            Next
        End Sub

        ''' <summary>
        ''' Builds one result row from a pattern row. The coefficient row is looked up only after
        ''' MODELO and NW are copied in, because buscaCoe filters on them together with the row's
        ''' own AIRE.
        ''' </summary>
        Private Sub unKWB(linea As DataRow)

            Dim lin As DataRow = newLin(dtModelos)

            lin("MODELO") = linea.Item("MODELO")
            lin("NW") = linea.Item("NW")
            lin("RANURAS") = linea.Item("RANURAS")

            Dim cw As DataRow = buscaCoe(lin)

            ' Four passes let a value found late in one pass feed the formulas earlier in the
            ' next. For example, with AIRE "Z" and only VMAX and X given, the first pass derives
            ' VZU from VMAX, and the second then gets LWA and APTzu from that VZU.
            For index = 1 To 4
                calculoKWB(lin, cw)
            Next
            lin.Item("I") = Math.Round(lin.Item("I"), 1)
            lin.Item("TV") = Math.Round(lin.Item("TV"), 2)

            ' Only rows accepted by lineaValida get codes, are added to dtModelos, are counted and
            ' are turned into an objKWB; the rest are dropped.
            If lineaValida(lin) Then

                lin.Item("CODIGO") = creaCodigo(lin)
                lin.Item("TEXTO") = sacaTexto(lin)
                lin.Item("SK_CODIGO") = creaCodigoSK(lin)
                lin.Item("SK_TEXTO") = sacaTextoSK(lin)

                dtModelos.Rows.Add(lin)
                miConteo += 1
                RowToObject(lin)
            End If


        End Sub

        ''' <summary>
        ''' Seeds a new row from the form values, and every field left at 0 is one that calculoKWB
        ''' will try to derive. AIRE defaults to "Z" when none was chosen.
        ''' </summary>
        Private Function newLin(ByRef dtModelos As DataTable) As DataRow
            Dim linea As DataRow = addLin(dtModelos)

            linea("MODELO") = ""
            linea("NW") = 0
            ' The length and blade position handed in by the form go with the line, so it reopens with them.
            linea("L") = miLargo
            linea("LAMAS") = miPosicionLamas
            linea("AIRE") = If(miAire = "", "Z", miAire)

            linea("VZU") = miVzu
            linea("VAB") = miVab
            linea("LWA") = miLwa

            linea("APTzu") = miAPTzu
            linea("APTab") = miAPTab

            linea("X") = miX
            linea("VMAX") = miVMAX
            linea("ATK") = miATK
            linea("XKR") = miXKR

            linea("I") = miI
            linea("TV") = miTV
            linea("PRECIO") = 0
            linea("PG") = ""
            Return linea
        End Function

        ''' <summary>
        ''' Fills the zero fields of la from the known ones using coefficient row k. Each rule
        ''' writes only a field that is still 0 and whose inputs are non-zero, so a given value is
        ''' never overwritten. The AIRE branch chooses which volume (VZU or VAB) and which pressure
        ''' field are tied to LWA.
        ''' </summary>
        Private Sub calculoKWB(ByRef la As DataRow, k As DataRow)

            Dim pepe As Object = la("AIRE")
            Select Case pepe

                Case "Z"
                    ' LWA and volume are linked by LWA = B1 + A1·ln(V), so V = exp((LWA − B1)/A1);
                    ' the two rules for each direction are exact inverses before rounding.
                    If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - k.Item("B1")) / k.Item("A1")), 0)
                    End If
                    If la.Item("VZU") = 0 And la.Item("APTzu") <> 0 Then
                        ' Pressure and volume follow APT = 1.2·(V/CW)^2. For example, CW 30 and
                        ' APTzu 30 give 30·sqrt(25) = 150 for VZU, and the APTzu rule below maps
                        ' 150 back to 30.
                        la.Item("VZU") = calGen.miRedondeo(k.Item("CW") * Math.Sqrt(la.Item("APTzu") / 1.2), 0)
                    End If
                    If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
                        la.Item("LWA") = calGen.miRedondeo(k.Item("B1") + k.Item("A1") * Math.Log(la.Item("VZU")), 0)
                    End If
                    If la.Item("APTzu") = 0 And la.Item("VZU") <> 0 Then
                        la.Item("APTzu") = calGen.miRedondeo(((la.Item("VZU") / k.Item("CW")) ^ 2) * 1.2, 0)
                    End If
                    ' LWAzu mirrors LWA whenever LWA is known.
                    If la.Item("LWA") <> 0 Then
                        la.Item("LWAzu") = la.Item("LWA")
                    End If

                Case "A"
                    If la.Item("VAB") = 0 And la.Item("LWA") <> 0 Then
                        la.Item("VAB") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - k.Item("B1")) / k.Item("A1")), 0)
                    End If
                    If la.Item("VAB") = 0 And la.Item("APTab") <> 0 Then
                        la.Item("VAB") = calGen.miRedondeo(k.Item("CW") * Math.Sqrt(la.Item("APTab") / 1.2), 0)
                    End If
                    If la.Item("LWA") = 0 And la.Item("VAB") <> 0 Then
                        la.Item("LWA") = calGen.miRedondeo(k.Item("B1") + k.Item("A1") * Math.Log(la.Item("VAB")), 0)
                    End If
                    If la.Item("APTab") = 0 And la.Item("VAB") <> 0 Then
                        la.Item("APTab") = calGen.miRedondeo(((la.Item("VAB") / k.Item("CW")) ^ 2) * 1.2, 0)
                    End If
                    If la.Item("LWA") <> 0 Then
                        la.Item("LWAab") = la.Item("LWA")
                    End If
                ' Any other AIRE value works on both directions. kz and kA are the coefficient
                ' rows for "Z" and "A" with the same MODELO and NW, while k is the row for the
                ' line's own AIRE.
                Case Else
                    Dim kz As DataRow = buscaCoe(la, "Z")
                    Dim kA As DataRow = buscaCoe(la, "A")

                    ' When only LWA is given, one volume is derived with k and copied to VAB, so
                    ' both directions start out equal.
                    If la.Item("VZU") = 0 And la.Item("VAB") = 0 And la.Item("APTzu") = 0 And la.Item("APTab") = 0 And la.Item("LWA") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - k.Item("B1")) / k.Item("A1")), 0)
                        la.Item("VAB") = la.Item("VZU")
                    End If
                    If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
                        la.Item("LWAzu") = calGen.miRedondeo(kz.Item("B1") + kz.Item("A1") * Math.Log(la.Item("VZU")), 0)
                    End If
                    If la.Item("LWA") = 0 And la.Item("VAB") <> 0 Then
                        la.Item("LWAab") = calGen.miRedondeo(kA.Item("B1") + kA.Item("A1") * Math.Log(la.Item("VAB")), 0)
                    End If
                    ' When LWA was not given, it is combined from the two directional levels by
                    ' calGen.pb10 once both of them are non-zero.
                    If la.Item("LWA") = 0 And la.Item("LWAzu") <> 0 And la.Item("LWAab") <> 0 Then
                        la.Item("LWA") = calGen.pb10(la.Item("LWAzu"), la.Item("LWAab"), 0)
                    End If
                    If la.Item("LWAzu") = 0 And la.Item("VZU") <> 0 Then
                        la.Item("LWAzu") = calGen.miRedondeo(kz.Item("B1") + kz.Item("A1") * Math.Log(la.Item("VZU")), 0)
                    End If
                    If la.Item("LWAab") = 0 And la.Item("VAB") <> 0 Then
                        la.Item("LWAab") = calGen.miRedondeo(kA.Item("B1") + kA.Item("A1") * Math.Log(la.Item("VAB")), 0)
                    End If
                    If la.Item("APTzu") = 0 And la.Item("VZU") <> 0 Then
                        la.Item("APTzu") = calGen.miRedondeo(((la.Item("VZU") / kz.Item("CW")) ^ 2) * 1.2, 0)
                    End If
                    If la.Item("APTab") = 0 And la.Item("VAB") <> 0 Then
                        la.Item("APTab") = calGen.miRedondeo(((la.Item("VAB") / kA.Item("CW")) ^ 2) * 1.2, 0)
                    End If
                    If la.Item("VZU") = 0 And la.Item("APTzu") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo(kz.Item("CW") * Math.Sqrt(la.Item("APTzu") / 1.2), 0)
                    End If
                    If la.Item("VAB") = 0 And la.Item("APTab") <> 0 Then
                        la.Item("VAB") = calGen.miRedondeo(kA.Item("CW") * Math.Sqrt(la.Item("APTab") / 1.2), 0)
                    End If
            End Select

            If la.Item("AIRE") <> "A" Then
                If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then
                    ' Each group of three rules solves one power law for whichever of its three
                    ' fields is 0: VMAX = KV·VZU^NV·X^MV and XKR = KX·ATK^NX·VZU^MX.
                    la.Item("VMAX") = calGen.miRedondeo(k.Item("KV") * la.Item("VZU") ^ k.Item("NV") * la.Item("X") ^ k.Item("MV"), 2)
                End If
                If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then
                    la.Item("VZU") = calGen.miRedondeo((la.Item("VMAX") / (k.Item("KV") * la.Item("X") ^ k.Item("MV"))) ^ (1 / k.Item("NV")), 0)
                End If
                If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then
                    la.Item("X") = calGen.miRedondeo(((la.Item("VMAX") / (k.Item("KV") * la.Item("VZU") ^ k.Item("NV"))) ^ (1 / k.Item("MV"))), 1)
                End If

                If la.Item("XKR") = 0 And la.Item("VZU") <> 0 And la.Item("ATK") <> 0 Then
                    la.Item("XKR") = calGen.miRedondeo(k.Item("KX") * la.Item("ATK") ^ k.Item("NX") * la.Item("VZU") ^ k.Item("MX"), 1)
                End If
                If la.Item("VZU") = 0 And la.Item("XKR") <> 0 And la.Item("ATK") <> 0 Then
                    la.Item("VZU") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * la.Item("ATK") ^ k.Item("NX"))) ^ (1 / k.Item("MX")), 0)
                End If
                If la.Item("ATK") = 0 And la.Item("VZU") <> 0 And la.Item("XKR") <> 0 Then
                    la.Item("ATK") = calGen.miRedondeo((la.Item("XKR") / (k.Item("KX") * la.Item("VZU") ^ k.Item("MX"))) ^ (1 / k.Item("NX")), 1)
                End If

                ' TV = KR·NW^NR·X^MR, kept to 3 digits here; the next rule recovers X from TV when
                ' only TV is known.
                If la.Item("TV") = 0 And la.Item("X") <> 0 Then
                    la.Item("TV") = calGen.miRedondeo(k.Item("KR") * la.Item("NW") ^ k.Item("NR") * la.Item("X") ^ k.Item("MR"), 3)
                End If

                If la.Item("X") = 0 And la.Item("TV") <> 0 Then
                    la.Item("X") = calGen.miRedondeo((la.Item("TV") / (k.Item("KR") * la.Item("NW") ^ k.Item("NR"))) ^ (1 / k.Item("MR")), 1)
                End If

                If la.Item("I") = 0 And la.Item("TV") <> 0 Then
                    la.Item("I") = calGen.miRedondeo(1 / la.Item("TV"), 2)
                End If

                If la.Item("TV") = 0 And la.Item("I") <> 0 Then
                    la.Item("TV") = calGen.miRedondeo(1 / la.Item("I"), 3)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Returns a coefficient row only when exactly one row matches MODELO, NW and AIRE; no
        ''' match or several matches give Nothing. The optional aire argument replaces the row's own
        ''' AIRE in the filter.
        ''' </summary>
        Private Function buscaCoe(linACT As DataRow, Optional aire As String = "") As DataRow

            Dim filtroC As String = String.Format("MODELO ='{0}' AND NW ={1} AND AIRE ='{2}'",
                                                   linACT.Item("MODELO"), linACT.Item("NW"),
                                                   If(aire = "", linACT.Item("AIRE"), aire))

            Dim coes As DataRow() = Coef.Tables(1).Select(filtroC)
            If coes.Length = 1 Then
                Return coes(0)
            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Each array holds a lower and an upper bound, for example VZU from 90 to 600.
        ''' </summary>
        Private Sub iniLimites()
            'carga los limites de validfad de las diferentes variables del modelo

            VZULim = New Integer() {90, 600}
            VABLim = New Integer() {90, 600}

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
        ''' Compares the two volumes as a Double ratio: 200 and 300 give 0.67 and True, while 100
        ''' and 300 give 0.33 and False. In VB the / operator on Integers yields a Double, so vab =
        ''' 0 gives infinity (True) for a positive vzu and NaN (False) when both are 0.
        ''' </summary>
        Public Function volumenBien(vzu As Integer, vab As Integer) As Boolean
            If (vzu / vab) > 0.5 Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Copies the result row into an objKWB field by field. Any exception during the copy is
        ''' swallowed, so that row stays in dtModelos and in miConteo but gets no entry in listKWB.
        ''' </summary>
        Public Sub RowToObject(l As DataRow) Implements IKWB.RowToObject

            Try
                Dim unobj As New objKWB With {.MODELO = l.Item("MODELO"), .NW = l.Item("NW"), .AIRE = l.Item("AIRE"),
                    .VZU = l.Item("VZU"), .VAB = l.Item("VAB"), .LWA = l.Item("LWA"), .LWAzu = l.Item("LWAzu"), .LWAab = l.Item("LWAab"),
                    .APTzu = l.Item("APTzu"), .APTab = l.Item("APTab"), .X = l.Item("X"), .Y = l.Item("Y"),
                    .VMAX = l.Item("VMAX"), .VMit = l.Item("VMIT"), .ATK = l.Item("ATK"), .XKR = l.Item("XKR"),
                    .I = l.Item("I"), .TV = l.Item("TV"), .PRECIO = l.Item("PRECIO"), .PG = l.Item("PG"),
                    .DLLVERSION = l.Item("DLLVERSION"), .CODIGO = l.Item("CODIGO"), .TEXTO = l.Item("TEXTO"),
                    .SK_CODIGO = l.Item("SK_CODIGO"), .SK_TEXTO = l.Item("SK_TEXTO")}

                listKWB.Add(unobj)
            Catch ex As Exception
            End Try


        End Sub

        ' The code is the one the screen builds (NuevoCodigo) with the model's slot count, as for COMBIDSC.
        Protected Overrides Function creaCodigo(l As DataRow) As String
            ' Replaces only the second dash-separated segment, so "AB-00-C" with RANURAS 4 becomes
            ' "AB-4-C". _xCodigo needs at least one dash, or partes(1) is out of range.
            Dim partes As String() = _xCodigo.Split("-"c)
            partes(1) = CStr(l("RANURAS"))
            Return String.Join("-", partes)
        End Function

        Protected Overrides Function sacaTexto(l As DataRow) As String
            ' The TIPO text has its [MODELO] placeholder filled with "KWB" and is joined to the NW
            ' text with " | ".
            Return String.Format("{0} | {1}", busTexto("TIPO").Replace("[MODELO]", "KWB"), busTexto("NW", CStr(l("NW"))))
        End Function

        ''' <summary>
        ''' A private explicit implementation, reachable only through IKWB, that forwards to the
        ''' base Descripcion.
        ''' </summary>
        Private Function IKWB_Descripcion(codigo As String) As String Implements IKWB.Descripcion
            Return MyBase.Descripcion(codigo)
        End Function
    End Class

End Namespace
