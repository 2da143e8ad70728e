' Generates catalogue rows for one product family from a model table and a coefficient table, both
' loaded in the constructor. The caller sets the write-only option properties and the inherited
' inputs, then calls misModelos. misModelos adds the option columns to dtModelos, selects the
' model rows matching miTIPO and, if nonzero, miNW, and builds one row per match. Each row is
' filled from the inputs and has its missing values derived from that model's coefficients. Rows
' that pass lineaValida get a code and a text, are added to dtModelos, and are mirrored as
' objMinoDSX objects in listMINODSX.
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaToC.datos
Imports ZenlaTo

Namespace Mino
    Public Class clsMINODSX
        Inherits clsBaseMino
        Implements IMinoDSX
        ''' <summary>
        ''' Holds only TIPO and NW of the model rows chosen by creaPatron; llenaTIPOs builds one
        ''' output row per entry.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient tables; buscaCoe reads Tables(1) by TIPO and NW.
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Option codes copied into every new row by newLin, so they must be set before misModelos
        ''' runs.
        ''' </summary>
        Protected miColorLamas, miDireccionVena, miPlaca, miConexion, miAccesorios, miFijacion As String
        ''' <summary>
        ''' Filled by RowToObject and cleared at the start of each llenaTIPOs, so it reflects only
        ''' the latest misModelos call.
        ''' </summary>
        Protected listMINODSX As New List(Of objMinoDSX)
        ''' <summary>
        ''' The six write-only setters only store the value; nothing is checked until the rows are
        ''' built.
        ''' </summary>
        Public WriteOnly Property ColorLamas As String Implements IMinoDSX.ColorLamas
            Set(value As String)
                miColorLamas = value
            End Set
        End Property

        Public WriteOnly Property Placa As String Implements IMinoDSX.Placa
            Set(value As String)
                miPlaca = value
            End Set
        End Property

        Public WriteOnly Property DireccionVena As String Implements IMinoDSX.DireccionVena
            Set(value As String)
                miDireccionVena = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IMinoDSX.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property

        Public WriteOnly Property Accesorios As String Implements IMinoDSX.Accesorios
            Set(value As String)
                miAccesorios = value
            End Set
        End Property

        Public WriteOnly Property Fijacion As String Implements IMinoDSX.Fijacion
            Set(value As String)
                miFijacion = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the live list, not a copy, so a later misModelos call changes what earlier
        ''' callers hold.
        ''' </summary>
        Public ReadOnly Property getMINOSDSX() As List(Of objMinoDSX) Implements IMinoDSX.getMINOSDSX
            Get
                Return listMINODSX
            End Get
        End Property
        ''' <summary>
        ''' The model and coefficient data sets both come from the same "MINO" source, and the
        ''' limits are set before any row is built.
        ''' </summary>
        Public Sub New()
            SLdata = New datos.clsSacaDatosMinos("MINO")
            Minos = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub
        ''' <summary>
        ''' The order matters: the option columns must exist before newLin writes them, and dtPatron
        ''' must exist before llenaTIPOs reads it.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            ' With miTIPO "T1" and miNW 0 the filter is "TIPO = 'T1' ", which matches every NW;
            ' with miNW 5 it adds "AND NW = 5".
            Dim strSelect As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW <> 0, String.Format("AND NW = {0}", miNW), ""))
            Dim row() As DataRow = Minos.Tables(1).Select(strSelect)
            For Each r As DataRow In row
                dtPatron.ImportRow(r)
            Next
        End Sub

        Private Sub llenaTIPOs()
            listMINODSX.Clear()
            For Each L As DataRow In dtPatron.Rows
                unMINODSX(L)
            Next
        End Sub

        ''' <summary>
        ''' Only rows that pass lineaValida are added, counted and copied to the list; rows that
        ''' fail are dropped.
        ''' </summary>
        Private Sub unMINODSX(linea As DataRow)
            Dim la As DataRow = newLin(dtModelos)
            la("TIPO") = linea("TIPO")
            la("NW") = linea("NW")
            Dim k As DataRow = buscaCoe(la)
            ' Four passes are run because each rule sees only values set earlier in the same pass.
            ' For example, if only XKR and ATK are given, the first pass derives VZU near its end.
            ' LWA, APT and VMAX need VZU, so they are filled only on the second pass.
            For i As Integer = 1 To 4
                calculoMINODSX(la, k)
            Next

            If lineaValida(la) Then
                la("CODIGO") = creaCodigo(la)
                la("TEXTO") = sacaTexto(la)
                dtModelos.Rows.Add(la)
                miConteo += 1
                RowToObject(la)
            End If
        End Sub

        ''' <summary>
        ''' Starts each row from the current inputs, where zero means unknown. TIPO and NW are
        ''' placeholders that the caller overwrites.
        ''' </summary>
        Private Function newLin(ByRef dtModelos As DataTable) As DataRow
            Dim la As DataRow = addLin(dtModelos)
            la("TIPO") = ""
            la("NW") = 0
            la("VENA") = miVena
            la("VZU") = miVzu
            la("LWA") = miLwa
            la("APT") = miAPT
            la("X") = miX
            la("VMAX") = miVMAX
            la("ATH") = miATH
            la("ATK") = miATK
            la("XKR") = miXKR
            la("YH") = miYH
            la("I") = miI
            la("TV") = miTV
            la("ColorLamas") = miColorLamas
            la("Placa") = miPlaca
            la("DireccionVena") = miDireccionVena
            la("Conexion") = miConexion
            la("Accesorios") = miAccesorios
            la("Fijacion") = miFijacion
            la("PRECIO") = 0
            la("PG") = ""
            la("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
            la("CODIGO") = ""
            la("TEXTO") = ""
            Return la
        End Function

        ''' <summary>
        ''' Each rule fills one unknown (zero) field from known nonzero ones using this model's
        ''' coefficients, then rounds it. Digits: 0 for VZU, LWA and APT; 1 for X, XKR and ATK; 2
        ''' for VMAX and I; 3 for TV. A field given by the caller is never overwritten.
        ''' </summary>
        Private Sub calculoMINODSX(ByRef la As DataRow, k As DataRow)
            If (la("LWA") = 0 And la("VZU") <> 0) Then
                ' LWA = A1 + B1·ln(VZU); the rule at 144 is its exact inverse.
                la("LWA") = calGen.miRedondeo(k("A1") + k("B1") * Math.Log(la("VZU")), 0)
            End If

            If (la("APT") = 0 And la("VZU") <> 0) Then
                ' With CW 20 and VZU 100, APT = (100/20)²·1.2 = 30; the rule at 148 gives back
                ' 20·√(30/1.2) = 100.
                la("APT") = calGen.miRedondeo((la("VZU") / k("CW")) ^ 2 * 1.2, 0)
            End If

            If (la("VZU") = 0 And la("LWA") <> 0) Then
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("A1")) / k("B1")), 0)
            End If

            If (la("VZU") = 0 And la("APT") <> 0) Then
                la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt((la("APT")) / 1.2), 0)
            End If

            If (la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0) Then
                ' VMAX = KV·VZU^NV·X^MV. The next two rules solve the same relation for VZU or for
                ' X.
                la("VMAX") = calGen.miRedondeo(k("KV") * la("VZU") ^ k("NV") * la("X") ^ k("MV"), 2)
            End If

            If (la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0) Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("X") ^ k("MV")))) ^ (1 / k("NV")), 0)
            End If

            If (la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0) Then
                la("X") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("VZU")) ^ k("NV"))) ^ (1 / k("MV")), 1)
            End If

            If (la("XKR") = 0 And la("VZU") <> 0 And la("ATK") <> 0) Then
                ' XKR = KX·ATK^NX·VZU^MX, solved below for VZU and then for ATK.
                la("XKR") = calGen.miRedondeo(k("KX") * la("ATK") ^ k("NX") * la("VZU") ^ k("MX"), 1)
            End If

            If (la("VZU") = 0 And la("XKR") <> 0 And la("ATK") <> 0) Then
                la("VZU") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("ATK") ^ k("NX")))) ^ (1 / k("MX")), 0)
            End If

            If (la("ATK") = 0 And la("VZU") <> 0 And la("XKR") <> 0) Then
                la("ATK") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("VZU") ^ k("MX")))) ^ (1 / k("NX")), 1)
            End If

            If (la("TV") = 0 And la("X") <> 0) Then
                ' TV = KR·X^NR, with the inverse for X just below.
                la("TV") = calGen.miRedondeo((k("KR") * (la("X") ^ k("NR"))), 3)
            End If
            If (la("X") = 0 And la("TV") <> 0) Then
                la("X") = calGen.miRedondeo((la("TV") / k("KR")) ^ (1 / k("NR")), 1)
            End If


            If (la("I") = 0 And la("TV") <> 0) Then
                la("I") = calGen.miRedondeo(1 / la("TV"), 2)
            End If
            If (la("TV") = 0 And la("I") <> 0) Then
                la("TV") = calGen.miRedondeo(1 / la("I"), 3)
            End If

        End Sub

        ''' <summary>
        ''' Returns a row only when exactly one coefficient row matches TIPO and NW; no match or
        ''' duplicates give Nothing.
        ''' </summary>
        Private Function buscaCoe(linACT As DataRow, Optional aire As String = "") As DataRow
            Dim strCoe As String, selCoe() As DataRow
            strCoe = String.Format("TIPO ='{0}' AND NW ={1} ", linACT("TIPO"), linACT("NW"))
            selCoe = Coef.Tables(1).Select(strCoe)
            If selCoe.Length = 1 Then
                buscaCoe = selCoe(0)
            Else
                buscaCoe = Nothing
            End If
        End Function

        ''' <summary>
        ''' Each range is a two-element array of inherited limit fields, lower value first.
        ''' </summary>
        Private Sub iniLimites()
            VZULim = {52, 144}
            LwaLim = {25, 45}
            AptLim = {11, 44}
            XLim = {1, 10}
            VmaxLim = {0.1, 1.71}
            AtkLim = {4, 10}
            XkrLim = {2.3, 8.8}

            ILim = {2.79, 9.27}
            TvLim = {0.108, 0.358}
        End Sub
        ''' <summary>
        ''' Adds the option columns to the inherited dtModelos so newLin can fill them.
        ''' </summary>
        Private Sub adaptaTable()
            dtModelos.Columns.Add("ColorLamas", GetType(String))
            dtModelos.Columns.Add("Placa", GetType(String))
            dtModelos.Columns.Add("DireccionVena", GetType(String))
            dtModelos.Columns.Add("Conexion", GetType(String))
            dtModelos.Columns.Add("Accesorios", GetType(String))
            dtModelos.Columns.Add("Fijacion", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        Public Function creaCodigo(l As DataRow) As String Implements IMinoDSX.creaCodigo
            ' Fields are joined by dashes, with DireccionVena before Placa. For example, TIPO
            ' "AB", NW 4 and empty options give "AB-4------".
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}",
                                 l("TIPO"), l("NW"), l("ColorLamas"), l("DireccionVena"), l("Placa"),
                                 l("Conexion"), l("Accesorios"), l("Fijacion"))
        End Function
        ''' <summary>
        ''' Each field is turned into text through busTexto under its category key and joined with "
        ''' | ". Here Placa comes before DireccionVena, the reverse of creaCodigo's order.
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IMinoDSX.sacaTexto
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}",
                                 busTexto("TIPO", l("TIPO")),
                                 busTexto("NW", l("NW")),
                                 busTexto("LAMASCOLOR", l("ColorLamas")),
                                 busTexto("PLACA", l("Placa")),
                                 busTexto("DIRECCIONVENA", l("DireccionVena")),
                                 busTexto("CONEXION", l("Conexion")),
                                 busTexto("ACCESORIOS", l("Accesorios")),
                                 busTexto("FIJACION", l("Fijacion")))
        End Function

        Public Sub RowToObject(l As DataRow) Implements IMinoDSX.RowToObject
            Try
                ' The column name "fIJACION" still resolves, because DataRow name lookup falls
                ' back to a case-insensitive match.
                Dim mino As objMinoDSX = New objMinoDSX With {.TIPO = l("TIPO"), .NW = l("NW"), .VENA = l("VENA"), .VZU = l("VZU"), .LWA = l("LWA"), .APT = l("APT"), .X = l("X"), .VMAX = l("VMAX"), .ATH = l("ATH"), .ATK = l("ATK"), .XKR = l("XKR"), .YH = l("YH"), .I = l("I"), .TV = l("TV"), .ColorLamas = l("ColorLamas").ToString(), .Placa = l("Placa").ToString(), .DireccionVena = l("DireccionVena").ToString(), .Conexion = l("Conexion").ToString(), .Accesorios = l("Accesorios").ToString(), .Fijacion = l("fIJACION").ToString(), .PRECIO = l("PRECIO"), .PG = l("PG"), .DLLVERSION = l("DLLVERSION"), .CODIGO = l("CODIGO"), .TEXTO = l("TEXTO")}
                ' If any conversion throws, the exception is swallowed, so the row stays in
                ' dtModelos and in miConteo but is not in the list.
                listMINODSX.Add(mino)
            Catch ex As Exception
            End Try

        End Sub
    End Class
End Namespace
