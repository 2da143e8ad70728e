' Builds a table and a matching object list of BSKRPR sizes, each with its VZU, VS, AP and LWA
' values worked out from one given input. The constructor loads the model and text data and
' creates empty schemas. Callers then set the selection properties and the code, and call Iniciame
' to load coefficients and filter the pattern rows. Next they set the input values and limits and
' call misModelos. For each pattern row, unaBK derives the missing values from per-diameter log
' coefficients, adds eight per-band offsets, checks the row against the limits and, if it passes,
' builds the code and texts and stores the row in both getModelos and getBSKRPR.
Imports SoldeVo.clsImports
Imports SoldeVo.calculo
Imports SoldeVo.datos

Namespace Compuertas
    Public Class clsBSKRPR
        Implements IBSKRPR
        ''' <summary>
        ''' calGen supplies VVarea and miRedondeo, which produce every derived value here; SLdata
        ''' supplies the model, coefficient and text tables.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        Protected SLdata As New datos.clsDatosBK

        ''' <summary>
        ''' Per-model band offsets built by cargaFrs and looked up by FrLwa through showFrs.
        ''' </summary>
        Private listFrs As List(Of Frs)
        ''' <summary>
        ''' Pattern rows for the current selection; the schema comes from creaPatron, and
        ''' llenaPatron replaces the rows on each Iniciame.
        ''' </summary>
        Private dtPatron As DataTable
        ''' <summary>
        ''' Result rows; the schema comes from creaModelos, each misModelos clears and refills it,
        ''' and getModelos returns this same table.
        ''' </summary>
        Private dtModelos As DataTable
        ''' <summary>
        ''' Loaded once in the constructor; only its second table (index 1) is read, by llenaPatron.
        ''' </summary>
        Private Compuertas As New DataSet
        ''' <summary>
        ''' Replaced on every Iniciame. buscaCoeBK indexes Tables(1) of this set, which the empty
        ''' initial DataSet lacks, so Iniciame must run before misModelos.
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Holds one object per row in dtModelos, in the same order, and is cleared together with
        ''' it.
        ''' </summary>
        Private listBSKRPR As List(Of objBSKRPR)

        ''' <summary>
        ''' Counts the rows accepted by the last misModelos; Iniciame also resets it to 0.
        ''' </summary>
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Becomes True when any computed row has VS above 10, even if lineaValida then rejects
        ''' that row; each misModelos resets it.
        ''' </summary>
        Private miVsOut As Boolean

        Private miModelo As String
        Private miLongitud As Integer
        Private miDiametro As Integer
        Private miDiametroX As Integer
        ''' <summary>
        ''' The first nonzero input in the order VZU/VS, then LWA, then AP drives the calculation;
        ''' when all are zero, no value is computed for a row.
        ''' </summary>
        Private miVzu As Integer
        Private miVs As Double
        Private miAP As Double
        Private miLwa As Double
        Private miEJECUTA As String
        Private miACTUADOR As String
        Private miASG As String

        ''' <summary>
        ''' When True, lineaValida skips every limit check, so every row that passes
        ''' revisaLineaNumeros is kept.
        ''' </summary>
        Private todos As Boolean = False

        Private limVzu() As Double
        Private limVs() As Double
        Private limAP() As Double
        Private limLwa() As Double

        ''' <summary>
        ''' Rows with var, opc and texto columns, read by busTexto; the constructor fills it, and so
        ''' does every Idioma assignment.
        ''' </summary>
        Private _textos As New DataTable
        ' defecto inicial
        Protected lengList As List(Of String) = New List(Of String)(New String() {"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
        ''' <summary>
        ''' Starts as "EN", the first entry of lengList.
        ''' </summary>
        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Dash-separated code with at least 12 parts; nuevalinea splits it to fill the x columns
        ''' of every new row, so it must be set before misModelos.
        ''' </summary>
        Protected _xCodigo As String

        Private _VsLim() As Double = {2, 15}

        Public WriteOnly Property Idioma As String Implements IBSKRPR.Idioma
            Set(value As String)
                ' Only texts built after this assignment use the new language; rows already in
                ' dtModelos keep their TEXTO and DC_TEXTO until the next misModelos.
                _lengua = value
                ' en el caso que no tenga textos con este idioma, per defecto EN
                _textos = If(SLdata.sacaTextosBSKRPR(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPR("EN"), SLdata.sacaTextosBSKRPR(_lengua))
            End Set
        End Property
        ''' <summary>
        ''' Stored as given; it is split only when nuevalinea builds a row.
        ''' </summary>
        Public WriteOnly Property NuevoCodigo As String Implements IBSKRPR.NuevoCodigo
            Set(value As String)
                _xCodigo = value
            End Set
        End Property
        ReadOnly Property VsOut As Boolean Implements IBSKRPR.VsOut
            Get
                Return miVsOut
            End Get
        End Property
        ReadOnly Property Mensaje As String Implements IBSKRPR.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        ReadOnly Property Contador As Integer Implements IBSKRPR.Contador
            Get
                Return miConteo
            End Get
        End Property
        ReadOnly Property Total As Integer Implements IBSKRPR.Total
            Get
                Return miTotal
            End Get
        End Property
        WriteOnly Property Modelo As String Implements IBSKRPR.Modelo
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property
        WriteOnly Property DiametroX As Integer Implements IBSKRPR.DiametroX
            Set(ByVal value As Integer)
                miDiametroX = value
            End Set
        End Property
        WriteOnly Property Diametro As Integer Implements IBSKRPR.Diametro
            Set(ByVal value As Integer)
                miDiametro = value
            End Set
        End Property
        WriteOnly Property Longitud As Integer Implements IBSKRPR.Longitud
            Set(ByVal value As Integer)
                miLongitud = value
            End Set
        End Property
        WriteOnly Property VZU As Integer Implements IBSKRPR.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property
        WriteOnly Property VS As Double Implements IBSKRPR.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property
        WriteOnly Property AP As Double Implements IBSKRPR.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property
        WriteOnly Property Lwa As Double Implements IBSKRPR.Lwa
            Set(ByVal value As Double)
                miLwa = value
            End Set
        End Property
        WriteOnly Property ASG As String Implements IBSKRPR.ASG
            Set(ByVal value As String)
                miASG = value
            End Set
        End Property
        WriteOnly Property EJECUTA As String Implements IBSKRPR.EJECUTA
            Set(ByVal value As String)
                miEJECUTA = value
            End Set
        End Property
        WriteOnly Property ACTUADOR As String Implements IBSKRPR.ACTUADOR
            Set(ByVal value As String)
                miACTUADOR = value
            End Set
        End Property
        WriteOnly Property limitesVZU As Double() Implements IBSKRPR.limitesVZU
            Set(ByVal value As Double())
                limVzu = value
            End Set
        End Property
        WriteOnly Property limitesVS As Double() Implements IBSKRPR.limitesVS
            Set(ByVal value As Double())
                limVs = value
            End Set
        End Property
        WriteOnly Property limitesAP As Double() Implements IBSKRPR.limitesAP
            Set(ByVal value As Double())
                limAP = value
            End Set
        End Property
        WriteOnly Property limitesLWA As Double() Implements IBSKRPR.limitesLWA
            Set(ByVal value As Double())
                limLwa = value
            End Set
        End Property

        WriteOnly Property todosReg As Boolean Implements IBSKRPR.todosReg
            Set(ByVal value As Boolean)
                todos = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the live list, which is emptied and refilled by each misModelos.
        ''' </summary>
        ReadOnly Property getBSKRPR As List(Of objBSKRPR) Implements IBSKRPR.getBSKRPR
            Get
                Return listBSKRPR
            End Get
        End Property
        ReadOnly Property getModelos() As DataTable Implements IBSKRPR.getModelos
            Get
                Return dtModelos
            End Get
        End Property

        ''' <summary>
        ''' The constructor only loads data and builds empty schemas; no pattern or result rows
        ''' exist until Iniciame and misModelos run.
        ''' </summary>
        Public Sub New()
            listFrs = cargaFrs()

            dtModelos = New DataTable
            dtPatron = New DataTable
            listBSKRPR = New List(Of objBSKRPR)

            Compuertas = SLdata.sacaModelosBSKRPR()

            ' Same fallback to "EN" as the Idioma setter, applied here to the default language.
            _textos = If(SLdata.sacaTextosBSKRPR(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPR("EN"), SLdata.sacaTextosBSKRPR(_lengua))

            creaPatron()
            creaModelos()
        End Sub
        ''' <summary>
        ''' Reloads the coefficients and refilters the pattern rows from the current selection
        ''' properties; it does not touch dtModelos, which changes only on misModelos.
        ''' </summary>
        Public Sub Iniciame() Implements IBSKRPR.Iniciame
            Coef = SLdata.sacaCoeBSKRPR()
            ' This reads diameter, length, EJECUTA and ACTUADOR, so those setters must run before
            ' Iniciame.
            llenaPatron()
            miConteo = 0
        End Sub
        ''' <summary>
        ''' Recomputes all results from the current pattern rows and input values; Iniciame and
        ''' NuevoCodigo must already have been called.
        ''' </summary>
        Public Sub misModelos() Implements IBSKRPR.misModelos
            llenaModelos()
        End Sub
        ''' <summary>
        ''' Column names match those of the model table, so ImportRow in llenaPatron copies these
        ''' fields by name.
        ''' </summary>
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                With .Columns
                    .Add("MODELO", GetType(String))
                    .Add("NW", GetType(Integer))
                    .Add("L", GetType(Integer))
                    .Add("EJECUTA", GetType(String))
                    .Add("ACTUADOR", GetType(String))
                    .Add("AREA", GetType(Double))
                    .Add("PESO", GetType(Double))
                End With
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' PESO is Integer here but Double in dtPatron, so weights are converted when unaBK copies
        ''' them; the x columns hold the 12 code parts.
        ''' </summary>
        Private Sub creaModelos()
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
            ' Example with Diametro 200, DiametroX 1, Longitud 500: "MODELO = 'BSKRPR' AND NW <=
            ' 200 AND L = 500 AND EJECUTA = '…' AND ACTUADOR = '…'".
            Dim criterios = String.Format("MODELO = '{0}'", "BSKRPR")
            ' Diametro 0 means no diameter filter, and so does any DiametroX other than 0, 1 or 2.
            If miDiametro <> 0 Then
                Select Case miDiametroX
                    Case 0
                        criterios &= " AND NW = " & miDiametro
                    Case 1
                        criterios &= " AND NW <= " & miDiametro
                    Case 2
                        criterios &= " AND NW >= " & miDiametro
                End Select
            End If
            criterios &= String.Format(" AND L = {0} AND EJECUTA = '{1}' AND ACTUADOR = '{2}'", miLongitud, miEJECUTA, miACTUADOR)
            Dim fillRows = Compuertas.Tables(1).Select(criterios)
            ' Cleared first so that rows from an earlier selection do not stay in the table.
            dtPatron.Rows.Clear()
            For Each dr As DataRow In fillRows
                dtPatron.ImportRow(dr)
            Next
        End Sub
        Private Sub llenaModelos()
            ' Outputs, count and flag are reset together, so repeated calls never accumulate rows.
            listBSKRPR.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            miVsOut = False

            For Each linPat As DataRow In dtPatron.Rows
                ' miAP is passed to an Integer parameter, so a fractional AP is converted to a
                ' whole number before use.
                unaBK(linPat, miVzu, miVs, miAP, miLwa)
            Next

        End Sub
        ''' <summary>
        ''' Returns a detached row with zeros and empty strings in every field, so columns that
        ''' unaBK leaves unset still hold valid values.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim newLin As DataRow = dtModelos.NewRow
            With newLin
                .Item("MODELO") = ""
                .Item("NW") = 0
                .Item("L") = 0
                .Item("PESO") = 0
                .Item("ACTUADOR") = miACTUADOR
                .Item("EJECUTA") = miEJECUTA
                ' miASG "SI" becomes "ASG" and anything else becomes empty; buscaCoeBK maps this
                ' back to "SI"/"NO" for the coefficient lookup.
                .Item("ASG") = If(miASG = "SI", "ASG", "")
                .Item("AREA") = 0
                .Item("LIBRE") = 0
                .Item("VZU") = 0
                .Item("VS") = 0
                .Item("AP") = 0
                .Item("LWAstr") = 0
                .Item("LWAab") = 0
                .Item("F63str") = 0
                .Item("F125str") = 0
                .Item("F250str") = 0
                .Item("F500str") = 0
                .Item("F1000str") = 0
                .Item("F2000str") = 0
                .Item("F4000str") = 0
                .Item("F8000str") = 0
                .Item("F63ab") = 0
                .Item("F125ab") = 0
                .Item("F250ab") = 0
                .Item("F500ab") = 0
                .Item("F1000ab") = 0
                .Item("F2000ab") = 0
                .Item("F4000ab") = 0
                .Item("F8000ab") = 0
                .Item("PRECIO") = 0
                .Item("CODIGO") = ""
                .Item("TEXTO") = ""
                .Item("DC_TEXTO") = ""
                ' Records the version of the assembly that contains this class.
                .Item("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
                .Item("PG") = ""

                ' Fewer than 12 parts makes the indexing below throw IndexOutOfRangeException,
                ' which escapes through unaBK and misModelos; parts beyond the twelfth are
                ' ignored.
                Dim arcodigo As String() = _xCodigo.Split("-"c)
                .Item("xTipo") = arcodigo(0)
                .Item("xEjecucion") = arcodigo(1)
                .Item("xNw") = arcodigo(2)
                .Item("xL") = arcodigo(3)
                .Item("xMaterial") = arcodigo(4)
                .Item("xBarniz") = arcodigo(5)
                .Item("xClapeta") = arcodigo(6)
                .Item("xTemperaturadisparo") = arcodigo(7)
                .Item("xActuador") = arcodigo(8)
                .Item("xAccesorio") = arcodigo(9)
                .Item("xMarcoadicional") = arcodigo(10)
                .Item("xModulocampo") = arcodigo(11)

            End With
            Return newLin
        End Function
        ''' <summary>
        ''' Builds one result row from a pattern row. It looks up coefficients, derives the unknown
        ''' values from whichever input is set, adds band levels, and keeps the row only if
        ''' lineaValida accepts it.
        ''' </summary>
        Private Sub unaBK(linea As DataRow, esteVZU As Integer, esteVS As Double, esteAPT As Integer, esteLWA As Double)
            Dim linACT As DataRow = nuevalinea(dtModelos)

            With linACT
                .Item("MODELO") = linea.Item("MODELO")
                .Item("NW") = linea.Item("NW")
                .Item("L") = linea.Item("L")
                .Item("PESO") = linea.Item("PESO")
                .Item("AREA") = linea.Item("AREA")
                ' LIBRE takes the same value as AREA.
                .Item("LIBRE") = linea.Item("AREA")
                ' Code parts 0, 2 and 3 are overwritten with the pattern's MODELO, NW and L. For
                ' example, NuevoCodigo "T-E-0-0-…" on a row with NW 200 and L 500 yields the code
                ' "BSKRPR-E-200-500-…".
                .Item("xTipo") = linea.Item("MODELO")
                .Item("xNW") = linea.Item("NW")
                .Item("xL") = linea.Item("L")
            End With

            ' The coefficient row is chosen by NW and ASG; with no match, the row is still built
            ' when all four inputs are zero, but its values stay 0.
            Dim coeRows As DataRow = buscaCoeBK(linACT)
            ' Without coefficients this size cannot be computed from a given input, so it is skipped.
            If coeRows Is Nothing AndAlso (esteVZU <> 0 Or esteVS <> 0 Or esteLWA <> 0 Or esteAPT <> 0) Then Return

            ' VZU and VS take priority: when either is nonzero, the LWA and AP inputs are ignored,
            ' and when both are nonzero both are used as given.
            If esteVZU <> 0 Or esteVS <> 0 Then
                ' Se fija la velocidad zona útil primero o la de salida
                If esteVZU = 0 Then
                    ' The area term uses NW minus 2: for NW 200, it is π·198²/4 ≈ 30790.6. The
                    ' last VVarea argument is 0 here, when VZU comes from VS, and 1 when VS comes
                    ' from VZU.
                    linACT.Item("VZU") = calGen.VVarea(Math.PI * (CInt(linACT.Item("NW")) - 2) ^ 2 / 4, esteVS, 0)
                Else
                    linACT.Item("VZU") = esteVZU
                End If
                If esteVS = 0 Then
                    linACT.Item("VS") = calGen.VVarea(Math.PI * (CInt(linACT.Item("NW")) - 2) ^ 2 / 4, esteVZU, 1)
                Else
                    linACT.Item("VS") = esteVS
                End If

                ' LWAstr = COE2 + COE1·ln(VZU) and LWAab = COE7 + COE6·ln(VZU). For example, COE2
                ' 5, COE1 10 and VZU 100 give 5 + 10·4.605 = 51.05 before miRedondeo.
                linACT.Item("LWAstr") = calGen.miRedondeo(coeRows.Item("COE2") + coeRows.Item("COE1") * Math.Log(linACT.Item("VZU")), 0)
                linACT.Item("LWAab") = calGen.miRedondeo(coeRows.Item("COE7") + coeRows.Item("COE6") * Math.Log(linACT.Item("VZU")), 0)
                ' Inverts LWAstr = COE4 + COE3·ln(AP), the same relation the AP branch uses, so AP
                ' follows from the LWAstr just computed.
                linACT.Item("AP") = calGen.miRedondeo(Math.Exp((linACT.Item("LWAstr") - coeRows.Item("COE4")) / coeRows.Item("COE3")), 0)

            Else
                ' The LWA input is used only when VZU and VS are both zero.
                If esteLWA <> 0 Then
                    linACT.Item("LWAstr") = esteLWA

                    ' Inverts LWAstr = COE2 + COE1·ln(VZU). With COE2 5, COE1 10 and LWAstr 51,
                    ' this gives exp(4.6) ≈ 99.5 before miRedondeo.
                    linACT.Item("VZU") = calGen.miRedondeo(Math.Exp((linACT.Item("LWAstr") - coeRows.Item("COE2")) / coeRows.Item("COE1")), 0)
                    linACT.Item("VS") = calGen.VVarea(Math.PI * (CInt(linACT.Item("NW")) - 2) ^ 2 / 4, linACT.Item("VZU"), 1)

                    linACT.Item("AP") = calGen.miRedondeo(Math.Exp((linACT.Item("LWAstr") - coeRows.Item("COE4")) / coeRows.Item("COE3")), 0)
                    linACT.Item("LWAab") = calGen.miRedondeo(coeRows.Item("COE7") + coeRows.Item("COE6") * Math.Log(linACT.Item("VZU")), 0)

                Else
                    ' The AP input is used last. It takes its LWAab from COE8/COE9 on AP, instead
                    ' of from COE6/COE7 on VZU as the other branches do.
                    If esteAPT <> 0 Then
                        linACT.Item("AP") = esteAPT

                        linACT.Item("LWAstr") = calGen.miRedondeo(coeRows.Item("COE4") + coeRows.Item("COE3") * Math.Log(linACT.Item("AP")), 0)
                        linACT.Item("LWAab") = calGen.miRedondeo(coeRows.Item("COE9") + coeRows.Item("COE8") * Math.Log(linACT.Item("AP")), 0)
                        linACT.Item("VZU") = calGen.miRedondeo(Math.Exp((linACT.Item("LWAstr") - coeRows.Item("COE2")) / coeRows.Item("COE1")), 0)
                        linACT.Item("VS") = calGen.VVarea(Math.PI * (CInt(linACT.Item("NW")) - 2) ^ 2 / 4, linACT.Item("VZU"), 1)

                    End If
                End If
            End If

            ' LWAstr is raised to 10 before FrLwa, while LWAab is only clamped later in
            ' lineaValida, so the ab band values are computed from LWAab as it stands here.
            If linACT.Item("LWAstr") < 10 Then linACT.Item("LWAstr") = 10
            FrLwa(linACT)

            ' This flag is independent of limVs and of whether the row is accepted.
            If linACT.Item("VS") > 10 Then
                miVsOut = True
            End If

            ' Code, texts, count and object are produced only for accepted rows; an exception in
            ' sacaTexto or sacaTextoDC is not caught here.
            If lineaValida(linACT) Then
                linACT.Item("CODIGO") = creaCodigo(linACT)
                linACT.Item("TEXTO") = sacaTexto(linACT)
                linACT.Item("DC_TEXTO") = sacaTextoDC(linACT)
                dtModelos.Rows.Add(linACT)
                miConteo += 1
                RowToObject(linACT)
            End If
        End Sub
        Private Function lineaValida(linACT As DataRow) As Boolean
            Try
                If Not revisaLineaNumeros(linACT) Then
                    Return False
                End If

                ' Also clamps LWAab, after FrLwa has already used its earlier value.
                If linACT.Item("LWAstr") < 10 Then linACT.Item("LWAstr") = 10
                If linACT.Item("LWAab") < 10 Then linACT.Item("LWAab") = 10

                If Not todos Then
                    ' A value of 0 means it was not computed, so its limit check is skipped.
                    If linACT.Item("VZU") <> 0 Then
                        If Not limites(linACT.Item("VZU"), limVzu) Then Return False
                    End If
                    If linACT.Item("VS") <> 0 Then
                        If Not limites(linACT.Item("VS"), limVs) Then Return False
                    End If
                    If linACT.Item("AP") <> 0 Then
                        If Not limites(linACT.Item("AP"), limAP) Then Return False
                    End If
                    If linACT.Item("LWAstr") <> 0 Then
                        If Not limites(linACT.Item("LWAstr"), limLwa) Then Return False
                    End If
                    If linACT.Item("LWAab") <> 0 Then
                        If Not limites(linACT.Item("LWAab"), limLwa) Then Return False
                    End If
                End If

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' IsNumeric on a CInt result is True whenever CInt succeeds, so the real test is whether
        ''' CInt throws. It throws on non-finite, out-of-range or non-numeric values, and the catch
        ''' then returns False.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                If Not IsNumeric(CInt(linACT.Item("VZU"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("VS"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("AP"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("LWAstr"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("LWAab"))) Then Return False

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Adds each band offset of the row's model to LWAstr and LWAab and stores the sum, rounded
        ''' and floored at 10. The lowercase column names resolve to the F… columns because DataRow
        ''' lookup falls back to a case-insensitive match.
        ''' </summary>
        Private Sub FrLwa(ByRef miLin As DataRow)
            Dim mifr As Frs = showFrs(miLin.Item("MODELO"))

            ' Math.Round with no mode rounds halves to even. For example, LWAstr 40 + F125 1.7 =
            ' 41.7 gives 42, and 42.5 would give 42.
            Dim f63str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F63, 0)
            Dim f125str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F125, 0)
            Dim f250str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F250, 0)
            Dim f500str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F500, 0)
            Dim f1000str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F1000, 0)
            Dim f2000str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F2000, 0)
            Dim f4000str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F4000, 0)
            Dim f8000str As Integer = Math.Round(miLin.Item("LWAstr") + mifr.F8000, 0)

            ' Floor of 10: LWAstr 20 + F8000 −18.9 = 1.1 rounds to 1 and is stored as 10.
            miLin.Item("f63str") = IIf(f63str < 10, 10, f63str)
            miLin.Item("f125str") = IIf(f125str < 10, 10, f125str)
            miLin.Item("f250str") = IIf(f250str < 10, 10, f250str)
            miLin.Item("f500str") = IIf(f500str < 10, 10, f500str)
            miLin.Item("f1000str") = IIf(f1000str < 10, 10, f1000str)
            miLin.Item("f2000str") = IIf(f2000str < 10, 10, f2000str)
            miLin.Item("f4000str") = IIf(f4000str < 10, 10, f4000str)
            miLin.Item("f8000str") = IIf(f8000str < 10, 10, f8000str)

            f63str = Math.Round(miLin.Item("LWAab") + mifr.F63, 0)
            f125str = Math.Round(miLin.Item("LWAab") + mifr.F125, 0)
            f250str = Math.Round(miLin.Item("LWAab") + mifr.F250, 0)
            f500str = Math.Round(miLin.Item("LWAab") + mifr.F500, 0)
            f1000str = Math.Round(miLin.Item("LWAab") + mifr.F1000, 0)
            f2000str = Math.Round(miLin.Item("LWAab") + mifr.F2000, 0)
            f4000str = Math.Round(miLin.Item("LWAab") + mifr.F4000, 0)
            f8000str = Math.Round(miLin.Item("LWAab") + mifr.F8000, 0)

            miLin.Item("f63ab") = IIf(f63str < 10, 10, f63str)
            miLin.Item("f125ab") = IIf(f125str < 10, 10, f125str)
            miLin.Item("f250ab") = IIf(f250str < 10, 10, f250str)
            miLin.Item("f500ab") = IIf(f500str < 10, 10, f500str)
            miLin.Item("f1000ab") = IIf(f1000str < 10, 10, f1000str)
            miLin.Item("f2000ab") = IIf(f2000str < 10, 10, f2000str)
            miLin.Item("f4000ab") = IIf(f4000str < 10, 10, f4000str)
            miLin.Item("f8000ab") = IIf(f8000str < 10, 10, f8000str)

        End Sub
        ''' <summary>
        ''' Holds a single entry, for BSKRPR, which is the only MODELO llenaPatron selects.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Dim listFr As List(Of Frs) = New List(Of Frs)

            With listFr
                .Add(New Frs() With {.Modelo = "BSKRPR", .F63 = -0.5, .F125 = 1.7, .F250 = -0.6, .F500 = -2.9, .F1000 = -5.7, .F2000 = -7.2, .F4000 = -12.6, .F8000 = -18.9})
            End With

            Return listFr
        End Function

        ''' <summary>
        ''' List.Find on a structure returns a default Frs with all offsets 0 when no model matches,
        ''' so the band values then equal the LWA values with the floor of 10.
        ''' </summary>
        Private Function showFrs(model As String) As Frs
            Return listFrs.Find(Function(p) p.Modelo = model)
        End Function
        ''' <summary>
        ''' The first entry, "0", is not a size; VzuLim starts from index 1 for that reason.
        ''' </summary>
        Public ReadOnly Property Diametros() As String() Implements IBSKRPR.Diametros
            Get
                Return New String() {"0", "100", "125", "140", "160", "180", "200", "224", "250", "280", "315", "355", "400", "450", "500"}
            End Get
        End Property
        ''' <summary>
        ''' Any model containing "BSKRPR-S" gets 580 and 455; every other model gets 500 and 375.
        ''' </summary>
        ReadOnly Property Longitudes(modelo As String) As String()
            Get
                If modelo.Contains("BSKRPR-S") Then
                    Return New String() {"580", "455"}
                Else
                    Return New String() {"500", "375"}
                End If
            End Get
        End Property

        ''' <summary>
        ''' Returns VZU bounds for VS from VsLim(0) at the lowest diameter to VsLim(1) at the
        ''' highest. "&gt;" moves the lower diameter to D, "&lt;" moves the upper one to D, "="
        ''' moves both unless D is 0, and any other Dx keeps 100 to 500.
        ''' </summary>
        Public ReadOnly Property VzuLim(D As Integer, Dx As String) As Integer()
            Get
                ' The string entries "100" and "500" convert implicitly to Integer.
                Dim D0 As Integer = Diametros(1)
                Dim D7 As Integer = Diametros(Diametros.Length - 1)
                Select Case Dx
                    Case ">"
                        D0 = D
                    Case "<"
                        D7 = D
                    Case "="
                        If D <> 0 Then
                            D0 = D
                            D7 = D
                        End If
                End Select

                ' Uses the same area term and direction argument 0 as unaBK. With D 200 and "=",
                ' both bounds use ≈30790.6, with VS 2 and 15 respectively.
                Return New Integer() {calGen.VVarea(Math.PI * (D0 - 2) ^ 2 / 4, VsLim(0), 0), calGen.VVarea(Math.PI * (D7 - 2) ^ 2 / 4, VsLim(1), 0)}
            End Get
        End Property
        ReadOnly Property VsLim As Double() Implements IBSKRPR.VsLim
            Get
                Return _VsLim
            End Get
        End Property
        ''' <summary>
        ''' Exposed through AptLim only; lineaValida checks AP against limAP instead.
        ''' </summary>
        Private _AptLim() As Integer = {0, 200} 'defecto
        ReadOnly Property AptLim As Integer() Implements IBSKRPR.AptLim
            Get
                Return _AptLim
            End Get
        End Property

        Private _LwaLim() As Integer = {10, 75}
        ReadOnly Property LwaLim As Integer() Implements IBSKRPR.LwaLim
            Get
                Return _LwaLim
            End Get
        End Property

        ''' <summary>
        ''' Both ends are inclusive: VS 15 with limits {2, 15} passes, and 15.1 fails.
        ''' </summary>
        Private Function limites(valor As Double, valores As Double()) As Boolean
            If valor >= valores(0) And valor <= valores(1) Then Return True
            Return False
        End Function
        ''' <summary>
        ''' Properties are set late-bound through Object. Any exception is swallowed, which leaves
        ''' the row in dtModelos and counted in Contador but absent from listBSKRPR.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim nuBK As Object = New objBSKRPR

                With nuBK
                    .MODELO = l.Item("MODELO")
                    .CODIGO = l.Item("CODIGO")
                    .TEXTO = l.Item("TEXTO")
                    .NW = l.Item("NW")
                    .L = l.Item("L")
                    .EJECUTA = l.Item("EJECUTA")
                    .ACTUADOR = l.Item("ACTUADOR")
                    .AREA = l.Item("AREA")
                    .LIBRE = l.Item("LIBRE")
                    .PESO = l.Item("PESO")
                    .ASG = l.Item("ASG")
                    .VS = l.Item("VS")
                    .VZU = l.Item("VZU")
                    .AP = l.Item("AP")
                    .LWAstr = l.Item("LWAstr")
                    .F63str = l.Item("F63str")
                    .F125str = l.Item("F125str")
                    .F250str = l.Item("F250str")
                    .F500str = l.Item("F500str")
                    .F1000str = l.Item("F1000str")
                    .F2000str = l.Item("F2000str")
                    .F4000str = l.Item("F4000str")
                    .F8000str = l.Item("F8000str")
                    .LWAab = l.Item("LWAab")
                    .F63ab = l.Item("F63ab")
                    .F125ab = l.Item("F125ab")
                    .F250ab = l.Item("F250ab")
                    .F500ab = l.Item("F500ab")
                    .F1000ab = l.Item("F1000ab")
                    .F2000ab = l.Item("F2000ab")
                    .F4000ab = l.Item("F4000ab")
                    .F8000ab = l.Item("F8000ab")
                    .TIPO = l.Item("xTipo")
                    .EJECUCION = l.Item("xEjecucion")
                    .MATERIAL = l.Item("xMaterial")
                    .BARNIZ = l.Item("xBarniz")
                    .CLAPETA = l.Item("xClapeta")
                    .TEMPERATURADISPARO = l.Item("xTemperaturadisparo")
                    .ACTUADORES = l.Item("xActuador")
                    .ACCESORIOS = l.Item("xAccesorio")
                    .MARCOADICIONAL = l.Item("xMarcoadicional")
                    .MODULOCAMPO = l.Item("xModulocampo")
                    .DLLVERSION = l.Item("DLLVERSION")
                End With
                listBSKRPR.Add(nuBK)
            Catch Ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Returns the row only when exactly one coefficient row matches; no match or several
        ''' matches give Nothing.
        ''' </summary>
        Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
            ' For NW 200 with ASG set, the filter is "NW = 200 And ASG ='SI'".
            Dim util = String.Format("NW = {0} And ASG ='{1}'", l.Item("NW"), If(l.Item("ASG") = "ASG", "SI", "NO"))

            Dim foundRows As DataRow() = Coef.Tables(1).Select(util)
            If foundRows.Length = 1 Then
                Return foundRows(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Joins the 12 x columns in the same order nuevalinea splits them, so a produced code can
        ''' be split again by descripcion.
        ''' </summary>
        Private Function creaCodigo(l As DataRow) As String
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l.Item("xTipo"), l.Item("xEjecucion"), l.Item("xNw"), l.Item("xL"), l.Item("xMaterial"), l.Item("xBarniz"), l.Item("xClapeta"), l.Item("xTemperaturadisparo"), l.Item("xActuador"), l.Item("xAccesorio"), l.Item("xMarcoadicional"), l.Item("xModulocampo"))
        End Function
        ''' <summary>
        ''' Each part is looked up by var and code value. NW and L use the default opc "-" and fill
        ''' their [NW] and [L] placeholders; a missing NW or L text makes Replace throw.
        ''' </summary>
        Private Function sacaTexto(l As DataRow) As String
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}", busTexto("TIPO", l.Item("xTipo")), busTexto("EJECUCION", l.Item("xEjecucion")), busTexto("NW").Replace("[NW]", l.Item("xNW")), busTexto("L").Replace("[L]", l.Item("xL")), busTexto("MATERIAL", l.Item("xMaterial")), busTexto("BARNIZ", l.Item("xBarniz")), busTexto("CLAPETA", l.Item("xClapeta")), busTexto("TEMPERATURADISPARO", l.Item("xTemperaturadisparo")), busTexto("ACTUADOR", l.Item("xActuador")), busTexto("ACCESORIO", l.Item("xAccesorio")), busTexto("MARCOADICIONAL", l.Item("xMarcoadicional")), busTexto("MODULOCAMPO", l.Item("xModulocampo")))
        End Function
        Private Function sacaTextoDC(l As DataRow) As String
            Dim tx As String = ""

            ' The weight replaces [P]; when the row has ASG, the DC_ASG text is appended after " |
            ' ".
            tx = busTexto("DC_PESO").Replace("[P]", l.Item("PESO"))
            If l.Item("ASG") = "ASG" Then
                tx &= " | " & String.Format("{0}", busTexto("DC_ASG"))
            End If
            Return tx
        End Function
        ''' <summary>
        ''' Describes any code string in the current language without running a calculation; the
        ''' code needs at least 12 dash-separated parts.
        ''' </summary>
        Public Function descripcion(codigo As String) As String Implements IBSKRPR.descripcion
            Dim arcodigo As String() = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}", busTexto("TIPO", arcodigo(0)), busTexto("EJECUCION", arcodigo(1)), busTexto("NW").Replace("[NW]", arcodigo(2)), busTexto("L").Replace("[L]", arcodigo(3)), busTexto("MATERIAL", arcodigo(4)), busTexto("BARNIZ", arcodigo(5)), busTexto("CLAPETA", arcodigo(6)), busTexto("TEMPERATURADISPARO", arcodigo(7)), busTexto("ACTUADOR", arcodigo(8)), busTexto("ACCESORIO", arcodigo(9)), busTexto("MARCOADICIONAL", arcodigo(10)), busTexto("MODULOCAMPO", arcodigo(11)))
        End Function
        ''' <summary>
        ''' Returns the text only when exactly one row matches var and opc, otherwise Nothing, which
        ''' String.Format renders as empty.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "-") As String
            Dim foundRows As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If foundRows.Length = 1 Then
                Return foundRows(0).Item("texto")
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' A value type, which is why showFrs gets a zeroed instance rather than Nothing when no
        ''' model matches.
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
    End Class
End Namespace
