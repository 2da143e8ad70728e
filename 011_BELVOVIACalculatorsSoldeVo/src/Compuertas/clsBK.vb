Imports BELVOVIA.Calculators.SoldeVo.datos
Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.Extensions

Namespace Compuertas
''' <summary>
''' Generic damper calculator behind frmCompuerta and frmRSRRC. One class serves the rectangular
''' models (BKA-EN, BKP-EN, BSK-EN: base and height) and the round ones (BSK-RPR, BSK-RPR-EU:
''' nominal width, execution and actuator), reading the common CompuertasModelos, CompuertasCoeBK
''' and CompuertasTextos files. Iniciame filters the catalogue into dtPatron, misModelos computes
''' one row per match into getModelos.
''' </summary>
Public Class clsBK
    Implements IBKx

    ''' <summary>
    ''' calGen does the rounding and the conversions between area, speed and airflow. SLdata
    ''' supplies the catalogue, the coefficient tables and the text tables.
    ''' </summary>
    Protected calGen As New clsGeneral
    Protected SLdata As New clsDatosBK

    ''' <summary>
    ''' Octave offsets for each model. They are built once in New and looked up by FrLwa.
    ''' </summary>
    Private listFrs As List(Of Frs)
    ''' <summary>
    ''' dtPatron holds the catalogue rows chosen by llenaPatron. dtModelos holds the computed rows
    ''' that pass lineaValida.
    ''' </summary>
    Private dtPatron As DataTable
    Private dtModelos As DataTable
    ''' <summary>
    ''' Compuertas is loaded in New. Coef is loaded only by Iniciame, so Iniciame must run before
    ''' misModelos.
    ''' </summary>
    Private Compuertas As New DataSet
    Protected Coef As New DataSet

    ''' <summary>
    ''' listBK receives every accepted row. listBKR receives only the round models and listBKQ only
    ''' the rectangular ones.
    ''' </summary>
    Private listBK As List(Of objBK)
    Private listBKQ As List(Of objBKQ)
    Private listBKR As List(Of objBKR)

    ''' <summary>
    ''' miConteo counts the rows accepted by misModelos. miTotal is the number of catalogue rows
    ''' that Iniciame matched.
    ''' </summary>
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' unaBK sets this when any computed row has a speed above 10. It is set before the limit
    ''' checks run, so a rejected row can also set it.
    ''' </summary>
    Private miVsOut As Boolean
    Private miModelo As String
    Private miLargo As Integer
    ''' <summary>
    ''' Base and Altura filter the rectangular models and Diametro the round ones. Each X field
    ''' gives the comparison mode that filtroMedida uses for its size.
    ''' </summary>
    Private miBase As Integer
    Private miBaseX As Integer
    Private miAltura As Integer
    Private miAlturaX As Integer
    Private miDiametro As Integer
    Private miDiametroX As Integer
    ''' <summary>
    ''' These are the operating inputs for unaBK. Zero means "not given", and unaBK reads them in
    ''' the order VZU or VS, then Lwa, then AP.
    ''' </summary>
    Private miVzu As Integer
    Private miVs As Double
    Private miAP As Double
    Private miLwa As Double
    Private miEJECUTA As String
    Private miACTUADOR As String
    Private miASG As String
    ''' <summary>
    ''' When True, lineaValida skips the four limit checks and keeps every row whose numbers
    ''' convert.
    ''' </summary>
    Private todos As Boolean = False
    Private limVzu As Double()
    Private limVs As Double()
    Private limAP As Double()
    Private limLwa As Double()

    Private _textos As New DataTable
    ''' <summary>
    ''' The first entry, EN, is the starting language. It is also the fallback whenever the chosen
    ''' language has no texts.
    ''' </summary>
    Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
    Private _lengua As String = lengList.First

    Public WriteOnly Property Idioma As String Implements IBK.Idioma
        Set(value As String)
            _lengua = value
            ' If the text table for the language has no rows, the English texts are loaded
            ' instead.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        End Set
    End Property
    Public ReadOnly Property VsOut As Boolean Implements IBK.VsOut
        Get
            Return miVsOut
        End Get
    End Property
    Public ReadOnly Property Mensaje As String Implements IBK.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements IBK.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer Implements IBK.Total
        Get
            Return miTotal
        End Get
    End Property
    ''' <summary>
    ''' This is the catalogue MODELO value. A value beginning with BSK-RPR switches llenaPatron,
    ''' unaBK, creaCodigo and sacaTexto to the round-model path.
    ''' </summary>
    Public WriteOnly Property Modelo As String Implements IBK.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property
    Public WriteOnly Property VZU As Integer Implements IBK.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property VS As Double Implements IBK.VS
        Set(value As Double)
            miVs = value
        End Set
    End Property
    Public WriteOnly Property AP As Double Implements IBK.AP
        Set(value As Double)
            miAP = value
        End Set
    End Property
    Public WriteOnly Property Lwa As Double Implements IBK.Lwa
        Set(value As Double)
            miLwa = value
        End Set
    End Property
    Public WriteOnly Property EJECUTA As String Implements IBK.EJECUTA
        Set(value As String)
            miEJECUTA = value
        End Set
    End Property
    Public WriteOnly Property ACTUADOR As String Implements IBK.ACTUADOR
        Set(value As String)
            miACTUADOR = value
        End Set
    End Property
    Public WriteOnly Property ASG As String Implements IBK.ASG
        Set(value As String)
            miASG = value
        End Set
    End Property
    Public WriteOnly Property limitesVZU As Double() Implements IBK.limitesVZU
        Set(value As Double())
            limVzu = value
        End Set
    End Property
    Public WriteOnly Property limitesVS As Double() Implements IBK.limitesVS
        Set(value As Double())
            limVs = value
        End Set
    End Property
    Public WriteOnly Property limitesAP As Double() Implements IBK.limitesAP
        Set(value As Double())
            limAP = value
        End Set
    End Property
    Public WriteOnly Property limitesLWA As Double() Implements IBK.limitesLWA
        Set(value As Double())
            limLwa = value
        End Set
    End Property
    Public WriteOnly Property todosReg As Boolean Implements IBK.todosReg
        Set(value As Boolean)
            todos = value
        End Set
    End Property
    ''' <summary>
    ''' A value of 0 leaves out the length condition in llenaPatron, so every length matches.
    ''' </summary>
    Public WriteOnly Property largo As Integer Implements IBK.largo
        Set(value As Integer)
            miLargo = value
        End Set
    End Property
    Public WriteOnly Property Base As Integer Implements IBKQ.Base
        Set(value As Integer)
            miBase = value
        End Set
    End Property
    Public WriteOnly Property BaseX As Integer Implements IBKQ.BaseX
        Set(value As Integer)
            miBaseX = value
        End Set
    End Property
    Public WriteOnly Property Altura As Integer Implements IBKQ.Altura
        Set(value As Integer)
            miAltura = value
        End Set
    End Property
    Public WriteOnly Property AlturaX As Integer Implements IBKQ.AlturaX
        Set(value As Integer)
            miAlturaX = value
        End Set
    End Property
    Public WriteOnly Property Diametro As Integer Implements IBKR.Diametro
        Set(value As Integer)
            miDiametro = value
        End Set
    End Property
    Public WriteOnly Property DiametroX As Integer Implements IBKR.DiametroX
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property
    ''' <summary>
    ''' The same table object is returned on every run. misModelos clears its rows, so a reference
    ''' taken earlier shows the newest results.
    ''' </summary>
    Public ReadOnly Property getModelos As DataTable Implements IBK.getModelos
        Get
            Return dtModelos
        End Get
    End Property
    ''' <summary>
    ''' The three lists are cleared at the start of each misModelos and filled by RowToObject.
    ''' </summary>
    Public ReadOnly Property getBK As List(Of objBK) Implements IBK.getBK
        Get
            Return listBK
        End Get
    End Property
    Public ReadOnly Property getBKQ As List(Of objBKQ) Implements IBKQ.getBKQ
        Get
            Return listBKQ
        End Get
    End Property
    Public ReadOnly Property getBKR As List(Of objBKR) Implements IBKR.getBKR
        Get
            Return listBKR
        End Get
    End Property

    ''' <summary>
    ''' The column layouts of dtPatron and dtModelos are built here once. Iniciame and misModelos
    ''' then only clear and refill rows.
    ''' </summary>
    Public Sub New()
        listFrs = cargaFrs()
        dtModelos = New DataTable
        dtPatron = New DataTable
        listBK = New List(Of objBK)
        listBKQ = New List(Of objBKQ)
        listBKR = New List(Of objBKR)
        Compuertas = SLdata.sacaModelos
        ' This is the same fallback as the Idioma setter: if the language has no texts, English is
        ' used.
        _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        creaPatron()
        creaModelos()
    End Sub

    ''' <summary>
    ''' The round models (BSK-RPR, BSK-RPR-EU) are sized by nominal width; all others by base and
    ''' height.
    ''' </summary>
    Private Function esRedondo(modelo As String) As Boolean
        ' Nothing counts as rectangular, so a call made before Modelo is set takes the base and
        ' height path.
        Return modelo IsNot Nothing AndAlso modelo.StartsWith("BSK-RPR")
    End Function

    ''' <summary>
    ''' Loads the coefficients, selects the matching catalogue rows and resets the counter. Total
    ''' then reports how many sizes misModelos will try.
    ''' </summary>
    Public Sub Iniciame() Implements IBK.Iniciame
        Coef = SLdata.sacaCoe
        llenaPatron()
        miConteo = 0
        miTotal = dtPatron.Rows.Count
    End Sub
    ''' <summary>
    ''' Computes one candidate row for each catalogue match. Results and VsOut from the previous run
    ''' are cleared first, so the lists never mix two runs.
    ''' </summary>
    Public Sub misModelos() Implements IBK.misModelos
        listBK.Clear()
        listBKQ.Clear()
        listBKR.Clear()
        dtModelos.Rows.Clear()
        miConteo = 0
        miVsOut = False
        For Each linea As DataRow In dtPatron.Rows
            unaBK(linea)
        Next
    End Sub

    ''' <summary>
    ''' ImportRow in llenaPatron copies values by column name. Only the catalogue columns named here
    ''' reach unaBK, and the others are dropped.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron.TableName = "PATRON"
        With dtPatron.Columns
            .Add("MODELO", GetType(String))
            .Add("NW", GetType(Integer))
            .Add("B", GetType(Integer))
            .Add("H", GetType(Integer))
            .Add("L", GetType(Integer))
            .Add("EJECUTA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("AREA", GetType(Double))
            .Add("PESO", GetType(Double))
        End With
        dtPatron.AcceptChanges()
    End Sub
    ''' <summary>
    ''' The result has 38 columns: the sizes and inputs, LWAstr and LWAab with eight octave bands
    ''' each, then code, text and price fields. D holds the nominal width taken from the catalogue
    ''' NW.
    ''' </summary>
    Private Sub creaModelos()
        dtModelos.TableName = "COMPUERTAS"
        With dtModelos.Columns
            .Add("MODELO", GetType(String))
            .Add("D", GetType(Integer))
            .Add("B", GetType(Integer))
            .Add("H", GetType(Integer))
            .Add("L", GetType(Integer))
            .Add("AREA", GetType(Double))
            .Add("LIBRE", GetType(Double))
            .Add("PESO", GetType(Integer))
            .Add("ASG", GetType(String))
            .Add("EJECUTA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("AP", GetType(Integer))
            .Add("LWAstr", GetType(Integer))
            .Add("LWAab", GetType(Integer))
            .Add("VS", GetType(Double))
            .Add("VZU", GetType(Integer))
            ' Columns such as F63str and F63ab are filled by FrLwa from LWAstr and LWAab.
            For Each f As String In {"F63", "F125", "F250", "F500", "F1000", "F2000", "F4000", "F8000"}
                .Add(f & "str", GetType(Integer))
            Next
            For Each f As String In {"F63", "F125", "F250", "F500", "F1000", "F2000", "F4000", "F8000"}
                .Add(f & "ab", GetType(Integer))
            Next
            .Add("DLLVERSION", GetType(String))
            .Add("PRECIO", GetType(Double))
            .Add("PG", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DC_TEXTO", GetType(String))
        End With
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' A size of 0 sets no condition; the X value 0 means equal, 1 at most, 2 at least. Length,
    ''' execution and actuator filter only when given.
    ''' </summary>
    Private Sub llenaPatron()
        ' For example, Modelo BKA-EN with Base 400, BaseX 1, Altura 0 and largo 500 gives "MODELO
        ' = 'BKA-EN' AND B <= 400 AND L = 500".
        Dim filtro As String = String.Format("MODELO = '{0}'", miModelo)
        If esRedondo(miModelo) Then
            filtro &= filtroMedida("NW", miDiametro, miDiametroX)
            ' Execution and actuator add a condition only when they are not empty. An empty value
            ' matches every execution or actuator.
            If Not String.IsNullOrEmpty(miEJECUTA) Then filtro &= String.Format(" AND EJECUTA = '{0}'", miEJECUTA)
            If Not String.IsNullOrEmpty(miACTUADOR) Then filtro &= String.Format(" AND ACTUADOR = '{0}'", miACTUADOR)
        Else
            filtro &= filtroMedida("B", miBase, miBaseX)
            filtro &= filtroMedida("H", miAltura, miAlturaX)
        End If
        If miLargo <> 0 Then filtro &= " AND L = " & miLargo
        ' The table is cleared so that repeated Iniciame calls do not pile up rows from earlier
        ' selections.
        dtPatron.Rows.Clear()
        ' The catalogue rows are read from the second table of the data set loaded in New.
        For Each linea As DataRow In Compuertas.Tables(1).Select(filtro)
            dtPatron.ImportRow(linea)
        Next
    End Sub
    Private Function filtroMedida(columna As String, valor As Integer, valorX As Integer) As String
        ' A size of 0, or a mode other than 0 to 2, adds no condition at all.
        If valor = 0 Then Return ""
        Select Case valorX
            Case 0
                Return String.Format(" AND {0} = {1}", columna, valor)
            Case 1
                Return String.Format(" AND {0} <= {1}", columna, valor)
            Case 2
                Return String.Format(" AND {0} >= {1}", columna, valor)
        End Select
        Return ""
    End Function

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lineaMod As DataRow = dtModelos.NewRow
        For Each col As DataColumn In dtModelos.Columns
            ' Every column starts at "" or 0, so the comparisons and arithmetic in unaBK and
            ' lineaValida never meet DBNull.
            lineaMod(col) = If(col.DataType Is GetType(String), CObj(""), CObj(0))
        Next
        ' The input "SI" is stored as "ASG". buscaCoeBK turns it back into SI or NO when it looks
        ' up the coefficients.
        lineaMod("ASG") = If(miASG = "SI", "ASG", "")
        lineaMod("EJECUTA") = If(miEJECUTA, "")
        lineaMod("ACTUADOR") = If(miACTUADOR, "")
        ' Each row records the version of the assembly that computed it.
        lineaMod("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
        Return lineaMod
    End Function

    ''' <summary>
    ''' Free area in mm²: B·H for the rectangular models and π(NW − 2)²/4 for the round ones, as in
    ''' clsBKAEN and clsBSKRPR.
    ''' </summary>
    Private Function areaLibre(l As DataRow) As Double
        ' For a round NW of 200 this gives π·198²/4 ≈ 30791. A rectangular 400 by 300 damper gives
        ' 120000.
        If esRedondo(l("MODELO")) Then Return Math.PI * (CInt(l("D")) - 2) ^ 2 / 4
        Return l("B") * l("H")
    End Function

    ''' <summary>
    ''' Same input priority and formulas as clsBSKRPR: VZU or VS first, then LWA, then AP.
    ''' LWAstr = COE2 + COE1·ln(VZU), LWAab = COE7 + COE6·ln(VZU), AP from LWAstr = COE4 + COE3·ln(AP).
    ''' A size without exactly one coefficient row is skipped.
    ''' </summary>
    Private Sub unaBK(linea As DataRow)
        ' The row is built but not added to dtModelos until lineaValida accepts it.
        Dim miLin As DataRow = nuevalinea(dtModelos)
        miLin("MODELO") = linea("MODELO")
        miLin("D") = linea("NW")
        miLin("B") = linea("B")
        miLin("H") = linea("H")
        miLin("L") = linea("L")
        miLin("PESO") = linea("PESO")
        miLin("AREA") = linea("AREA")
        ' LIBRE starts as a copy of the catalogue AREA. The area used in the calculation comes
        ' from areaLibre, not from this column.
        miLin("LIBRE") = linea("AREA")
        If esRedondo(miLin("MODELO")) Then
            miLin("EJECUTA") = linea("EJECUTA")
            miLin("ACTUADOR") = linea("ACTUADOR")
        End If

        Dim miCOE As DataRow = buscaCoeBK(miLin)
        ' A skipped size changes neither miConteo nor VsOut, and it leaves no object in the lists.
        If miCOE Is Nothing Then Exit Sub
        Dim area As Double = areaLibre(miLin)

        ' If only one of VZU and VS is given, the other is derived from the area: mode 0 gives
        ' airflow from speed and mode 1 gives speed from airflow. If both are given, both are kept
        ' as typed.
        If miVzu <> 0 Or miVs <> 0 Then
            miLin("VZU") = If(miVzu = 0, calGen.VVarea(area, miVs, 0), miVzu)
            miLin("VS") = If(miVs = 0, calGen.VVarea(area, miVzu, 1), miVs)
            ' The natural logarithm needs a positive VZU.
            miLin("LWAstr") = calGen.miRedondeo(miCOE("COE2") + miCOE("COE1") * Math.Log(miLin("VZU")), 0)
            miLin("LWAab") = calGen.miRedondeo(miCOE("COE7") + miCOE("COE6") * Math.Log(miLin("VZU")), 0)
            ' AP is taken from the already rounded LWAstr, not straight from VZU, so it carries
            ' that rounding.
            miLin("AP") = calGen.miRedondeo(Math.Exp((miLin("LWAstr") - miCOE("COE4")) / miCOE("COE3")), 0)
        ElseIf miLwa <> 0 Then
            miLin("LWAstr") = miLwa
            ' This inverts LWAstr = COE2 + COE1·ln(VZU) to get the airflow from the given sound
            ' power.
            miLin("VZU") = calGen.miRedondeo(Math.Exp((miLin("LWAstr") - miCOE("COE2")) / miCOE("COE1")), 0)
            miLin("VS") = calGen.VVarea(area, miLin("VZU"), 1)
            miLin("AP") = calGen.miRedondeo(Math.Exp((miLin("LWAstr") - miCOE("COE4")) / miCOE("COE3")), 0)
            miLin("LWAab") = calGen.miRedondeo(miCOE("COE7") + miCOE("COE6") * Math.Log(miLin("VZU")), 0)
        ElseIf miAP <> 0 Then
            miLin("AP") = miAP
            miLin("LWAstr") = calGen.miRedondeo(miCOE("COE4") + miCOE("COE3") * Math.Log(miLin("AP")), 0)
            ' In the pressure-drop branch, LWAab comes from COE9 and COE8 with ln(AP), not from
            ' COE7 and COE6 with ln(VZU).
            miLin("LWAab") = calGen.miRedondeo(miCOE("COE9") + miCOE("COE8") * Math.Log(miLin("AP")), 0)
            miLin("VZU") = calGen.miRedondeo(Math.Exp((miLin("LWAstr") - miCOE("COE2")) / miCOE("COE1")), 0)
            miLin("VS") = calGen.VVarea(area, miLin("VZU"), 1)
        End If
        ' LWAstr is raised to 10 before FrLwa, so the octave bands are built from the raised
        ' value.
        If miLin("LWAstr") < 10 Then miLin("LWAstr") = 10
        FrLwa(miLin)
        ' VS is checked before lineaValida, so an oversize speed is flagged even on a row that is
        ' then rejected.
        If miLin("VS") > 10 Then miVsOut = True
        If lineaValida(miLin) Then
            miLin("CODIGO") = creaCodigo(miLin)
            miLin("TEXTO") = sacaTexto(miLin)
            ' DC_TEXTO is filled only for ASG rows. Every other row keeps the "" set by
            ' nuevalinea.
            If miLin("ASG") = "ASG" Then miLin("DC_TEXTO") = busTexto("DC_ASG")
            dtModelos.Rows.Add(miLin)
            miConteo += 1
            RowToObject(miLin)
        End If
    End Sub

    ''' <summary>
    ''' Any exception during the checks rejects the row instead of ending misModelos.
    ''' </summary>
    Private Function lineaValida(linACT As DataRow) As Boolean
        Try
            If Not revisaLineaNumeros(linACT) Then Return False
            If linACT("LWAstr") < 10 Then linACT("LWAstr") = 10
            ' LWAab is raised here, after FrLwa has already built its bands from the value before
            ' raising. Each band has its own floor of 10.
            If linACT("LWAab") < 10 Then linACT("LWAab") = 10
            If Not todos Then
                ' A value of 0 skips its check, so a zero never rejects a row on its own.
                If linACT("VZU") <> 0 AndAlso Not limites(linACT("VZU"), limVzu) Then Return False
                If linACT("VS") <> 0 AndAlso Not limites(linACT("VS"), limVs) Then Return False
                If linACT("AP") <> 0 AndAlso Not limites(linACT("AP"), limAP) Then Return False
                If linACT("LWAstr") <> 0 AndAlso Not limites(linACT("LWAstr"), limLwa) Then Return False
            End If
            Return True
        Catch x As Exception
            Return False
        End Try
    End Function
    Private Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try
            For Each col As String In {"VZU", "VS", "AP", "LWAstr", "LWAab"}
                ' Each value is converted with CInt. A value that cannot be converted throws, and
                ' the row is rejected.
                If Not CInt(linACT(col)).IsNumeric Then Return False
            Next
            Return True
        Catch x As Exception
            Return False
        End Try
    End Function
    Private Function limites(valor As Double, valores As Double()) As Boolean
        ' Both ends are inclusive. With limits {0.5, 15}, the speeds 0.5 and 15 pass and 15.1
        ' fails.
        Return valor >= valores(0) And valor <= valores(1)
    End Function

    Private Function buscaCoeBK(l As DataRow) As DataRow
        ' The coefficient row is keyed by model, NW, B, H and ASG (as SI or NO). All four size
        ' values of the result row must match exactly.
        Dim filtro As String = String.Format("MODELO = '{0}' AND NW = {1} AND B = {2} AND H = {3} AND ASG = '{4}'",
                                             l("MODELO"), l("D"), l("B"), l("H"), If(l("ASG") = "ASG", "SI", "NO"))
        Dim lineas As DataRow() = Coef.Tables(1).Select(filtro)
        If lineas.Length = 1 Then Return lineas(0)
        Return Nothing
    End Function

    ''' <summary>
    ''' Per-octave offsets of each model, taken from its own calculator (BKA-EN from clsBKAEN,
    ''' BKP-EN and BSK-EN from clsBKPEN, BSK-RPR from clsBSKRPR, BSK-RPR-EU from clsBSKRPREU).
    ''' </summary>
    Private Sub FrLwa(ByRef miLin As DataRow)
        Dim modelo As String = miLin("MODELO")
        ' If a model is missing from listFrs, Find returns a default Frs with every offset 0. Each
        ' band then equals its total level.
        Dim fr As Frs = listFrs.Find(Function(f) f.Modelo = modelo)
        Dim bandas As String() = {"F63", "F125", "F250", "F500", "F1000", "F2000", "F4000", "F8000"}
        Dim offs As Double() = {fr.F63, fr.F125, fr.F250, fr.F500, fr.F1000, fr.F2000, fr.F4000, fr.F8000}
        For i As Integer = 0 To 7
            ' Math.Round rounds halves to even by default. With LWAstr 45 and the BKA-EN offsets,
            ' 45 − 1.5 = 43.5 gives 44 and 45 − 2.2 = 42.8 gives 43.
            Dim st As Integer = Math.Round(miLin("LWAstr") + offs(i), 0)
            Dim ab As Integer = Math.Round(miLin("LWAab") + offs(i), 0)
            miLin(bandas(i) & "str") = If(st < 10, 10, st)
            miLin(bandas(i) & "ab") = If(ab < 10, 10, ab)
        Next
    End Sub
    Private Structure Frs
        Public Modelo As String
        Public F63, F125, F250, F500, F1000, F2000, F4000, F8000 As Double
    End Structure
    Private Function cargaFrs() As List(Of Frs)
        ' The offsets cover the octave bands from 63 to 8000 in order. BKP-EN and BSK-EN share the
        ' same values.
        Return New List(Of Frs) From {
            New Frs With {.Modelo = "BKA-EN", .F63 = 4.0, .F125 = -1.5, .F250 = -2.2, .F500 = -2.2, .F1000 = -4.1, .F2000 = -8.5, .F4000 = -18.2, .F8000 = -26.4},
            New Frs With {.Modelo = "BKP-EN", .F63 = 6, .F125 = 6, .F250 = -2, .F500 = -3, .F1000 = -5, .F2000 = -8.5, .F4000 = -13.3, .F8000 = -16},
            New Frs With {.Modelo = "BSK-EN", .F63 = 6, .F125 = 6, .F250 = -2, .F500 = -3, .F1000 = -5, .F2000 = -8.5, .F4000 = -13.3, .F8000 = -16},
            New Frs With {.Modelo = "BSK-RPR", .F63 = -0.5, .F125 = 1.7, .F250 = -0.6, .F500 = -2.9, .F1000 = -5.7, .F2000 = -7.2, .F4000 = -12.6, .F8000 = -18.9},
            New Frs With {.Modelo = "BSK-RPR-EU", .F63 = 9.3, .F125 = 7.4, .F250 = 1.1, .F500 = -3.1, .F1000 = -6.5, .F2000 = -10, .F4000 = -13, .F8000 = -15}
        }
    End Function

    Private Sub RowToObject(l As DataRow)
        ' If any assignment throws, the exception is swallowed and the row gets no object in the
        ' lists. The row still stays in dtModelos and in Contador.
        Try
            Dim o As New objBK With {
                .MODELO = l("MODELO"), .CODIGO = l("CODIGO"), .TEXTO = l("TEXTO"), .D = l("D"), .B = l("B"), .H = l("H"), .L = l("L"),
                .AREA = l("AREA"), .LIBRE = l("LIBRE"), .PESO = l("PESO"), .EJECUTA = l("EJECUTA"), .ACTUADOR = l("ACTUADOR"),
                .ASG = l("ASG"), .VS = l("VS"), .VZU = l("VZU"), .AP = l("AP"),
                .LWAstr = l("LWAstr"), .F63str = l("F63str"), .F125str = l("F125str"), .F250str = l("F250str"), .F500str = l("F500str"),
                .F1000str = l("F1000str"), .F2000str = l("F2000str"), .F4000str = l("F4000str"), .F8000str = l("F8000str"),
                .LWAab = l("LWAab"), .F63ab = l("F63ab"), .F125ab = l("F125ab"), .F250ab = l("F250ab"), .F500ab = l("F500ab"),
                .F1000ab = l("F1000ab"), .F2000ab = l("F2000ab"), .F4000ab = l("F4000ab"), .F8000ab = l("F8000ab"),
                .DLLVERSION = l("DLLVERSION")}
            listBK.Add(o)
            If esRedondo(o.MODELO) Then
                listBKR.Add(New objBKR With {
                    .MODELO = o.MODELO, .CODIGO = o.CODIGO, .TEXTO = o.TEXTO, .D = o.D, .AREA = o.AREA, .LIBRE = o.LIBRE, .PESO = o.PESO,
                    .EJECUTA = o.EJECUTA, .ACTUADOR = o.ACTUADOR, .ASG = o.ASG, .VS = o.VS, .VZU = o.VZU, .AP = o.AP,
                    .LWAstr = o.LWAstr, .F63str = o.F63str, .F125str = o.F125str, .F250str = o.F250str, .F500str = o.F500str,
                    .F1000str = o.F1000str, .F2000str = o.F2000str, .F4000str = o.F4000str, .F8000str = o.F8000str,
                    .LWAab = o.LWAab, .F63ab = o.F63ab, .F125ab = o.F125ab, .F250ab = o.F250ab, .F500ab = o.F500ab,
                    .F1000ab = o.F1000ab, .F2000ab = o.F2000ab, .F4000ab = o.F4000ab, .F8000ab = o.F8000ab, .DLLVERSION = o.DLLVERSION})
            Else
                ' Rectangular objects carry the size, the flow and the LWAstr bands, but not the
                ' execution, the actuator or the LWAab bands.
                listBKQ.Add(New objBKQ With {
                    .MODELO = o.MODELO, .CODIGO = o.CODIGO, .TEXTO = o.TEXTO, .B = o.B, .H = o.H, .L = o.L, .AREA = o.AREA, .LIBRE = o.LIBRE,
                    .PESO = o.PESO, .ASG = o.ASG, .VS = o.VS, .VZU = o.VZU, .AP = o.AP,
                    .LWAstr = o.LWAstr, .F63str = o.F63str, .F125str = o.F125str, .F250str = o.F250str, .F500str = o.F500str,
                    .F1000str = o.F1000str, .F2000str = o.F2000str, .F4000str = o.F4000str, .F8000str = o.F8000str, .DLLVERSION = o.DLLVERSION})
            End If
        Catch x As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Round models: MODELO-EJECUTA-NW-L-ACTUADOR; rectangular: MODELO-B-H-L, sizes padded to 4
    ''' digits.
    ''' </summary>
    Public Function creaCodigo(l As DataRow) As String Implements IBK.creaCodigo
        If esRedondo(l("MODELO")) Then
            Return String.Format("{0}-{1}-{2}-{3}-{4}", l("MODELO"), l("EJECUTA"), l("D").ToString.PadLeft(4, "0"c), l("L"), l("ACTUADOR"))
        End If
        ' For example, BKA-EN with B 400, H 300 and L 500 gives "BKA-EN-0400-0300-500". The length
        ' is not padded.
        Return String.Format("{0}-{1}-{2}-{3}", l("MODELO"), l("B").ToString.PadLeft(4, "0"c), l("H").ToString.PadLeft(4, "0"c), l("L"))
    End Function
    Public Function sacaTexto(l As DataRow) As String Implements IBK.sacaTexto
        If esRedondo(l("MODELO")) Then
            ' Each part comes from busTexto. The [NW], [L], [B] and [H] markers in the texts are
            ' replaced by the row's sizes.
            Return String.Format("{0} | {1} | {2} | {3} | {4}",
                                 busTexto("TIPO", l("MODELO")),
                                 busTexto("NW").Replace("[NW]", CStr(l("D"))),
                                 busTexto("L").Replace("[L]", CStr(l("L"))),
                                 busTexto("EJECUTA", l("EJECUTA")),
                                 busTexto("ACTUADOR", l("ACTUADOR")))
        End If
        Return String.Format("{0} | {1} | {2} | {3}",
                             busTexto("TIPO", l("MODELO")),
                             busTexto("B").Replace("[B]", CStr(l("B"))),
                             busTexto("H").Replace("[H]", CStr(l("H"))),
                             busTexto("L").Replace("[L]", CStr(l("L"))))
    End Function
    Private Function busTexto(var As String, Optional opc As String = "-") As String
        ' The text row is matched by var and opc. The generic texts use opc "-", and model,
        ' execution and actuator texts use the row's own value.
        Dim linDt As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
        If linDt.Length = 1 Then Return linDt(0)("texto")
        ' If no row matches, or more than one does, the result is Nothing.
        Return Nothing
    End Function

#Region "Medidas y límites"
    Public ReadOnly Property bases(modelo As String) As String() Implements IBKQ.bases
        Get
            ' The leading "0" is the "any size" entry. bLim starts at index 1 to skip it, so
            ' BKA-EN gives {200, 1500} and the other models give {100, 800}.
            If modelo = "BKA-EN" Then
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800", "900", "1000", "1100", "1200", "1300", "1400", "1500"}
            End If
            Return New String() {"0", "100", "150", "200", "250", "300", "400", "500", "600", "700", "800"}
        End Get
    End Property
    Public ReadOnly Property alturas(modelo As String) As String() Implements IBKQ.alturas
        Get
            If modelo = "BKA-EN" Then
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800"}
            End If
            ' With the leading 0 skipped, hLim is {200, 800} for BKA-EN and {100, 300} for the
            ' other models.
            Return New String() {"0", "100", "125", "150", "160", "175", "200", "225", "250", "300"}
        End Get
    End Property
    Public ReadOnly Property diametros(modelo As String) As String() Implements IBKR.diametros
        Get
            ' The same list serves every round model, so dLim is always {100, 500}.
            Return New String() {"0", "100", "125", "140", "160", "180", "200", "224", "250", "280", "315", "355", "400", "450", "500"}
        End Get
    End Property
    ''' <summary>
    ''' The round models ask with "model-execution": the spigot execution (S) is longer.
    ''' </summary>
    Public ReadOnly Property longitudes(modelo As String) As String() Implements IBK.longitudes
        Get
            If modelo.EndsWith("-S") Then Return New String() {"580", "455"}
            Return New String() {"500", "375"}
        End Get
    End Property
    Public ReadOnly Property bLim(modelo As String) As Integer() Implements IBKQ.bLim
        Get
            Return {CInt(bases(modelo)(1)), CInt(bases(modelo).Last)}
        End Get
    End Property
    Public ReadOnly Property hLim(modelo As String) As Integer() Implements IBKQ.hLim
        Get
            Return {CInt(alturas(modelo)(1)), CInt(alturas(modelo).Last)}
        End Get
    End Property
    Public ReadOnly Property dLim(modelo As String) As Integer() Implements IBKR.dLim
        Get
            Return {CInt(diametros(modelo)(1)), CInt(diametros(modelo).Last)}
        End Get
    End Property
    Public ReadOnly Property VsLim(modelo As String) As Double() Implements IBK.VsLim
        Get
            ' The round models run from 2 to 15 and the rectangular ones from 0.5 to 15. VzuLim
            ' uses these as the lower and upper speeds.
            Return If(esRedondo(modelo), New Double() {2, 15}, New Double() {0.5, 15})
        End Get
    End Property
    Public ReadOnly Property AptLim(modelo As String) As Integer() Implements IBK.AptLim
        Get
            If esRedondo(modelo) Then Return New Integer() {0, 200}
            Return If(modelo = "BKA-EN", New Integer() {0, 750}, New Integer() {0, 120})
        End Get
    End Property
    Public ReadOnly Property LwaLim(modelo As String) As Integer() Implements IBK.LwaLim
        Get
            Return If(modelo = "BKA-EN", New Integer() {10, 70}, New Integer() {10, 75})
        End Get
    End Property
    ''' <summary>
    ''' The plant of frmRSRRC runs its round damper between 1 and 5 m/s at the given NW.
    ''' </summary>
    Public ReadOnly Property VzuLimRRSRRC(nw As Integer) As Integer() Implements IBK.VzuLimRRSRRC
        Get
            ' For NW 200 the area is about 30791, and the two bounds are the airflows at speeds 1
            ' and 5 through it.
            Dim area As Double = Math.PI * (nw - 2) ^ 2 / 4
            Return {calGen.VVarea(area, 1, 0), calGen.VVarea(area, 5, 0)}
        End Get
    End Property
    ''' <summary>
    ''' As VzuLim of clsBSKRPR (round models: medida is NW) and of clsBKAEN (medida is the base,
    ''' medida2 the height). "&gt;" raises the lower size, "&lt;" lowers the upper, "=" with a
    ''' nonzero size fixes both; the lower airflow pairs the smallest area with VsLim(0), the upper
    ''' the largest with VsLim(1).
    ''' </summary>
    Public ReadOnly Property VzuLim(modelo As String, medida As Object, medidaX As Object, Optional medida2 As Object = Nothing, Optional medida2X As Object = Nothing) As Integer() Implements IBKx.VzuLim
        Get
            If esRedondo(modelo) Then
                Dim d As Integer() = rango(dLim(modelo), medida, medidaX)
                ' For a round model, the lower airflow pairs the smallest width in range with
                ' VsLim(0), and the upper airflow pairs the largest with VsLim(1).
                Return {calGen.VVarea(Math.PI * (d(0) - 2) ^ 2 / 4, VsLim(modelo)(0), 0),
                        calGen.VVarea(Math.PI * (d(1) - 2) ^ 2 / 4, VsLim(modelo)(1), 0)}
            End If
            Dim b As Integer() = rango(bLim(modelo), medida, medidaX)
            Dim h As Integer() = rango(hLim(modelo), medida2, medida2X)
            ' For example, BKA-EN with medida 400 and medidaX "<", and no height, gives b = {200,
            ' 400} and h = {200, 800}. The bounds then come from the areas 40000 at 0.5 and 320000
            ' at 15.
            Return {calGen.VVarea(b(0) * h(0), VsLim(modelo)(0), 0), calGen.VVarea(b(1) * h(1), VsLim(modelo)(1), 0)}
        End Get
    End Property
    Private Function rango(limite As Integer(), medida As Object, medidaX As Object) As Integer()
        ' A missing or non-numeric size counts as 0. With ">" or "<" that end of the range becomes
        ' 0, while "=" with 0 keeps the catalogue limits.
        Dim valor As Integer = If(IsNumeric(medida), CInt(medida), 0)
        Dim r As Integer() = {limite(0), limite(1)}
        ' Nothing or any other mode converts to a string that matches no case, so the catalogue
        ' limits are returned unchanged.
        Select Case CStr(medidaX)
            Case ">"
                r(0) = valor
            Case "<"
                r(1) = valor
            Case "="
                If valor <> 0 Then
                    r(0) = valor
                    r(1) = valor
                End If
        End Select
        Return r
    End Function
#End Region

End Class
End Namespace
