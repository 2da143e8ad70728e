' Generates DSA diffuser model rows from a catalogue table and a coefficient table, both loaded in
' the constructor. misModelos first adds eleven code-segment columns to dtModelos, then filters
' the catalogue by the chosen type (and slot count if set) into dtPatron. It then builds one
' candidate row per pattern row. Each candidate is seeded from the user inputs and from the
' segments of _xCodigo. Missing values are solved from known ones with the matching coefficient
' row, and a candidate is added to dtModelos only if lineaValida accepts it.
Imports ZenlaTo.Difusores.datos

Namespace Difusores
Public Class clsDSA
    Inherits clsBaseDif
    Implements IDSA

    ''' <summary>
    ''' Catalogue rows of the requested type, rebuilt on every creaPatron call; llenaTIPOs iterates
    ''' it.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient set; Tables(1) holds one row per TIPO/COMPUERTA/RANURAS combination.
    ''' </summary>
    Protected Coef As New DataSet

#Region "Constructor"
    Sub New()
        SLdata = New clsSacaDatosDifusores("DSA")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
#End Region


#Region "Funciones Calculo de Modelos"
    ''' <summary>
    ''' Adds the code-segment columns before any row is created; a second call on the same dtModelos
    ''' would throw, because the columns already exist.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()

    End Sub


#End Region

#Region "Funciones privadas"
    Private Sub creaPatron()

        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("COMPUERTA", GetType(System.Int32))
        dtPatron.Columns.Add("RANURAS", GetType(System.Int32))
        dtPatron.AcceptChanges()

        ' A slot count of 0 means no slot filter, so every slot count of the type is included.
        Dim consulta As String = ("TIPO = '" & miTIPO & "' ")
        If Not miRanura.Equals(0) Then consulta = consulta & " AND RANURAS = " & miRanura

        For Each linea In Difusores.Tables(1).Select(consulta)
            dtPatron.NewRow()
            ' ImportRow copies values by column name, so only TIPO, COMPUERTA and RANURAS carry
            ' over from the catalogue row.
            dtPatron.ImportRow(linea)
        Next

    End Sub
    Private Sub llenaTIPOs()
        For Each ldif As DataRow In dtPatron.Rows
            unDSA(ldif)
        Next
    End Sub
    Private Sub unDSA(linea As DataRow)
        Dim dif As DataRow

        ' The row is detached until Rows.Add below, so candidates that fail are simply dropped.
        dif = nuevalinea(dtModelos)
        dif("TIPO") = linea("TIPO")
        dif("L") = "1000"
        dif("RANURAS") = linea("RANURAS")
        ' Overwrites the height segment taken from _xCodigo, so the generated code carries the
        ' slot count in that position.
        dif("xAltura") = linea("RANURAS") '----------> Altura para las ranuras

        Dim miCoe As DataRow = buscaCoe(dif)
        ' Without exactly one coefficient row no values can be derived, and the candidate is
        ' discarded.
        If miCoe Is Nothing Then Return

        ' Each pass only fills fields still at 0 from fields already known, so repeating lets
        ' chains settle. For example, LWA gives VZU in the first pass, VZU gives VMAX, and VMAX
        ' gives Y, which then yields TV and I.
        For c As Integer = 1 To 4
            calculoDSA(dif, miCoe)
        Next

        If lineaValida(dif) Then
            dif("CODIGO") = CreaCodigo(dif)
            dif("TEXTO") = Descripcion(dif("CODIGO"))
            dif("DC_TEXTO") = SacaTextoDC(dif)
            dtModelos.Rows.Add(dif)
            miConteo += 1
            RowToObject(dif)
        End If

    End Sub
    ''' <summary>
    ''' The ByRef parameter shadows the field of the same name. Fields copied from user inputs stay
    ''' 0 when not given, which calculoDSA treats as unknown.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim ndif As DataRow
        Dim division As String()
        ndif = addLin(dtModelos)
        ndif("TIPO") = ""
        ndif("COMPUERTA") = miCompuerta
        ndif("RANURAS") = 0
        ndif("AIRE") = "Z"

        ndif("OPCIONES") = ""
        ndif("TEMPERATURA") = miTemperatura.ToString.ToUpper
        ndif("VZU") = miVzu
        ndif("LWA") = miLwa
        ndif("APT") = miAPT
        ndif("X") = miX
        ndif("Y") = miY
        ndif("VMAX") = miVMAX
        ndif("ATOH") = miATOH
        ndif("ATOK") = miATOK
        ndif("XKR") = miXKR
        ndif("YH") = miYH
        ndif("I") = miI
        ndif("TV") = miTV
        ndif("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        ndif("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        ndif("PRECIO") = 0
        ndif("PG") = ""

        ' _xCodigo must have at least eleven dash-separated segments or the indexing below throws.
        division = _xCodigo.Split("-")
        ndif("xTipo") = division(0)
        ndif("xEjecucion") = division(1)
        ndif("xLongitud") = division(2)
        ndif("xAltura") = division(3)
        ndif("xEjecucionTipo") = division(4)
        ndif("xMaterial") = division(5)
        ndif("xBarniz") = division(6)
        ndif("xColorToberas") = division(7)
        ndif("xFijacion") = division(8)
        ndif("xCompuerta") = division(9)
        ndif("xProteccion") = division(10)

        Return ndif
    End Function
    ''' <summary>
    ''' Each line solves one field from a logarithmic or power-law fit. For instance, LWA = (f101 +
    ''' f102·ln VZU)·f107 and VZU = exp((LWA/f107 − f101)/f102) are inverses of each other. With
    ''' f101=10, f102=20, f107=1 and VZU=100, LWA = 10+20·4.605 ≈ 102.
    ''' </summary>
    Private Sub calculoDSA(ByRef la As DataRow, ByVal coe As DataRow)
        If (la("VZU") = 0) And (la("LWA") <> 0) Then la("VZU") = calGen.miRedondeo(System.Math.Exp(((la("LWA") / coe("f107")) - coe("f101")) / coe("f102")), 0)
        If (la("APT") = 0) And (la("LWA") <> 0) Then la("APT") = calGen.miRedondeo(System.Math.Exp(((la("LWA") / coe("f107")) - coe("f103")) / coe("f104")) * coe("f108"), 0)
        If (la("LWA") = 0) And (la("VZU") <> 0) Then la("LWA") = calGen.miRedondeo((coe("f101") + (coe("f102") * Math.Log(la("VZU")))) * coe("f107"), 0)
        If (la("LWA") = 0) And (la("APT") <> 0) Then la("LWA") = calGen.miRedondeo(((Math.Log(la("APT") / coe("f108")) * coe("f104")) + coe("f103")) * coe("f107"), 0)

        ' Temperature "I" ties VMAX, Y and VZU together; any other value uses YH, ATOH and VZU
        ' instead. VZU is rounded to one decimal in the first case and to a whole number in the
        ' second.
        If la("TEMPERATURA") = "I" Then
            If (la("VMAX") = 0) And (la("VZU") <> 0) And (la("Y") <> 0) Then la("VMAX") = calGen.miRedondeo((coe("f201") * (la("Y") ^ coe("f202"))) * (la("VZU") ^ coe("f203")), 1)
            If (la("VZU") = 0) And (la("VMAX") <> 0) And (la("Y") <> 0) Then la("VZU") = calGen.miRedondeo((la("VMAX") / (coe("f201") * (la("Y") ^ coe("f202")))) ^ (1 / coe("f203")), 1)
            If (la("Y") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) Then la("Y") = calGen.miRedondeo((la("VMAX") / (coe("f201") * (la("VZU") ^ coe("f203")))) ^ (1 / coe("f202")), 1)
        Else
            If (la("YH") = 0) And (la("ATOH") <> 0) And (la("VZU") <> 0) Then la("YH") = calGen.miRedondeo((coe("f301") * (la("VZU") ^ coe("f302"))) * (la("ATOH") ^ coe("f303")), 1)
            If (la("ATOH") = 0) And (la("VZU") <> 0) And (la("YH") <> 0) Then la("ATOH") = calGen.miRedondeo((la("YH") / (coe("f301") * (la("VZU") ^ coe("f302")))) ^ (1 / coe("f303")), 1)
            If (la("VZU") = 0) And (la("YH") <> 0) And (la("ATOH") <> 0) Then la("VZU") = calGen.miRedondeo((la("YH") / (coe("f301") * (la("ATOH") ^ coe("f303")))) ^ (1 / coe("f302")), 0)
        End If

        If (la("TV") = 0) And (la("Y") <> 0) Then la("TV") = calGen.miRedondeo((coe("f401") * (la("Y") ^ coe("F402"))) * coe("f403"), 2)
        If (la("Y") = 0) And (la("TV") <> 0) Then la("Y") = calGen.miRedondeo((la("TV") / (coe("F401") * coe("f403"))) ^ (1 / coe("f402")), 2)
        If (la("I") = 0) And (la("Y") <> 0) Then la("I") = calGen.miRedondeo((coe("f501") * (la("Y") ^ coe("F502"))) * coe("f503"), 1)
        If (la("Y") = 0) And (la("I") <> 0) Then la("Y") = calGen.miRedondeo((la("I") / (coe("F501") * coe("f503"))) ^ (1 / coe("f502")), 2)


    End Sub
    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        ' COMPUERTA comes from miCompuerta set in nuevalinea, while TIPO and RANURAS come from the
        ' catalogue row.
        Dim consulta As String = "TIPO ='" & linACT("TIPO") & "' AND COMPUERTA =" & linACT("COMPUERTA") & " AND RANURAS=" & linACT("RANURAS")
        Dim coes As DataRow() = Coef.Tables(1).Select(consulta)
        ' Zero or several matches both count as not found.
        If coes.Length = 1 Then Return coes(0) Else Return Nothing
    End Function
    Private Sub iniLimites()

        ' Each array holds two values, the smaller first, assigned to the base-class limit
        ' properties below.
        Dim VzuLim = New Integer() {50, 555}
        Dim aptLim = New Integer() {0, 150}
        Dim LwaLim = New Integer() {0, 50}

        Dim XLim = New Double() {0.1, 5}
        Dim YLim = New Double() {0.1, 5}
        Dim VmaxLim = New Double() {0.4, 4}
        Dim AthLim = New Double() {5, 25}
        Dim AtkLim = New Double() {0, 0}
        Dim XkrLim = New Double() {0, 0}
        Dim YhLim = New Double() {1, 10}
        Dim ILim = New Double() {1, 60}
        Dim TvLim = New Double() {0.01, 0.6}

        Me.VZULim = VzuLim
        Me.AptLim = aptLim
        Me.LwaLim = LwaLim
        Me.XLim = XLim
        Me.YLim = YLim
        Me.VmaxLim = VmaxLim
        Me.AthLim = AthLim
        Me.AtkLim = AtkLim
        Me.XkrLim = XkrLim
        Me.YhLim = YhLim
        Me.ILim = ILim
        Me.TvLim = TvLim
    End Sub
    Private Sub adaptaTable()

        dtModelos.Columns.Add("xTipo", GetType(System.String))
        dtModelos.Columns.Add("xEjecucion", GetType(System.String))
        dtModelos.Columns.Add("xLongitud", GetType(System.String))
        dtModelos.Columns.Add("xAltura", GetType(System.String))
        dtModelos.Columns.Add("xEjecucionTipo", GetType(System.String))
        dtModelos.Columns.Add("xMaterial", GetType(System.String))
        dtModelos.Columns.Add("xBarniz", GetType(System.String))
        dtModelos.Columns.Add("xColorToberas", GetType(System.String))
        dtModelos.Columns.Add("xFijacion", GetType(System.String))
        dtModelos.Columns.Add("xCompuerta", GetType(System.String))
        dtModelos.Columns.Add("xProteccion", GetType(System.String))
        dtModelos.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Rejoins the eleven segments in the same order nuevalinea split them. For example,
    ''' "A-B-C-D-E-F-G-H-I-J-K" with 3 slots becomes "A-B-C-3-E-F-G-H-I-J-K".
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", l("xTipo"), l("xEjecucion"), l("xLongitud"), l("xAltura"), l("xEjecucionTipo"), l("xMaterial"), l("xBarniz"), l("xColorToberas"), l("xFijacion"), l("xCompuerta"), l("xProteccion"))
    End Function
    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        Return String.Format("{0}", busTexto("DC_COMPUERTA", l("COMPUERTA")))
    End Function

#End Region

#Region "Funciones Publicas"
    ''' <summary>
    ''' Looks up each of the eleven code segments in its own text category and joins the results
    ''' with " | ". A code with fewer segments throws.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements IDSA.Descripcion
        Dim division As String()
        division = codigo.Split("-")
        Dim Texto As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}", busTexto("TIPO", CStr(division(0))), busTexto("EJECUCION", CStr(division(1))), busTexto("LONGITUD", CStr(division(2))), busTexto("ALTURA", CStr(division(3))), busTexto("EJECUCIONTIPO", CStr(division(4))), busTexto("MATERIAL", CStr(division(5))), busTexto("BARNIZ", CStr(division(6))), busTexto("COLORTOBERAS", CStr(division(7))), busTexto("FIJACION", CStr(division(8))), busTexto("COMPUERTA", CStr(division(9))), busTexto("PROTECCION", CStr(division(10))))
        Return Texto
    End Function

#End Region

End Class
End Namespace
