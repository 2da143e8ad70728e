' Builds the list of models for one product family from the selected TIPO, optional NW and option
' properties. creaPatron copies the matching TIPO/NW pairs from the model data, and llenaTIPOs
' turns each pair into a row of dtModelos. For each row, calculoMINODSA uses the pair's single
' coefficient row to fill in the airflow quantities the caller left at zero. Rows that pass
' lineaValida get a code and a text, are counted in miConteo and are mirrored as objMinoDSA
' objects in listMINODSA. Callers set the properties, call misModelos, then read getMINOSDSA.
Imports ZenlaToC.datos

Namespace Mino
Public Class clsMINODSA
    Inherits clsBaseMino
    Implements IMinoDSA


    ''' <summary>
    ''' Rebuilt on every misModelos call, holding only the TIPO and NW of the models that match the
    ''' current filter.
    ''' </summary>
    Protected dtPatron As DataTable

    ''' <summary>
    ''' Loaded in the constructor with the "COE" data; buscaCoe searches its table at index 1.
    ''' </summary>
    Protected Coef As New DataSet

    Protected miColorToberas As String
    Protected miPlaca As String
    Protected miPlenum As String
    Protected miConexion As String
    Protected miAccesorios As String
    Protected miFijacion As String
    ''' <summary>
    ''' Cleared at the start of each llenaTIPOs, so it only reflects the latest misModelos run.
    ''' </summary>
    Protected listMINODSA As New List(Of objMinoDSA)


    'IMPLEMENTACION DEL CONTRATO
    Public WriteOnly Property Vena As String
        Set(Value As String)
            ' newLin copies this into each row's VENA column; only the exact value "H" keeps the
            ' calculation factors at 1.
            miVena = Value
        End Set
    End Property
    Public WriteOnly Property ColorToberas As String Implements IMinoDSA.ColorToberas
        Set(Value As String)
            miColorToberas = Value
        End Set
    End Property
    Public WriteOnly Property Placa As String Implements IMinoDSA.Placa
        Set(Value As String)
            miPlaca = Value
        End Set
    End Property
    Public WriteOnly Property Plenum As String Implements IMinoDSA.Plenum
        Set(Value As String)
            miPlenum = Value
        End Set
    End Property
    Public WriteOnly Property Conexion As String Implements IMinoDSA.Conexion
        Set(Value As String)
            miConexion = Value
        End Set
    End Property
    Public WriteOnly Property Accesorios As String Implements IMinoDSA.Accesorios
        Set(Value As String)
            miAccesorios = Value
        End Set
    End Property
    Public WriteOnly Property Fijacion As String Implements IMinoDSA.Fijacion
        Set(Value As String)
            miFijacion = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the list instance itself, so a later misModelos call clears and refills what the
    ''' caller holds.
    ''' </summary>
    Public ReadOnly Property getMINOSDSA As List(Of objMinoDSA) Implements IMinoDSA.getMINOSDSA
        Get
            Return listMINODSA
        End Get
    End Property


    Public Sub New()
        ' SLdata must exist before the two sacaDatos calls that load the model table and the
        ' coefficients.
        SLdata = New clsSacaDatosMinos("MINO")     'llamamos a la clase para sacar los datos

        Minos = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()

        miConteo = 0

    End Sub


    Public Overrides Sub misModelos()

        'DISEÑO
        adaptaTable()
        ' adaptaTable must run before any row is created, because newLin writes the six option
        ' columns it adds.
        creaPatron()
        llenaTIPOs()


    End Sub

    Private Sub creaPatron()


        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.AcceptChanges()

        ' With miTIPO "A" and miNW 0, the filter is "TIPO = 'A' " and matches every NW; with miNW
        ' 3 it becomes "TIPO = 'A' AND NW = 3".
        Dim strMOD As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW <> 0, String.Format("AND NW = {0}", miNW), ""))

        Dim drMODS() As DataRow = Minos.Tables(1).Select(strMOD)

        For Each dr As DataRow In drMODS
            ' ImportRow copies values by column name, so only TIPO and NW reach dtPatron.
            dtPatron.ImportRow(dr)
        Next


    End Sub

    Private Sub llenaTIPOs()

        listMINODSA.Clear()

        For Each linea As DataRow In dtPatron.Rows
            unMINODSA(linea)
        Next

    End Sub

    Private Sub unMINODSA(linea As DataRow)

        Dim lin As DataRow = newLin(dtModelos)
        lin("TIPO") = linea("TIPO")
        lin("NW") = linea("NW")

        ' If zero rows or more than one row match, buscaCoe returns Nothing and this model
        ' produces no output.
        Dim drCOEFS As DataRow = buscaCoe(lin)
        If drCOEFS Is Nothing Then Return
        ' A value derived late in one pass can feed an earlier formula in the next pass. Given
        ' only LWA and X, pass 1 derives VZU and then VMAX and TV, but APT needs pass 2. Extra
        ' passes change nothing, because each formula only fills a zero field.
        For i As Integer = 1 To 4 'Hago 4 iteraciones para que haga todas las opciones de cálculo
            calculoMINODSA(lin, drCOEFS)

        Next
        ' Only rows accepted here are coded, added, counted and turned into objects.
        If lineaValida(lin) Then
            lin("CODIGO") = creaCodigo(lin)
            lin("TEXTO") = sacaTexto(lin)
            dtModelos.Rows.Add(lin)
            miConteo += 1
            RowToObject(lin)
        End If

    End Sub


    Private Function newLin(ByRef dtModelos As DataTable) As DataRow


        ' Seeds the row with the caller's inputs; a zero marks a quantity that calculoMINODSA
        ' should solve for.
        Dim lin As DataRow = addLin(dtModelos)
        lin("TIPO") = ""
        lin("NW") = 0
        lin("VENA") = miVena
        lin("VZU") = miVzu
        lin("LWA") = miLwa
        lin("APT") = miAPT
        lin("X") = miX
        lin("VMAX") = miVMAX
        lin("ATH") = miATH
        lin("ATK") = miATK
        lin("XKR") = miXKR
        lin("YH") = miYH
        lin("I") = miI
        lin("TV") = miTV
        lin("ColorToberas") = miColorToberas
        lin("Placa") = miPlaca
        lin("Plenum") = miPlenum
        lin("Conexion") = miConexion
        lin("Accesorios") = miAccesorios
        lin("Fijacion") = miFijacion
        lin("PRECIO") = 0
        lin("PG") = ""
        ' Records the version of the assembly that contains this class.
        lin("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        lin("CODIGO") = ""
        lin("TEXTO") = ""

        Return lin
    End Function


    ''' <summary>
    ''' Each statement fills one column only when it is zero and its inputs are non-zero, so values
    ''' the caller supplied are never overwritten.
    ''' </summary>
    Private Sub calculoMINODSA(ByRef la As DataRow, k As DataRow)

        ' A VENA other than "H" scales VMAX by 0.61, XKR by 0.82 and TV by 0.53; the solving
        ' formulas divide these factors back out.
        Dim kvAH = If(la("VENA").ToString = "H", 1, 0.61)
        Dim kxAH = If(la("VENA").ToString = "H", 1, 0.82)
        Dim ktAH = If(la("VENA").ToString = "H", 1, 0.53)
        Dim ybAH = If(la("VENA").ToString = "H", 0, 0)
        'Calculamos los valores de las tablas de acuerdo a las velocidades de salida del aire


        'QV
        If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(k("A1") + k("B1") * Math.Log(la("VZU")), 0)
        ' APT = 1.2·(VZU/CW)²; for example, VZU 100 and CW 50 give 4.8 before rounding to 0
        ' decimals.
        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo((la("VZU") / k("CW")) ^ 2 * 1.2, 0)
        If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("A1")) / k("B1")), 0)
        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APT") / 1.2), 0)

        ' VMAX = KV·VZU^NV·X^MV·kvAH; the next two lines solve the same law for VZU or X.
        If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = calGen.miRedondeo(k("KV") * la("VZU") ^ k("NV") * la("X") ^ k("MV") * kvAH, 2)
        If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = calGen.miRedondeo(((la("VMAX") / kvAH) / (k("KV") * la("X") ^ k("MV"))) ^ (1 / k("NV")), 0)
        If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = calGen.miRedondeo(((la("VMAX") / kvAH) / (k("KV") * la("VZU") ^ k("NV"))) ^ (1 / k("MV")), 1)

        'QX
        If la("XKR") = 0 And la("VZU") <> 0 And la("ATK") <> 0 Then la("XKR") = calGen.miRedondeo(k("KX") * la("ATK") ^ k("NX") * la("VZU") ^ k("MX") * kxAH, 1)
        If la("VZU") = 0 And la("XKR") <> 0 And la("ATK") <> 0 Then la("VZU") = calGen.miRedondeo(((la("XKR") / kxAH) / (k("KX") * la("ATK") ^ k("NX"))) ^ (1 / k("MX")), 0)
        If la("ATK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then la("ATK") = calGen.miRedondeo(((la("XKR") / kxAH) / (k("KX") * la("VZU") ^ k("MX"))) ^ (1 / k("NX")), 1)

        'QT
        If la("TV") = 0 And la("X") <> 0 Then la("TV") = calGen.miRedondeo(k("KR") * la("X") ^ k("NR") * ktAH, 3)
        If la("X") = 0 And la("TV") <> 0 Then la("X") = calGen.miRedondeo(((la("TV") / ktAH) / k("KR")) ^ (1 / k("NR")), 1)
        If la("I") = 0 And la("TV") <> 0 Then la("I") = calGen.miRedondeo(1 / la("TV"), 2)
        If la("TV") = 0 And la("I") <> 0 Then la("TV") = calGen.miRedondeo(1 / la("I"), 3)

    End Sub


    Private Function buscaCoe(ByVal linACT As DataRow, Optional ByVal aire As String = "") As DataRow

        ' Uses the TIPO and NW already copied into the row, so it must be called after they are
        ' set.
        Dim filtro As String = String.Format("TIPO ='{0}' AND NW ={1} ", linACT("TIPO"), linACT("NW"))

        Dim rowsCOE() As DataRow = Coef.Tables(1).Select(filtro)
        If rowsCOE.Length = 1 Then Return rowsCOE(0)
        Return Nothing
    End Function

    Private Sub iniLimites()
        ' Each array holds a pair of bounds for one quantity, stored in inherited fields.
        VZULim = {37, 139}
        LwaLim = {25, 45}
        AptLim = {10, 94}
        XLim = {1, 10}
        VmaxLim = {0.23, 1.87}
        AtkLim = {4, 10}
        XkrLim = {2.2, 14.4}
        ILim = {3.14, 13.98}
        TvLim = {0.072, 0.318}
    End Sub

    ''' <summary>
    ''' The columns must not already exist in dtModelos, or Columns.Add throws a
    ''' DuplicateNameException.
    ''' </summary>
    Private Overloads Sub adaptaTable()

        dtModelos.Columns.Add("ColorToberas", GetType(String))
        dtModelos.Columns.Add("Placa", GetType(String))
        dtModelos.Columns.Add("Plenum", GetType(String))
        dtModelos.Columns.Add("Conexion", GetType(String))
        dtModelos.Columns.Add("Accesorios", GetType(String))
        dtModelos.Columns.Add("Fijacion", GetType(String))


        dtModelos.AcceptChanges()
    End Sub

    Public Function creaCodigo(ByVal l As DataRow) As String Implements IMinoDSA.creaCodigo
        ' Joins the raw column values with hyphens in a fixed order, e.g. TIPO A and NW 3 start
        ' the code with "A-3-".
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("TIPO"), l("NW"), l("ColorToberas"), l("Placa"), l("Plenum"), l("Conexion"), l("Accesorios"), l("Fijacion"))
    End Function

    Public Function sacaTexto(ByVal l As DataRow) As String Implements IMinoDSA.sacaTexto
        ' Looks up a text for each value by column name and joins them with " | " in the same
        ' order as creaCodigo.
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}", _
                             busTexto("TIPO", l("TIPO")), _
                             busTexto("NW", l("NW")), _
                             busTexto("COLORTOBERAS", l("ColorToberas")), _
                             busTexto("PLACA", l("Placa")), _
                             busTexto("PLENUM", l("Plenum")), _
                             busTexto("CONEXION", l("Conexion")), _
                             busTexto("ACCESORIOS", l("Accesorios")), _
                             busTexto("FIJACION", l("Fijacion")))
    End Function

    Public Sub RowToObject(ByVal l As DataRow) Implements IMinoDSA.RowToObject

        Try

            ' Reads the values back from the finished row, so the object matches what was added to
            ' dtModelos.
            Dim miObjMinoDSA As New objMinoDSA
            'Atributos añadidos de la clase padre clsBaseMino
            miObjMinoDSA.TIPO = l("TIPO")
            miObjMinoDSA.NW = l("NW")
            miObjMinoDSA.VENA = l("VENA")
            miObjMinoDSA.VZU = l("VZU")
            miObjMinoDSA.LWA = l("LWA")
            miObjMinoDSA.APT = l("APT")
            miObjMinoDSA.X = l("X")
            miObjMinoDSA.VMAX = l("VMAX")
            miObjMinoDSA.ATH = l("ATH")
            miObjMinoDSA.ATK = l("ATK")
            miObjMinoDSA.XKR = l("XKR")
            miObjMinoDSA.YH = l("YH")
            miObjMinoDSA.I = l("I")
            miObjMinoDSA.TV = l("TV")
            'Atributos específicos
            miObjMinoDSA.ColorToberas = l("ColorToberas")
            miObjMinoDSA.Placa = l("Placa")
            miObjMinoDSA.Plenum = l("Plenum")
            miObjMinoDSA.Conexion = l("Conexion")
            miObjMinoDSA.Accesorios = l("Accesorios")
            miObjMinoDSA.Fijacion = l("Fijacion")
            'Atributos finales
            miObjMinoDSA.PRECIO = l("PRECIO")
            miObjMinoDSA.PG = l("PG")
            miObjMinoDSA.DLLVERSION = l("DLLVERSION")
            miObjMinoDSA.CODIGO = l("CODIGO")
            miObjMinoDSA.TEXTO = l("TEXTO")

            ' If any assignment above throws, the exception is swallowed and no object is added,
            ' even though the row is already in dtModelos and counted.
            listMINODSA.Add(miObjMinoDSA)

        Catch ex As Exception
        End Try


    End Sub

End Class
End Namespace
