' Selects BSKRPR catalogue rows that match the requested NW, length, EJECUTA and ACTUADOR, then
' derives for each row a consistent set of VZU, VS, AP, LWAstr and LWAab values from whichever
' single input the caller supplied. The constructor loads the catalogue and the language texts and
' defines both table schemas. Iniciame then loads the coefficient table and fills dtPatron using
' the filter properties. misModelos turns each dtPatron row into a computed dtModelos row, keeping
' only rows that pass the numeric and limit checks. Kept rows get an order code and texts, are
' counted in Contador and are mirrored as objBSKRPR objects in getBSKRPR, so the setters must be
' called before Iniciame and misModelos.
Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.SoldeVo.datos
Imports BELVOVIA.Calculators.Extensions
Namespace Compuertas
Public Class clsBSKRPR
    Implements IBSKRPR

    ''' <summary>
    ''' Helper that supplies the VVarea conversions and the miRedondeo rounding used in unaBK and
    ''' VzuLim.
    ''' </summary>
    Protected calGen As New clsGeneral
    ''' <summary>
    ''' Source of the catalogue, coefficient and text tables loaded by the constructor, Iniciame and
    ''' Idioma.
    ''' </summary>
    Protected SLdata As New clsDatosBK

    ''' <summary>
    ''' Per-model band offsets built by cargaFrs and read by FrLwa through showFrs.
    ''' </summary>
    Private listFrs As List(Of Frs)
    ''' <summary>
    ''' Candidate catalogue rows copied in by llenaPatron; misModelos iterates over them, and
    ''' Iniciame clears them before each refill.
    ''' </summary>
    Private dtPatron As DataTable
    ''' <summary>
    ''' Result table; a row is added only after lineaValida accepts it, and the table is emptied at
    ''' the start of each misModelos.
    ''' </summary>
    Private dtModelos As DataTable
    ''' <summary>
    ''' Catalogue loaded once in the constructor; only its second table, Tables(1), is read.
    ''' </summary>
    Private Compuertas As New DataSet

    'Contienen los cálculos de Ruido
    Protected Coef As New DataSet

    ''' <summary>
    ''' One object per accepted row, in dtModelos order, unless RowToObject fails for that row.
    ''' </summary>
    Private listBSKRPR As List(Of objBSKRPR)

    ''' <summary>
    ''' Number of accepted rows since the last misModelos; Iniciame also resets it to zero.
    ''' </summary>
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String

    ''' <summary>
    ''' Becomes True when any computed row, kept or rejected, has VS above 10; only llenaModelos
    ''' resets it.
    ''' </summary>
    Private miVsOut As Boolean
    Private miModelo As String
    Private miLongitud As Integer
    Private miDiametro As Integer
    ''' <summary>
    ''' NW comparison mode for llenaPatron: 0 means equal, 1 means at most, 2 means at least, and
    ''' any other value adds no NW condition.
    ''' </summary>
    Private miDiametroX As Integer
    Private miVzu As Integer
    Private miVs As Double
    ''' <summary>
    ''' Stored as Double but passed through CInt in llenaModelos, which rounds halves to even: 12.5
    ''' becomes 12 and 13.5 becomes 14.
    ''' </summary>
    Private miAP As Double
    Private miLwa As Double
    Private miEJECUTA As String
    Private miACTUADOR As String
    Private miASG As String
    ''' <summary>
    ''' When True, lineaValida skips the limit checks but still runs the numeric check.
    ''' </summary>
    Private todos As Boolean = False

    Private limVzu As Double()
    Private limVs As Double()
    Private limAP As Double()
    Private limLwa As Double()

    ''' <summary>
    ''' Text rows with var, opc and texto columns, queried by busTexto.
    ''' </summary>
    Private _textos As New DataTable
    Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
    ''' <summary>
    ''' Starts as "EN", the first entry of lengList.
    ''' </summary>
    Private _lengua As String = lengList.First

    ''' <summary>
    ''' Hyphen-separated code template; nuevalinea splits it into the twelve x columns of each
    ''' result row.
    ''' </summary>
    Protected _xCodigo As String

    Public WriteOnly Property Idioma As String Implements IBSKRPR.Idioma
        Set(value As String)
            _lengua = value
            ' Falls back to the EN texts when the chosen language has no rows; _lengua still keeps
            ' the requested value.
            _textos = If(SLdata.sacaTextosBSKRPR(_lengua).Rows.Count = 0,
                SLdata.sacaTextosBSKRPR("EN"),
                SLdata.sacaTextosBSKRPR(_lengua))
        End Set
    End Property
    Public WriteOnly Property NuevoCodigo() As String Implements IBSKRPR.NuevoCodigo
        Set(ByVal value As String)
            _xCodigo = value
        End Set
    End Property
    Public ReadOnly Property VsOut() As Boolean Implements IBSKRPR.VsOut
        Get
            Return miVsOut
        End Get
    End Property
    Public ReadOnly Property Mensaje() As String Implements IBSKRPR.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador() As Integer Implements IBSKRPR.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total() As Integer Implements IBSKRPR.Total
        Get
            Return miTotal
        End Get
    End Property
    Public WriteOnly Property Modelo() As String Implements IBSKRPR.Modelo
        Set(ByVal Value As String)
            miModelo = Value
        End Set
    End Property
    Public WriteOnly Property DiametroX() As Integer Implements IBSKRPR.DiametroX
        Set(ByVal Value As Integer)
            miDiametroX = Value
        End Set
    End Property
    Public WriteOnly Property Diametro() As Integer Implements IBSKRPR.Diametro
        Set(ByVal value As Integer)
            miDiametro = value
        End Set
    End Property
    Public WriteOnly Property Longitud() As Integer Implements IBSKRPR.Longitud
        Set(ByVal value As Integer)
            miLongitud = value
        End Set
    End Property
    ''' <summary>
    ''' In unaBK a nonzero VZU or VS takes precedence over Lwa, and Lwa over AP; zero means "not
    ''' given".
    ''' </summary>
    Public WriteOnly Property VZU() As Integer Implements IBSKRPR.VZU
        Set(ByVal value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property VS() As Double Implements IBSKRPR.VS
        Set(ByVal value As Double)
            miVs = value
        End Set
    End Property
    Public WriteOnly Property AP() As Double Implements IBSKRPR.AP
        Set(ByVal value As Double)
            miAP = value
        End Set
    End Property
    Public WriteOnly Property Lwa() As Double Implements IBSKRPR.Lwa
        Set(ByVal value As Double)
            miLwa = value
        End Set
    End Property
    Public WriteOnly Property ASG() As String Implements IBSKRPR.ASG
        Set(ByVal value As String)
            miASG = value
        End Set
    End Property
    Public WriteOnly Property EJECUTA() As String Implements IBSKRPR.EJECUTA
        Set(ByVal value As String)
            miEJECUTA = value
        End Set
    End Property
    Public WriteOnly Property ACTUADOR() As String Implements IBSKRPR.ACTUADOR
        Set(ByVal value As String)
            miACTUADOR = value
        End Set
    End Property
    Public WriteOnly Property limitesVZU() As Double() Implements IBSKRPR.limitesVZU
        Set(ByVal value As Double())
            limVzu = value
        End Set
    End Property
    Public WriteOnly Property limitesVS() As Double() Implements IBSKRPR.limitesVS
        Set(ByVal value As Double())
            limVs = value
        End Set
    End Property
    Public WriteOnly Property limitesAP() As Double() Implements IBSKRPR.limitesAP
        Set(ByVal value As Double())
            limAP = value
        End Set
    End Property
    Public WriteOnly Property limitesLWA() As Double() Implements IBSKRPR.limitesLWA
        Set(ByVal value As Double())
            limLwa = value
        End Set
    End Property
    Public WriteOnly Property todosReg() As Boolean Implements IBSKRPR.todosReg
        Set(ByVal value As Boolean)
            todos = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the same list instance that each misModelos clears and refills.
    ''' </summary>
    Public ReadOnly Property getBSKRPR As List(Of objBSKRPR) Implements IBSKRPR.getBSKRPR
        Get
            getBSKRPR = listBSKRPR
        End Get
    End Property
    Public ReadOnly Property getModelos() As DataTable Implements IBSKRPR.getModelos
        Get
            getModelos = dtModelos
        End Get
    End Property
    Public Sub New()
        ' The offsets must exist before any row reaches FrLwa.
        listFrs = cargaFrs()
        dtModelos = New DataTable
        dtPatron = New DataTable
        listBSKRPR = New List(Of objBSKRPR)
        ' The catalogue is read only here, so later catalogue changes need a new instance.
        Compuertas = SLdata.sacaModelosBSKRPR
        ' Same fallback as Idioma; because _lengua is still "EN" here, both branches query EN.
        _textos = If(SLdata.sacaTextosBSKRPR(_lengua).Rows.Count = 0,
                SLdata.sacaTextosBSKRPR("EN"),
                SLdata.sacaTextosBSKRPR(_lengua))
        ' Both schemas must exist before llenaPatron imports rows and nuevalinea creates rows.
        creaPatron()
        creaModelos()
    End Sub
    Public Sub Iniciame() Implements IBSKRPR.Iniciame
        ' The coefficients are reloaded on every call; buscaCoeBK reads Coef.Tables(1).
        Coef = SLdata.sacaCoeBSKRPR
        ' The filter uses the current Diametro, DiametroX, Longitud, EJECUTA and ACTUADOR, so
        ' those must be set first.
        llenaPatron()
        ' Only the counter is reset here; dtModelos and the object list keep their old contents
        ' until misModelos runs.
        miConteo = 0
    End Sub
    Public Sub misModelos() Implements IBSKRPR.misModelos
        ' Without a prior Iniciame, dtPatron is still empty, so no rows are produced.
        llenaModelos()
    End Sub
    ''' <summary>
    ''' Segun sus datos creamos el DataSet que actuará de patrón
    ''' </summary>
    Private Sub creaPatron()
        dtPatron.TableName = "PATRON"
        With dtPatron.Columns
            .Add("MODELO", GetType(String))
            .Add("NW", GetType(Integer))
            .Add("L", GetType(Integer))
            .Add("EJECUTA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("AREA", GetType(Double))

            .Add("PESO", GetType(Double))
        End With
        dtPatron.AcceptChanges()
    End Sub
    Private Sub creaModelos()
        ' Each band column appears twice: FrLwa fills the "str" set from LWAstr and the "ab" set
        ' from LWAab.
        dtModelos.TableName = "COMPUERTAS"
        With dtModelos.Columns
            .Add("MODELO", GetType(String))
            .Add("NW", GetType(Integer))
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

            .Add("F63str", GetType(Integer))
            .Add("F125str", GetType(Integer))
            .Add("F250str", GetType(Integer))
            .Add("F500str", GetType(Integer))
            .Add("F1000str", GetType(Integer))
            .Add("F2000str", GetType(Integer))
            .Add("F4000str", GetType(Integer))
            .Add("F8000str", GetType(Integer))

            .Add("F63ab", GetType(Integer))
            .Add("F125ab", GetType(Integer))
            .Add("F250ab", GetType(Integer))
            .Add("F500ab", GetType(Integer))
            .Add("F1000ab", GetType(Integer))
            .Add("F2000ab", GetType(Integer))
            .Add("F4000ab", GetType(Integer))
            .Add("F8000ab", GetType(Integer))

            .Add("DLLVERSION", GetType(String))
            .Add("PRECIO", GetType(Double))
            .Add("PG", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DC_TEXTO", GetType(String))
            ' The x columns hold the twelve code parts in the order creaCodigo joins them.
            .Add("xTipo", GetType(String))
            .Add("xEjecucion", GetType(String))
            .Add("xNW", GetType(String))
            .Add("xL", GetType(String))
            .Add("xMaterial", GetType(String))
            .Add("xBarniz", GetType(String))
            .Add("xClapeta", GetType(String))
            .Add("xTemperaturadisparo", GetType(String))
            .Add("xActuador", GetType(String))
            .Add("xAccesorio", GetType(String))
            .Add("xMarcoadicional", GetType(String))
            .Add("xModulocampo", GetType(String))
        End With
        dtModelos.AcceptChanges()
    End Sub
    Private Sub llenaPatron()
        ' Example: Diametro 200, DiametroX 1, Longitud 500, EJECUTA "X", ACTUADOR "Y" give "MODELO
        ' = 'BSKRPR' AND NW <= 200 AND L = 500 AND EJECUTA = 'X' AND ACTUADOR = 'Y'".
        Dim miFiltro As String = String.Format("MODELO = '{0}'", "BSKRPR")
        ' A zero diameter adds no NW condition; this matches the leading "0" entry of Diametros.
        If miDiametro = 0 Then
        Else
            Select Case miDiametroX
                Case 0
                    miFiltro &= " AND NW = " & miDiametro
                Case 1
                    miFiltro &= " AND NW <= " & miDiametro
                Case 2
                    miFiltro &= " AND NW >= " & miDiametro
                ' Any mode other than 0, 1 or 2 leaves NW unfiltered even when a diameter is
                ' given.
                Case Else
            End Select
        End If
        miFiltro &= String.Format(" AND L = {0} AND EJECUTA = '{1}' AND ACTUADOR = '{2}'", miLongitud, miEJECUTA, miACTUADOR)
        ' Clearing first stops repeated Iniciame calls from piling up duplicate candidates.
        dtPatron.Rows.Clear()
        For Each dr1 As DataRow In Compuertas.Tables(1).Select(miFiltro)
            dtPatron.ImportRow(dr1)
        Next
    End Sub
    Private Sub llenaModelos()
        ' Every output, including the VS flag, starts fresh so results from an earlier call never
        ' mix in.
        listBSKRPR.Clear()
        dtModelos.Rows.Clear()
        miConteo = 0
        miVsOut = False
        For Each dr As DataRow In dtPatron.Rows
            ' The same four inputs go to every candidate; only NW and the coefficient row differ
            ' per row.
            unaBK(dr, miVzu, miVs, CInt(miAP), miLwa)
        Next
    End Sub
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        ' The row stays detached until unaBK adds it, so rejected rows never reach dtModelos.
        nuevalinea = dtModelos.NewRow
        nuevalinea.Item("MODELO") = ""
        nuevalinea.Item("NW") = 0
        nuevalinea.Item("L") = 0
        nuevalinea.Item("PESO") = 0
        nuevalinea.Item("ACTUADOR") = miACTUADOR
        nuevalinea.Item("EJECUTA") = miEJECUTA
        ' ASG "SI" becomes "ASG" and any other value becomes empty; buscaCoeBK maps this back to
        ' SI or NO.
        nuevalinea.Item("ASG") = If(miASG = "SI", "ASG", "")

        nuevalinea.Item("AREA") = 0
        nuevalinea.Item("LIBRE") = 0

        nuevalinea.Item("VZU") = 0
        nuevalinea.Item("VS") = 0
        nuevalinea.Item("AP") = 0

        nuevalinea.Item("LWAstr") = 0
        nuevalinea.Item("LWAab") = 0

        nuevalinea.Item("F63str") = 0
        nuevalinea.Item("F125str") = 0
        nuevalinea.Item("F250str") = 0
        nuevalinea.Item("F500str") = 0
        nuevalinea.Item("F1000str") = 0
        nuevalinea.Item("F2000str") = 0
        nuevalinea.Item("F4000str") = 0
        nuevalinea.Item("F8000str") = 0
        nuevalinea.Item("F63ab") = 0
        nuevalinea.Item("F125ab") = 0
        nuevalinea.Item("F250ab") = 0
        nuevalinea.Item("F500ab") = 0
        nuevalinea.Item("F1000ab") = 0
        nuevalinea.Item("F2000ab") = 0
        nuevalinea.Item("F4000ab") = 0
        nuevalinea.Item("F8000ab") = 0

        nuevalinea.Item("PRECIO") = 0
        nuevalinea.Item("CODIGO") = ""
        nuevalinea.Item("TEXTO") = ""
        nuevalinea.Item("DC_TEXTO") = ""
        ' Version of the assembly that contains this class, copied into every result row.
        nuevalinea.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        nuevalinea.Item("PG") = ""

        ' The template needs at least twelve parts. Extra parts are ignored; fewer cause an
        ' IndexOutOfRangeException outside any Try, which ends misModelos.
        Dim cCodigos() As String = _xCodigo.Split("-"c)
        ' xTipo, xNw and xL are overwritten later in unaBK with the catalogue row's MODELO, NW and
        ' L.
        nuevalinea.Item("xTipo") = cCodigos(0)
        nuevalinea.Item("xEjecucion") = cCodigos(1)
        nuevalinea.Item("xNw") = cCodigos(2)
        nuevalinea.Item("xL") = cCodigos(3)
        nuevalinea.Item("xMaterial") = cCodigos(4)
        nuevalinea.Item("xBarniz") = cCodigos(5)
        nuevalinea.Item("xClapeta") = cCodigos(6)
        nuevalinea.Item("xTemperaturadisparo") = cCodigos(7)
        nuevalinea.Item("xActuador") = cCodigos(8)
        nuevalinea.Item("xAccesorio") = cCodigos(9)
        nuevalinea.Item("xMarcoadicional") = cCodigos(10)
        nuevalinea.Item("xModulocampo") = cCodigos(11)
    End Function
    Private Sub unaBK(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double, ByVal esteAPT As Integer, ByVal esteLWA As Double)
        Dim miLin As DataRow = nuevalinea(dtModelos)
        Dim miCOE As DataRow

        miLin.Item("MODELO") = linea.Item("MODELO")
        miLin.Item("NW") = linea.Item("NW")
        miLin.Item("L") = linea.Item("L")
        miLin.Item("PESO") = linea.Item("PESO")
        miLin.Item("AREA") = linea.Item("AREA")
        ' LIBRE takes the same value as AREA.
        miLin.Item("LIBRE") = linea.Item("AREA")

        ' Replaces template parts one, three and four so the generated code matches this catalogue
        ' row.
        miLin.Item("xTipo") = linea.Item("MODELO")
        miLin.Item("xNW") = linea.Item("NW")
        miLin.Item("xL") = linea.Item("L")

        ' Coefficient row for this NW and ASG; exactly one match is expected, otherwise Nothing is
        ' returned and the first coefficient read below raises an exception.
        miCOE = buscaCoeBK(miLin)
        ' Priority is VZU or VS first, then LWA, then AP; when all are zero the row keeps the
        ' zeros set by nuevalinea.
        If esteVZU <> 0 Or esteVS <> 0 Then
            If esteVZU = 0 Then
                ' The area is π·(NW−2)²/4, so NW 200 gives π·198²/4 ≈ 30791. The final argument 0
                ' is the form used whenever VZU is derived from a velocity, as in VzuLim.
                miLin.Item("VZU") = calGen.VVarea(Math.PI * (CInt(miLin.Item("NW")) - 2) ^ 2 / 4, esteVS, 0)
            Else
                miLin.Item("VZU") = esteVZU
            End If

            ' When both VZU and VS are given, both are kept as supplied and are not checked
            ' against each other.
            If esteVS = 0 Then
                miLin.Item("VS") = calGen.VVarea(Math.PI * (CInt(miLin.Item("NW")) - 2) ^ 2 / 4, esteVZU, 1)
            Else
                miLin.Item("VS") = esteVS
            End If

            ' LWAstr = COE2 + COE1·ln(VZU) and LWAab = COE7 + COE6·ln(VZU), each rounded to an
            ' integer.
            miLin.Item("LWAstr") = calGen.miRedondeo(miCOE.Item("COE2") + miCOE.Item("COE1") * Math.Log(miLin.Item("VZU")), 0)
            miLin.Item("LWAab") = calGen.miRedondeo(miCOE.Item("COE7") + miCOE.Item("COE6") * Math.Log(miLin.Item("VZU")), 0)
            ' Inverts LWAstr = COE4 + COE3·ln(AP) using the already rounded LWAstr; with COE4 20,
            ' COE3 10 and LWAstr 43 this gives exp(2.3) ≈ 9.97, rounded to 10.
            miLin.Item("AP") = calGen.miRedondeo(Math.Exp((miLin.Item("LWAstr") - miCOE.Item("COE4")) / miCOE.Item("COE3")), 0)
        Else
            '********* a partrir de Lwa *******************
            If esteLWA <> 0 Then
                miLin.Item("LWAstr") = esteLWA
                ' Inverts the COE2/COE1 formula; with COE2 10, COE1 10 and LWA 50 this gives
                ' exp(4) ≈ 54.6, rounded to 55.
                miLin.Item("VZU") = calGen.miRedondeo(Math.Exp((miLin.Item("LWAstr") - miCOE.Item("COE2")) / miCOE.Item("COE1")), 0)
                miLin.Item("VS") = calGen.VVarea(Math.PI * (CInt(miLin.Item("NW")) - 2) ^ 2 / 4, miLin.Item("VZU"), 1)
                miLin.Item("AP") = calGen.miRedondeo(Math.Exp((miLin.Item("LWAstr") - miCOE.Item("COE4")) / miCOE.Item("COE3")), 0)

                ' LWAab comes from the rounded VZU, not directly from the given LWA.
                miLin.Item("LWAab") = calGen.miRedondeo(miCOE.Item("COE7") + miCOE.Item("COE6") * Math.Log(miLin.Item("VZU")), 0)
            Else
                '******************************************* a partir de AP ******************
                If esteAPT <> 0 Then
                    miLin.Item("AP") = esteAPT
                    ' When AP drives the calculation, LWAab uses the COE9/COE8 pair instead of the
                    ' COE7/COE6 pair used when VZU drives it.
                    miLin.Item("LWAstr") = calGen.miRedondeo(miCOE.Item("COE4") + miCOE.Item("COE3") * Math.Log(miLin.Item("AP")), 0)
                    miLin.Item("LWAab") = calGen.miRedondeo(miCOE.Item("COE9") + miCOE.Item("COE8") * Math.Log(miLin.Item("AP")), 0)
                    ' VZU is recovered by inverting the COE2/COE1 formula from the rounded LWAstr.
                    miLin.Item("VZU") = calGen.miRedondeo(Math.Exp((miLin.Item("LWAstr") - miCOE.Item("COE2")) / miCOE.Item("COE1")), 0)
                    miLin.Item("VS") = calGen.VVarea(Math.PI * (CInt(miLin.Item("NW")) - 2) ^ 2 / 4, miLin.Item("VZU"), 1)
                End If
            End If
        End If
        ' LWAstr is floored before FrLwa so its band values start from at least 10; LWAab is
        ' floored only later, in lineaValida, after its bands are already filled.
        If miLin.Item("LWAstr") < 10 Then
            miLin.Item("LWAstr") = 10
        End If
        FrLwa(miLin)
        '********** revisar si el Vs es mayor a 10 m/s ******************
        If miLin.Item("VS") > 10 Then
            miVsOut = True
        End If
        If lineaValida(miLin) Then
            ' The code and texts are built only for accepted rows, because they read the x columns
            ' and PESO from this row.
            miLin.Item("CODIGO") = creaCodigo(miLin)
            miLin.Item("TEXTO") = sacaTexto(miLin)
            miLin.Item("DC_TEXTO") = sacaTextoDC(miLin)
            ' The row is added before RowToObject, so dtModelos and miConteo include it even if
            ' the object copy fails.
            dtModelos.Rows.Add(miLin)
            miConteo += 1
            RowToObject(miLin)
        End If
    End Sub
    ''' <summary>
    ''' Returns False on any exception. It also changes the row itself by flooring both levels at
    ''' 10, so the stored values can differ from those FrLwa used.
    ''' </summary>
    Private Function lineaValida(ByVal linACT As DataRow) As Boolean
        Try
            If revisaLineaNumeros(linACT) = False Then
                lineaValida = False
            Else
                '********* condicion de lwa minimo ***********
                '********* si el lwa es menor que 10 dba los cambiamos a 10 **********
                If linACT.Item("LWAstr") < 10 Then linACT.Item("LWAstr") = 10
                If linACT.Item("LWAab") < 10 Then linACT.Item("LWAab") = 10
                ' A quantity that is still zero skips its limit check, so a value never computed
                ' cannot reject the row.
                If todos = False Then
                    If linACT.Item("VZU") <> 0 Then
                        If limites(linACT.Item("VZU"), limVzu) = False Then
                            lineaValida = False
                            Exit Function
                        End If
                    End If

                    If linACT.Item("VS") <> 0 Then
                        If limites(linACT.Item("VS"), limVs) = False Then
                            lineaValida = False
                            Exit Function
                        End If
                    End If

                    If linACT.Item("AP") <> 0 Then
                        If limites(linACT.Item("AP"), limAP) = False Then
                            lineaValida = False
                            Exit Function
                        End If
                    End If

                    If linACT.Item("LWAstr") <> 0 Then
                        If limites(linACT.Item("LWAstr"), limLwa) = False Then
                            lineaValida = False
                            Exit Function
                        End If
                    End If

                    ' LWAab is checked against the same limLwa range as LWAstr.
                    If linACT.Item("LWAab") <> 0 Then
                        If limites(linACT.Item("LWAab"), limLwa) = False Then
                            lineaValida = False
                            Exit Function
                        End If
                    End If
                End If
                '******* si incluye todos ********
                lineaValida = True
            End If
        Catch ex As Exception
            lineaValida = False
        End Try
    End Function
    ''' <summary>
    ''' Each value must survive CInt; DBNull or a non-finite result such as an infinity throws, and
    ''' the Catch returns False. After that, the IsNumeric extension result decides, and the first
    ''' False stops the checks.
    ''' </summary>
    Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
        Try
            If CInt(linACT.Item("VZU")).IsNumeric = False Then
                revisaLineaNumeros = False
            Else
                If CInt(linACT.Item("VS")).IsNumeric = False Then
                    revisaLineaNumeros = False
                Else
                    If CInt(linACT.Item("AP")).IsNumeric = False Then
                        revisaLineaNumeros = False
                    Else
                        If CInt(linACT.Item("LWAstr")).IsNumeric = False Then
                            revisaLineaNumeros = False
                        Else
                            If CInt(linACT.Item("LWAab")).IsNumeric = False Then
                                revisaLineaNumeros = False
                            Else
                                revisaLineaNumeros = True
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            revisaLineaNumeros = False
        End Try
    End Function
    ''' <summary>
    ''' Each band is the overall level plus its offset, rounded with Math.Round, which rounds halves
    ''' to even, then floored at 10. LWAstr 45 gives 44.5 → 44 for F63, 46.7 → 47 for F125 and 26.1
    ''' → 26 for F8000; LWAstr 20 gives 1.1 → 1 → 10 for F8000.
    ''' </summary>
    Private Sub FrLwa(ByRef miLin As DataRow)
        Dim miItem As Frs
        ' List.Find returns a default structure with all offsets zero when no model matches, so
        ' each band would then equal the overall level.
        miItem = showFrs(CStr(miLin.Item("MODELO")))
        Dim t63 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F63, 0)
        Dim t125 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F125, 0)
        Dim t250 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F250, 0)
        Dim t500 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F500, 0)
        Dim t1000 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F1000, 0)
        Dim t2000 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F2000, 0)
        Dim t4000 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F4000, 0)
        Dim t8000 As Integer = Math.Round(miLin.Item("LWAstr") + miItem.F8000, 0)
        miLin.Item("f63str") = If(t63 < 10, 10, t63)
        miLin.Item("f125str") = If(t125 < 10, 10, t125)
        miLin.Item("f250str") = If(t250 < 10, 10, t250)
        miLin.Item("f500str") = If(t500 < 10, 10, t500)
        miLin.Item("f1000str") = If(t1000 < 10, 10, t1000)
        miLin.Item("f2000str") = If(t2000 < 10, 10, t2000)
        miLin.Item("f4000str") = If(t4000 < 10, 10, t4000)
        miLin.Item("f8000str") = If(t8000 < 10, 10, t8000)

        ' Uses LWAab before its floor of 10 is applied; a zero LWAab sets every "ab" band to 10.
        t63 = Math.Round(miLin.Item("LWAab") + miItem.F63, 0)
        t125 = Math.Round(miLin.Item("LWAab") + miItem.F125, 0)
        t250 = Math.Round(miLin.Item("LWAab") + miItem.F250, 0)
        t500 = Math.Round(miLin.Item("LWAab") + miItem.F500, 0)
        t1000 = Math.Round(miLin.Item("LWAab") + miItem.F1000, 0)
        t2000 = Math.Round(miLin.Item("LWAab") + miItem.F2000, 0)
        t4000 = Math.Round(miLin.Item("LWAab") + miItem.F4000, 0)
        t8000 = Math.Round(miLin.Item("LWAab") + miItem.F8000, 0)
        miLin.Item("f63ab") = If(t63 < 10, 10, t63)
        miLin.Item("f125ab") = If(t125 < 10, 10, t125)
        miLin.Item("f250ab") = If(t250 < 10, 10, t250)
        miLin.Item("f500ab") = If(t500 < 10, 10, t500)
        miLin.Item("f1000ab") = If(t1000 < 10, 10, t1000)
        miLin.Item("f2000ab") = If(t2000 < 10, 10, t2000)
        miLin.Item("f4000ab") = If(t4000 < 10, 10, t4000)
        miLin.Item("f8000ab") = If(t8000 < 10, 10, t8000)
    End Sub

    ''' <summary>
    ''' Holds a single entry for BSKRPR, which is the only model llenaPatron lets through.
    ''' </summary>
    Private Function cargaFrs() As List(Of Frs)
        Dim listFrs As New List(Of Frs)
        Dim frs As New Frs
        frs.Modelo = "BSKRPR"
        frs.F63 = -0.5
        frs.F125 = 1.7
        frs.F250 = -0.6
        frs.F500 = -2.9
        frs.F1000 = -5.7
        frs.F2000 = -7.2
        frs.F4000 = -12.6
        frs.F8000 = -18.9
        listFrs.Add(frs)
        Return listFrs
    End Function
    ''' <summary>
    ''' Decibel-style offsets added to an overall level, one per band column of dtModelos.
    ''' </summary>
    Private Structure Frs
        Dim Modelo As String
        Dim F63 As Double
        Dim F125 As Double
        Dim F250 As Double
        Dim F500 As Double
        Dim F1000 As Double
        Dim F2000 As Double
        Dim F4000 As Double
        Dim F8000 As Double
    End Structure
    Private Function showFrs(ByVal model As String) As Frs
        Return listFrs.Find(Function(fr) fr.Modelo = model)
    End Function

    Public ReadOnly Property Diametros As String() Implements IBSKRPR.Diametros
        Get
            ' The "0" entry sits first; VzuLim reads index 1 as the smallest and the last index as
            ' the largest diameter.
            Return New String() {"0", "100", "125", "140", "160", "180", "200", "224", "250", "280", "315", "355", "400", "450", "500"}
        End Get
    End Property
    Private ReadOnly Property Longitudes(ByVal modelo As String) As String() Implements IBSKRPR.Longitudes
        Get
            ' Any model text containing "BSKRPR-S" gets the first pair; every other text gets the
            ' second pair.
            If modelo.Contains("BSKRPR-S") Then Return New String() {"580", "455"}
            Return New String() {"500", "375"}
        End Get
    End Property

    ''' <summary>
    ''' Gives the VZU range for a diameter selection: the lowest value uses the smallest diameter at
    ''' VsLim(0), and the highest uses the largest diameter at VsLim(1).
    ''' </summary>
    Public ReadOnly Property VzuLim(ByVal D As Integer, ByVal Dx As String) As Integer() Implements IBSKRPR.VzuLim
        Get
            ' The strings convert implicitly, so "100" becomes 100 and "500" becomes 500.
            Dim Dmin As Integer = Diametros(1)
            Dim Dmax As Integer = Diametros(Diametros.Length - 1)
            Select Case Dx
                Case ">"
                    Dmin = D
                Case "<"
                    Dmax = D
                Case "="
                    ' Any nonzero D counts as True; D 0 keeps the full 100 to 500 range.
                    If D Then
                        Dmin = D
                        Dmax = D
                    End If
            End Select
            ' With "=" and D 200, both ends use the area π·198²/4 ≈ 30791, at 2 and 15. With ">"
            ' and D 250, the range runs from 250 to 500.
            Return {calGen.VVarea(Math.PI * (Dmin - 2) ^ 2 / 4, VsLim(0), 0),
                        calGen.VVarea(Math.PI * (Dmax - 2) ^ 2 / 4, VsLim(1), 0)
                }
        End Get
    End Property
    ''' <summary>
    ''' These defaults are only exposed to callers; lineaValida checks against the arrays passed
    ''' through the limites setters instead.
    ''' </summary>
    Private _VsLim As Double() = {2, 15}
    Private _AptLim As Integer() = {0, 200}
    Private _LwaLim As Integer() = {10, 75}
    Public ReadOnly Property VsLim() As Double() Implements IBSKRPR.VsLim
        Get
            Return _VsLim
        End Get
    End Property
    Public ReadOnly Property AptLim() As Integer() Implements IBSKRPR.AptLim
        Get
            Return _AptLim
        End Get
    End Property
    Public ReadOnly Property LwaLim() As Integer() Implements IBSKRPR.LwaLim
        Get
            Return _LwaLim
        End Get
    End Property
    ''' <summary>
    ''' Both bounds are inclusive, and the array needs at least two elements.
    ''' </summary>
    Private Function limites(ByVal valor As Double, ByVal valores As Double()) As Boolean
        If valor >= valores(0) And valor <= valores(1) Then
            Return True
        Else
            Return False
        End If
    End Function
    '********* Generamos una lista de objetos mínimos ******************
    Private Sub RowToObject(ByVal l As DataRow)
        ' A failed copy adds no object but leaves the row in dtModelos and counted, so getBSKRPR
        ' can hold fewer items than Contador.
        Try
            Dim ob As New objBSKRPR
            ob.MODELO = l.Item("MODELO")
            ob.CODIGO = l.Item("CODIGO")
            ob.TEXTO = l.Item("TEXTO")

            ob.NW = l.Item("NW")
            ob.L = l.Item("L")
            ob.EJECUTA = l.Item("EJECUTA")
            ob.ACTUADOR = l.Item("ACTUADOR")

            ob.AREA = l.Item("AREA")
            ob.LIBRE = l.Item("LIBRE")
            ob.PESO = l.Item("PESO")

            ob.ASG = l.Item("ASG")
            ob.VS = l.Item("VS")
            ob.VZU = l.Item("VZU")
            ob.AP = l.Item("AP")
            ob.LWAstr = l.Item("LWAstr")
            '********* fecuencias ******
            ob.F63str = l.Item("F63str")
            ob.F125str = l.Item("F125str")
            ob.F250str = l.Item("F250str")
            ob.F500str = l.Item("F500str")
            ob.F1000str = l.Item("F1000str")
            ob.F2000str = l.Item("F2000str")
            ob.F4000str = l.Item("F4000str")
            ob.F8000str = l.Item("F8000str")

            ob.LWAab = l.Item("LWAab")

            ob.F63ab = l.Item("F63ab")
            ob.F125ab = l.Item("F125ab")
            ob.F250ab = l.Item("F250ab")
            ob.F500ab = l.Item("F500ab")
            ob.F1000ab = l.Item("F1000ab")
            ob.F2000ab = l.Item("F2000ab")
            ob.F4000ab = l.Item("F4000ab")
            ob.F8000ab = l.Item("F8000ab")

            '********* codigos ******
            ob.TIPO = l.Item("xTipo")
            ob.EJECUCION = l.Item("xEjecucion")
            ob.MATERIAL = l.Item("xMaterial")
            ob.BARNIZ = l.Item("xBarniz")
            ob.CLAPETA = l.Item("xClapeta")
            ob.TEMPERATURADISPARO = l.Item("xTemperaturadisparo")
            ob.ACTUADORES = l.Item("xActuador")
            ob.ACCESORIOS = l.Item("xAccesorio")
            ob.MARCOADICIONAL = l.Item("xMarcoadicional")
            ob.MODULOCAMPO = l.Item("xModulocampo")
            ob.DLLVERSION = l.Item("DLLVERSION")
            listBSKRPR.Add(ob)
        Catch ex As Exception

        End Try
    End Sub

    Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
        ' Maps the row's ASG "ASG" to SI and anything else to NO, the reverse of the mapping in
        ' nuevalinea.
        Dim cad As String = String.Format("NW = {0} And ASG ='{1}'", l.Item("NW"), If(l.Item("ASG") = "ASG", "SI", "NO"))
        Dim filas As DataRow() = Coef.Tables(1).Select(cad)
        If filas.Length = 1 Then
            buscaCoeBK = filas(0)
        Else
            buscaCoeBK = Nothing
        End If
    End Function

    ''' <summary>
    ''' Template "T-E-0-0-M-B-C-X-A-Y-Z-W" with catalogue row BSKRPR, NW 200 and L 500 gives
    ''' "BSKRPR-E-200-500-M-B-C-X-A-Y-Z-W".
    ''' </summary>
    Private Function creaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                l.Item("xTipo"),
                                l.Item("xEjecucion"),
                                l.Item("xNw"),
                                l.Item("xL"),
                                l.Item("xMaterial"),
                                l.Item("xBarniz"),
                                l.Item("xClapeta"),
                                l.Item("xTemperaturadisparo"),
                                l.Item("xActuador"),
                                l.Item("xAccesorio"),
                                l.Item("xMarcoadicional"),
                                l.Item("xModulocampo")
                            )
    End Function
    ''' <summary>
    ''' Each code part is looked up as an option of its own variable; NW and L instead use the "-"
    ''' option and fill in their placeholders.
    ''' </summary>
    Private Function sacaTexto(ByVal l As DataRow) As String
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}",
                                      busTexto("TIPO", l.Item("xTipo")),
                                      busTexto("EJECUCION", l.Item("xEjecucion")),
                                      busTexto("NW", "-").Replace("[NW]", CStr(l.Item("xNW"))),
                                      busTexto("L", "-").Replace("[L]", CStr(l.Item("xL"))),
                                      busTexto("MATERIAL", l.Item("xMaterial")),
                                      busTexto("BARNIZ", l.Item("xBarniz")),
                                      busTexto("CLAPETA", l.Item("xClapeta")),
                                      busTexto("TEMPERATURADISPARO", l.Item("xTemperaturadisparo")),
                                      busTexto("ACTUADOR", l.Item("xActuador")),
                                      busTexto("ACCESORIO", l.Item("xAccesorio")),
                                      busTexto("MARCOADICIONAL", l.Item("xMarcoadicional")),
                                      busTexto("MODULOCAMPO", l.Item("xModulocampo"))
                                    )
    End Function
    Private Function sacaTextoDC(ByVal l As DataRow) As String
        Dim mitexto As String = ""
        ' The [P] placeholder in the weight text receives PESO; the ASG text is appended only for
        ' ASG rows.
        mitexto = busTexto("DC_PESO", "-").Replace("[P]", CStr(l.Item("PESO")))
        If l.Item("ASG") = "ASG" Then
            mitexto &= " | " & String.Format("{0}", busTexto("DC_ASG", "-"))
        End If
        Return mitexto
    End Function
    ''' <summary>
    ''' Decodes any code string without a result row, using the same twelve-part split and text
    ''' lookups as sacaTexto; fewer than twelve parts throw.
    ''' </summary>
    Public Function descripcion(codigo As String) As String Implements IBSKRPR.descripcion
        Dim cCodigos() As String = codigo.Split("-"c)
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
            busTexto("TIPO", cCodigos(0)),
            busTexto("EJECUCION", cCodigos(1)),
            busTexto("NW", "-").Replace("[NW]", cCodigos(2)),
            busTexto("L", "-").Replace("[L]", cCodigos(3)),
            busTexto("MATERIAL", cCodigos(4)),
            busTexto("BARNIZ", cCodigos(5)),
            busTexto("CLAPETA", cCodigos(6)),
            busTexto("TEMPERATURADISPARO", cCodigos(7)),
            busTexto("ACTUADOR", cCodigos(8)),
            busTexto("ACCESORIO", cCodigos(9)),
            busTexto("MARCOADICIONAL", cCodigos(10)),
            busTexto("MODULOCAMPO", cCodigos(11))
            )
    End Function
    ''' <summary>
    ''' Returns texto only when exactly one row matches var and opc; otherwise it returns Nothing.
    ''' The texts come from the constructor or from the last Idioma call.
    ''' </summary>
    Private Function busTexto(ByVal var As String, Optional opc As String = "-") As String
        Dim miFiltro As String = String.Format("var ='{0}' AND opc='{1}'",
                                               var,
                                               opc
                                       )
        Dim filas As DataRow() = _textos.Select(miFiltro)
        If filas.Length = 1 Then
            Return filas(0).Item("texto")
        Else
            Return Nothing
        End If
    End Function

End Class
End Namespace
