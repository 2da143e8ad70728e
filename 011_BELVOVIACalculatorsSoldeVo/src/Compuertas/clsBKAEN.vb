' Builds a list of candidate "BKAEN" gate sizes and computes VZU, VS, AP, LWAstr, LWAab and eight
' band values for each, along with a dash-separated code and a translated description. The
' constructor loads the model table and texts and creates empty schemas. A caller sets the size
' filters, NuevoCodigo, the limit arrays and one of VZU/VS, Lwa or AP, then calls Iniciame and
' then misModelos. Iniciame loads the coefficients and fills dtPatron with the matching sizes.
' misModelos sends each of those rows through unaBK. unaBK uses an exact coefficient row when one
' exists, otherwise interpolates between neighbouring sizes on the 100 grid, then validates the
' row and stores it in dtModelos and listBKAEN.
Imports BELVOVIA.Calculators.SoldeVo.datos
Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.Extensions
Imports System.Data

Namespace Compuertas
    Public Class clsBKAEN
        Implements IBKAEN

        ''' <summary>
        ''' Shared helper; its VVarea, interpolar and miRedondeo are the only calls made on it here.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Source of the model table, the coefficient set and the language texts used by this
        ''' class.
        ''' </summary>
        Protected SLdata As New datos.clsDatosBK
        ''' <summary>
        ''' Band offsets per model, built once by cargaFrs and looked up through showFrs by FrLwa.
        ''' </summary>
        Private listFrs As List(Of Frs)

        ''' <summary>
        ''' Sizes selected by llenaPatron; llenaModelos iterates exactly these rows, so an empty
        ''' table produces no results.
        ''' </summary>
        Private dtPatron As DataTable
        ''' <summary>
        ''' Output table, one row per candidate that passed lineaValida; getModelos hands out this
        ''' same instance, which is cleared in place on every misModelos call.
        ''' </summary>
        Private dtModelos As DataTable

        ''' <summary>
        ''' Replaced in the constructor; only Tables(1) is read, as the pool that llenaPatron
        ''' filters.
        ''' </summary>
        Private Compuertas As New DataSet
        ''' <summary>
        ''' Reloaded on each Iniciame; Tables(1) is searched by B, H and an ASG flag for exact and
        ''' neighbouring coefficient rows.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Object copy of each row added to dtModelos; a row whose conversion fails in RowToObject
        ''' stays in dtModelos but is missing here.
        ''' </summary>
        Private listBKAEN As List(Of objBKAEN)


        ''' <summary>
        ''' Number of rows added to dtModelos in the current run; both Iniciame and llenaModelos
        ''' reset it.
        ''' </summary>
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Becomes True once any computed row has VS above 10, even if lineaValida then rejects
        ''' that row; only llenaModelos resets it.
        ''' </summary>
        Private miVsOut As Boolean
        Private miModelo As String
        Private miLongitud As Integer
        Private miBase As Integer
        Private miAltura As Integer
        Private miBaseX As Integer
        Private miAlturaX As Integer
        ''' <summary>
        ''' The input that is nonzero picks the calculation path in unaBK and interBKAEN: VZU or VS
        ''' first, then Lwa, then AP; when all are zero no performance values are computed.
        ''' </summary>
        Private miVzu As Integer
        Private miVs As Double
        Private miAP As Double
        Private miLwa As Double
        ''' <summary>
        ''' Only the exact value "SI" selects the ASG variant; any other value, including Nothing,
        ''' selects the plain one.
        ''' </summary>
        Private miASG As String
        ''' <summary>
        ''' When True, lineaValida skips every limit check and keeps each row that passes the
        ''' numeric check.
        ''' </summary>
        Private todos As Boolean = False
        Private limVzu() As Double
        Private limVs() As Double
        Private limAP() As Double
        Private limLwa() As Double
        Public WriteOnly Property Idioma As String Implements IBKAEN.Idioma
            Set(value As String)
                _lengua = value
                ' Falls back to the "EN" texts when the requested language returns no rows, so
                ' busTexto always searches a table loaded for a known language.
                _textos = If(SLdata.sacaTextosBKAEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKAEN("EN"), SLdata.sacaTextosBKAEN(_lengua))
            End Set
        End Property
        Private _textos As New DataTable
        Protected lengList As New List(Of String)(New String() {"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
        ''' <summary>
        ''' Default language before Idioma is set; only the first list entry is used in this class.
        ''' </summary>
        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Must hold at least 12 dash-separated segments before misModelos runs, because nuevalinea
        ''' indexes segments 0 to 11.
        ''' </summary>
        Protected _xCodigo As String
        Public WriteOnly Property NuevoCodigo As String Implements IBKAEN.NuevoCodigo
            Set(value As String)
                _xCodigo = value
            End Set
        End Property
        ''' <summary>
        ''' Default ranges exposed through VsLim, AptLim and LwaLim; _VsLim also bounds the VZU
        ''' range that VzuLim computes.
        ''' </summary>
        Private _VsLim() As Double = {0.5, 15}
        Private _AptLim() As Integer = {0, 750}
        Private _LwaLim() As Integer = {10, 70}

        Public ReadOnly Property VsOut As Boolean Implements IBKAEN.VsOut
            Get
                Return miVsOut
            End Get
        End Property
        Public ReadOnly Property Mensaje As String Implements IBKAEN.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador As Integer Implements IBKAEN.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IBKAEN.Total
            Get
                Return miTotal
            End Get
        End Property
        Public WriteOnly Property Modelo As String Implements IBKAEN.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        Public WriteOnly Property BaseX As Integer Implements IBKAEN.BaseX
            Set(value As Integer)
                miBaseX = value
            End Set
        End Property
        Public WriteOnly Property AlturaX As Integer Implements IBKAEN.AlturaX
            Set(value As Integer)
                miAlturaX = value
            End Set
        End Property
        Public WriteOnly Property Longitud As Integer Implements IBKAEN.Longitud
            Set(value As Integer)
                miLongitud = value
            End Set
        End Property
        Public WriteOnly Property Base As Integer Implements IBKAEN.Base
            Set(value As Integer)
                miBase = value
            End Set
        End Property
        Public WriteOnly Property Altura As Integer Implements IBKAEN.Altura
            Set(value As Integer)
                miAltura = value
            End Set
        End Property
        Public WriteOnly Property VZU As Integer Implements IBKAEN.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        Public WriteOnly Property VS As Double Implements IBKAEN.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property AP As Double Implements IBKAEN.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property
        Public WriteOnly Property Lwa As Double Implements IBKAEN.Lwa
            Set(value As Double)
                miLwa = value
            End Set
        End Property
        Public WriteOnly Property ASG As String Implements IBKAEN.ASG
            Set(value As String)
                miASG = value
            End Set
        End Property
        Public WriteOnly Property limitesVZU As Double() Implements IBKAEN.limitesVZU
            Set(value As Double())
                ' Stored as the same array reference the caller passes, so later changes the
                ' caller makes to that array affect validation.
                limVzu = value

            End Set
        End Property
        Public WriteOnly Property limitesVS As Double() Implements IBKAEN.limitesVS
            Set(value As Double())
                limVs = value
            End Set
        End Property
        Public WriteOnly Property limitesAP As Double() Implements IBKAEN.limitesAP
            Set(value As Double())
                limAP = value
            End Set
        End Property
        Public WriteOnly Property limitesLWA As Double() Implements IBKAEN.limitesLWA
            Set(value As Double())
                limLwa = value
            End Set
        End Property
        Public WriteOnly Property todosReg As Boolean Implements IBKAEN.todosReg
            Set(value As Boolean)
                todos = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the live list, which the next misModelos clears and refills.
        ''' </summary>
        Public ReadOnly Property getBKAEN As List(Of objBKAEN) Implements IBKAEN.getBKAEN
            Get
                Return listBKAEN
            End Get
        End Property

        Public ReadOnly Property getModelos As DataTable Implements IBKAEN.getModelos
            Get
                Return dtModelos
            End Get
        End Property
        Public Sub New()
            ' The column schemas must exist before Iniciame imports rows into dtPatron or before
            ' misModelos adds rows to dtModelos.
            listFrs = cargaFrs()
            dtModelos = New DataTable
            dtPatron = New DataTable
            listBKAEN = New List(Of objBKAEN)
            Compuertas = SLdata.sacaModelosBKAEN
            ' Loads the texts for the default language, with the same "EN" fallback that the
            ' Idioma setter uses.
            _textos = If(SLdata.sacaTextosBKAEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKAEN("EN"), SLdata.sacaTextosBKAEN(_lengua))

            creaPatron()
            creaModelos()
        End Sub
        Public Sub Iniciame() Implements IBKAEN.Iniciame
            ' Coefficients are reloaded on every call, so a change in the data source takes effect
            ' on the next Iniciame.
            Coef = SLdata.sacaCoeBKAEN
            ' Reads miAltura, miAlturaX, miBase, miBaseX and miLongitud, so those properties must
            ' be set before this call.
            llenaPatron()
            miConteo = 0
        End Sub
        Public Sub misModelos() Implements IBKAEN.misModelos
            ' The result is available afterwards through getModelos, getBKAEN, Contador and VsOut.
            llenaModelos()
        End Sub
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                With .Columns
                    .Add("MODELO", GetType(String))
                    ' dtPatron keeps only size, area and weight; all performance values are
                    ' computed later in unaBK.
                    .Add("NW", GetType(Integer))
                    .Add("B", GetType(Integer))
                    .Add("H", GetType(Integer))
                    .Add("L", GetType(Integer))
                    .Add("AREA", GetType(Double))
                    .Add("PESO", GetType(Double))
                End With
                .AcceptChanges()
            End With
        End Sub
        Private Sub creaModelos()
            With dtModelos
                .TableName = "COMPUERTAS"
                With .Columns
                    ' Column lookups elsewhere use different letter case (for example "f63str"),
                    ' which still resolves because DataColumnCollection name lookup ignores case.
                    .Add("MODELO", GetType(String))
                    .Add("B", GetType(Integer))
                    .Add("H", GetType(Integer))
                    .Add("L", GetType(Integer))
                    .Add("AREA", GetType(Double))
                    .Add("LIBRE", GetType(Double))
                    .Add("PESO", GetType(Integer))
                    .Add("ASG", GetType(String))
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

                    ' Filled with the version of the assembly that contains this class, so each
                    ' result row records which build produced it.
                    .Add("DLLVERSION", GetType(String))

                    .Add("PRECIO", GetType(Double))
                    .Add("PG", GetType(String))
                    .Add("CODIGO", GetType(String))
                    .Add("TEXTO", GetType(String))
                    .Add("DC_TEXTO", GetType(String))
                    .Add("xTipo", GetType(String))
                    ' The x columns hold the 12 code segments, in the order creaCodigo joins them
                    ' and sacaTexto describes them.
                    .Add("xB", GetType(String))
                    .Add("xH", GetType(String))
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
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Clears dtPatron and fills it with the matching rows, so each Iniciame call starts
        ''' afresh. Height and width filter only when nonzero: X value 0 means equal, 1 at
        ''' most, 2 at least, and any other value adds no condition. Length is always filtered.
        ''' </summary>
        Private Sub llenaPatron()
            Dim filtro As String
            ' The model is a literal, not miModelo. Example: Altura 300, AlturaX 1, Base 0,
            ' Longitud 500 gives "MODELO = 'BKAEN' AND H <= 300 AND L =500".
            filtro = String.Format("MODELO = '{0}'", "BKAEN")
            If miAltura <> 0 Then
                Select Case miAlturaX
                    Case 0 'Le gusta una altura igual a ______
                        filtro += " AND H = " & miAltura
                    Case 1 ' Le gusta una altura mas BAJA
                        filtro += " AND H <= " & miAltura
                    Case 2 'le gusta unaltura mas LARGA
                        filtro += " AND H >= " & miAltura
                End Select
            End If
            If miBase <> 0 Then
                Select Case miBaseX
                    Case 0 'Le gusta una base igual a ____
                        filtro += " AND B =" & miBase
                    Case 1 'Le gusta una base mas ESTRECHA
                        filtro += " AND B <=" & miBase
                    Case 2 'Le gusta una base mas ANCHA
                        filtro += " AND B >=" & miBase
                End Select
            End If
            filtro += String.Format(" AND L ={0}", miLongitud)
            ' Clearing first keeps a second Iniciame call from adding duplicate sizes to the
            ' previous set.
            dtPatron.Rows.Clear()
            ' The numbers are concatenated without quotes, which the DataTable expression syntax
            ' accepts for numeric columns.
            For Each linea In Compuertas.Tables(1).Select(filtro)
                dtPatron.ImportRow(linea)
            Next
        End Sub
        ''' <summary>
        ''' VZU, VS, AP, Lwa, ASG and the limit arrays are read now, not in Iniciame. listBKAEN,
        ''' dtModelos and the count are cleared each run.
        ''' </summary>
        Private Sub llenaModelos()
            listBKAEN.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            miVsOut = False
            For Each lineaPat As DataRow In dtPatron.Rows
                ' miAP is a Double but esteAPT is an Integer, so the value is converted on the
                ' call with banker's rounding; for example 12.5 becomes 12 and 13.5 becomes 14.
                unaBK(lineaPat, miVzu, miVs, miAP, miLwa)
            Next
        End Sub
        ''' <summary>
        ''' Sets every numeric field to 0 so that later comparisons never meet DBNull; a path that
        ''' computes nothing leaves the row at these zeros.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim lineaMod As DataRow = dtModelos.NewRow
            lineaMod("MODELO") = ""
            lineaMod("B") = 0
            lineaMod("H") = 0
            lineaMod("L") = 0
            lineaMod("PESO") = 0
            ' Marks the row "ASG" only for miASG "SI"; buscaCoeBK maps this back to the "SI"/"NO"
            ' flag in the coefficient table.
            lineaMod("ASG") = If(miASG = "SI", "ASG", "")
            lineaMod("AREA") = 0
            lineaMod("LIBRE") = 0
            lineaMod("VZU") = 0
            lineaMod("VS") = 0
            lineaMod("AP") = 0
            lineaMod("LWAstr") = 0
            lineaMod("LWAab") = 0
            lineaMod("F63str") = 0
            lineaMod("F125str") = 0
            lineaMod("F250str") = 0
            lineaMod("F500str") = 0
            lineaMod("F1000str") = 0
            lineaMod("F2000str") = 0
            lineaMod("F4000str") = 0
            lineaMod("F8000str") = 0

            lineaMod("F63ab") = 0
            lineaMod("F125ab") = 0
            lineaMod("F250ab") = 0
            lineaMod("F500ab") = 0
            lineaMod("F1000ab") = 0
            lineaMod("F2000ab") = 0
            lineaMod("F4000ab") = 0
            lineaMod("F8000ab") = 0
            lineaMod("PRECIO") = 0
            lineaMod("CODIGO") = ""
            lineaMod("TEXTO") = ""
            lineaMod("DC_TEXTO") = ""
            ' Read through reflection from the assembly that defines this class.
            lineaMod("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
            lineaMod("PG") = ""
            ' Segments 0 to 3 are overwritten by unaBK with the model and size; segments 4 to 11
            ' pass through unchanged into CODIGO and TEXTO.
            Dim codigos As String() = _xCodigo.Split("-")
            lineaMod("xTipo") = codigos(0)
            lineaMod("xB") = codigos(1)
            lineaMod("xH") = codigos(2)
            lineaMod("xL") = codigos(3)
            lineaMod("xMaterial") = codigos(4)
            lineaMod("xBarniz") = codigos(5)
            lineaMod("xClapeta") = codigos(6)
            lineaMod("xTemperaturadisparo") = codigos(7)
            lineaMod("xActuador") = codigos(8)
            lineaMod("xAccesorio") = codigos(9)
            lineaMod("xMarcoadicional") = codigos(10)
            lineaMod("xModulocampo") = codigos(11)
            Return lineaMod
        End Function
        ''' <summary>
        ''' Computes one candidate from a size row. An exact coefficient row gives direct formulas;
        ''' without one, the values are interpolated from grid neighbours. The row is then
        ''' validated, coded, described and stored.
        ''' </summary>
        Private Sub unaBK(linea As DataRow, esteVZU As Integer, esteVS As Double, esteAPT As Integer, esteLWA As Double)
            Dim lineaMod As DataRow = nuevalinea(dtModelos)
            lineaMod("MODELO") = linea("MODELO")
            lineaMod("B") = linea("B")
            lineaMod("H") = linea("H")
            lineaMod("L") = linea("L")
            lineaMod("PESO") = linea("PESO")
            lineaMod("AREA") = linea("AREA")
            ' LIBRE is set equal to AREA; nothing here subtracts from it.
            lineaMod("LIBRE") = linea("AREA")
            'conocemos el volumen de salida o la velocidad en el marco
            lineaMod("xTipo") = linea("MODELO")
            lineaMod("xB") = linea("B")
            lineaMod("xH") = linea("H")
            lineaMod("xL") = linea("L")
            ' Returns Nothing unless exactly one coefficient row matches; that case sends the row
            ' into the interpolation branch below.
            Dim coeMod As DataRow = buscaCoeBK(lineaMod)

            If coeMod IsNot Nothing Then
                If esteVZU <> 0 Or esteVS <> 0 Then
                    ' With only VS given, VZU comes from VVarea over B*H with flag 0; flag 1 is
                    ' used wherever the result goes into VS.
                    If esteVZU = 0 Then
                        lineaMod("VZU") = calGen.VVarea(lineaMod("B") * lineaMod("H"), esteVS,
                                                        0)
                    Else
                        lineaMod("VZU") = esteVZU
                    End If
                    If esteVS = 0 Then
                        lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"), esteVZU, 1)
                    Else
                        lineaMod("VS") = esteVS
                    End If
                    ' AP = round(COE5 * VZU^COE6 * COE8); for example COE5 2, COE6 2, COE8 1 and
                    ' VZU 10 give 200.
                    lineaMod("AP") = APTvzuBKAEN(lineaMod("VZU"), coeMod("COE5"), coeMod("COE6"), coeMod("COE8"))

                    ' LWAstr = round((COE2 * ln VZU + COE1) * COE7); for example COE1 10, COE2 10,
                    ' COE7 1 and VZU 7.39 give round(30.0) = 30.
                    lineaMod("LWAstr") = LWAvzuBKAEN(lineaMod("VZU"), coeMod("COE1"),
                                                    coeMod("COE2"), coeMod("COE7"))
                Else
                    If esteLWA <> 0 Then
                        lineaMod("LWAstr") = esteLWA
                        ' Inverse of LWAvzuBKAEN: with the coefficients above, Lwa 30 gives exp(2)
                        ' = 7.39, rounded to 7.
                        lineaMod("VZU") = VZUlwaBKAEN(lineaMod("LWAstr"), coeMod("COE1"), coeMod("COE2"),
                                                coeMod("COE7"))
                        lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"), lineaMod("VZU"), 1)
                        lineaMod("AP") = APTvzuBKAEN(lineaMod("VZU"), coeMod("COE5"), coeMod("COE6"), coeMod("COE8"))

                    Else
                        If esteAPT <> 0 Then
                            lineaMod("AP") = esteAPT
                            ' Inverse of APTvzuBKAEN: with the coefficients above, AP 200 gives
                            ' (200/2)^0.5 = 10.
                            lineaMod("VZU") = VZUaptBKAEN(lineaMod("AP"), coeMod("COE5"), coeMod("COE6"), coeMod("COE8"))
                            lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"), lineaMod("VZU"), 1)
                            lineaMod("LWAstr") = LWAvzuBKAEN(lineaMod("VZU"), coeMod("COE1"), coeMod("COE2"), coeMod("COE7"))
                        End If
                    End If
                End If
                ' LWAab is taken before the floor of 10 is applied to LWAstr, so it uses the raw
                ' value: LWAstr 6 with COE9 8 gives LWAab 14, and LWAstr then becomes 10.
                lineaMod("LWAab") = calGen.miRedondeo(lineaMod("LWAstr") + coeMod("COE9"), 0)
                If lineaMod("LWAstr") < 10 Then lineaMod("LWAstr") = 10
                ' Runs after the clamp, so the band values are built from the floored LWAstr.
                FrLwa(lineaMod)
            Else
                ' With no exact coefficient row, the size is bracketed by the multiples of 100
                ' around B and H, and the values come from interBKAEN.
                Dim resulta As Double() = Nothing
                Dim baseMenor As Integer
                Dim baseMayor As Integer
                Dim miBase As Integer = lineaMod("B")
                Dim miAltura As Integer = lineaMod("H")
                'CUIDADO CON ESTE CÓDIGO
                If miBase Mod 100 <> 0 Then
                    ' `/` is floating division, so B 250 gives baseMenor 200 and baseMayor 300; a
                    ' B that is already a multiple of 100 leaves both at 0.
                    baseMenor = Math.Floor(miBase / 100) * 100
                    baseMayor = (Math.Floor(miBase / 100) + 1) * 100
                End If
                Dim AlturaMenor As Integer
                Dim AlturaMayor As Integer
                If miAltura Mod 100 <> 0 Then
                    AlturaMenor = Math.Floor(miAltura / 100) * 100
                    AlturaMayor = (Math.Floor(miAltura / 100) + 1) * 100
                End If
                'CUIDADO CON ESTE CÓDIGO
                If baseMenor = 0 And baseMayor = 0 Then
                    ' B lies on the grid but H does not: interpolate along height at the same B.
                    ' If both lie on the grid, resulta stays Nothing and the row keeps its zeros.
                    If AlturaMenor <> 0 Or AlturaMayor <> 0 Then
                        Dim iXmenor As DataRow = sacaNormalBKAEN(miBase, AlturaMenor)
                        Dim iXmayor As DataRow = sacaNormalBKAEN(miBase, AlturaMayor)
                        resulta = interBKAEN(iXmenor, iXmayor, 1, miAltura)

                    End If
                ElseIf AlturaMenor = 0 And AlturaMayor = 0 Then
                    ' H lies on the grid but B does not: interpolate along base at the same H.
                    Dim iYmenor As DataRow = sacaNormalBKAEN(baseMenor, miAltura)
                    Dim iYmayor As DataRow = sacaNormalBKAEN(baseMayor, miAltura)
                    resulta = interBKAEN(iYmenor, iYmayor, 0, miBase)

                Else
                    ' Both lie off the grid: first interpolate along height at baseMenor and at
                    ' baseMayor, then along base. For example B 250 and H 350 use the rows
                    ' (200,300), (200,400), (300,300) and (300,400).
                    Dim iMMenor As DataRow = sacaNormalBKAEN(baseMenor, AlturaMenor)
                    Dim iMMayor As DataRow = sacaNormalBKAEN(baseMenor, AlturaMayor)
                    Dim RmenorInter As Double() = interBKAEN(iMMenor, iMMayor, 1, miAltura)
                    Dim iPMenor As DataRow = sacaNormalBKAEN(baseMayor, AlturaMenor)
                    Dim iPMayor As DataRow = sacaNormalBKAEN(baseMayor, AlturaMayor)
                    Dim RmayorInter As Double() = interBKAEN(iPMenor, iPMayor, 1, miAltura)

                    ' Five slots in the order interBKAEN returns them, {VZU, VS, AP, LWA, LWAab};
                    ' only slot 1 is rounded to one decimal.
                    ReDim resulta(4)
                    resulta(0) = calGen.interpolar(miBase, baseMenor, baseMayor, RmenorInter(0), RmayorInter(0), 0)
                    resulta(1) = Math.Round(calGen.interpolar(miBase, baseMenor, baseMayor, RmenorInter(1), RmayorInter(1),
                                                        1), 1)
                    resulta(2) = calGen.interpolar(miBase, baseMenor, baseMayor, RmenorInter(2), RmayorInter(2), 0)
                    resulta(3) = calGen.interpolar(miBase, baseMenor, baseMayor, RmenorInter(3), RmayorInter(3), 0)
                    resulta(4) = calGen.interpolar(miBase, baseMenor, baseMayor, RmenorInter(4), RmayorInter(4), 0)
                End If
                If resulta IsNot Nothing Then
                    ' In this branch AP, LWAstr and LWAab come from the interpolation, while VZU
                    ' and VS follow the user's input. resulta(1) is never read, because VS is
                    ' always recomputed.
                    If miVzu <> 0 Or miVs <> 0 Then
                        If miVzu = 0 Then
                            lineaMod("VZU") = calGen.VVarea(lineaMod("B") * lineaMod("H"), miVs,
                                                            0)
                        Else
                            lineaMod("VZU") = miVzu
                        End If
                        If miVs = 0 Then
                            lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"), miVzu, 1)
                        Else
                            lineaMod("VS") = miVs
                        End If
                        lineaMod("AP") = resulta(2)
                        lineaMod("LWAstr") = resulta(3)
                        lineaMod("LWAab") = resulta(4)
                    ElseIf miLwa <> 0 Then
                        lineaMod("LWAstr") = miLwa
                        ' The user's Lwa is kept as LWAstr, and the interpolated VZU drives VS.
                        lineaMod("VZU") = resulta(0)
                        lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"),
                                                        lineaMod("VZU"), 1)
                        lineaMod("AP") = resulta(2)
                        lineaMod("LWAab") = resulta(4)
                    ElseIf miAP <> 0 Then
                        lineaMod("AP") = miAP
                        lineaMod("VZU") = resulta(0)
                        lineaMod("VS") = calGen.VVarea(lineaMod("B") * lineaMod("H"),
                                                        lineaMod("VZU"), 1)
                        lineaMod("LWAstr") = resulta(3)
                        lineaMod("LWAab") = resulta(4)
                    End If
                    'OJO, si introducimos datos en Vel. Salida se "disparan" muchos problemas.
                    If lineaMod("LWAstr") < 10 Then lineaMod("LWAstr") = 10
                    FrLwa(lineaMod)
                End If
            End If
            ' The threshold 10 is checked on every computed row, before validation.
            If lineaMod("VS") > 10 Then miVsOut = True
            ' Only rows that pass validation get a code and text, are counted and are added to
            ' both outputs.
            If lineaValida(lineaMod) Then
                lineaMod("CODIGO") = creaCodigo(lineaMod)
                lineaMod("TEXTO") = sacaTexto(lineaMod)
                ' DC_TEXTO is filled only for ASG rows; other rows keep the empty string from
                ' nuevalinea.
                If lineaMod("ASG") = "ASG" Then lineaMod("DC_TEXTO") = sacaTextoDC(lineaMod)
                dtModelos.Rows.Add(lineaMod)
                miConteo += 1
                ' Runs after the row is added, so a failure in RowToObject leaves the row in
                ' dtModelos but not in listBKAEN.
                RowToObject(lineaMod)
            End If

        End Sub
        ''' <summary>
        ''' Also changes the row: LWAstr and LWAab are raised to at least 10 before the limits are
        ''' checked. A value of zero in VZU, VS or AP skips its check, but LWAab 0 becomes 10 and is
        ''' checked. For example, VS 16 against limVs {0.5, 15} rejects the row.
        ''' </summary>
        Private Function lineaValida(linACT As DataRow) As Boolean
            lineaValida = False
            'Miramos si tiene todos los valores que buscamos
            Try
                If (Not revisaLineaNumeros(linACT)) Then 'AND cualquier otra restricción que veamos
                    lineaValida = False
                Else
                    If linACT("LWAstr") < 10 Then linACT("LWAstr") = 10
                    If linACT("LWAab") < 10 Then linACT("LWAab") = 10
                    If Not todos Then 'NOS INTERESA EN EL DATASOURCE PERO OJO NO CALCULA EL FILTRO
                        If linACT("VZU") <> 0 Then
                            If Not limites(linACT("VZU"), limVzu) Then
                                lineaValida = False
                                Exit Function
                            End If
                        End If
                        If linACT("VS") <> 0 Then
                            If Not limites(linACT("VS"), limVs) Then
                                lineaValida = False
                                Exit Function
                            End If
                        End If
                        If linACT("AP") <> 0 Then
                            If Not limites(linACT("AP"), limAP) Then
                                lineaValida = False
                                Exit Function
                            End If
                        End If
                        If linACT("LWAstr") <> 0 Then
                            If Not limites(linACT("LWAstr"), limLwa) Then
                                lineaValida = False
                                Exit Function
                            End If
                        End If

                        If linACT("LWAab") <> 0 Then
                            If Not limites(linACT("LWAab"), limLwa) Then
                                lineaValida = False
                                Exit Function
                            End If
                        End If
                    End If
                    lineaValida = True
                End If
            Catch x As Exception
                lineaValida = False
            End Try
        End Function
        ''' <summary>
        ''' CInt throws on DBNull, on text that is not numeric and on values outside the Integer
        ''' range; the Catch turns each of these into False. Otherwise the result of the IsNumeric
        ''' extension decides.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            revisaLineaNumeros = False
            Try
                If Not CInt(linACT("VZU")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT("VS")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT("AP")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT("LWAstr")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT("LWAab")).IsNumeric Then
                    Return False
                End If
                Return True
            Catch x As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Math.Log is the natural logarithm; the Double result is converted to Integer on return.
        ''' </summary>
        Private Function LWAvzuBKAEN(Vzu As Double, Coe1 As Double, Coe2 As Double, Coe7 As Double) As Integer
            Return Math.Round(((Coe2 * Math.Log(Vzu)) + Coe1) * Coe7)
        End Function
        Private Function VZUlwaBKAEN(Lwa As Double, Coe1 As Double, Coe2 As Double, Coe7 As Double) As Integer

            Return Math.Round(Math.Exp((((Lwa / Coe7) - Coe1) / Coe2)))
        End Function
        Private Function APTvzuBKAEN(Vzu As Double, Coe5 As Double, Coe6 As Double, Coe8 As Double) As Integer
            Return Math.Round(Coe5 * Math.Pow(Vzu, Coe6) * Coe8)

        End Function
        Private Function VZUaptBKAEN(Apt As Double, Coe5 As Double, Coe6 As Double, Coe8 As Double) As Integer
            ' Raising to 1/COE6 undoes the power COE6 used in APTvzuBKAEN.
            Return Math.Round((Apt / (Coe5 * Coe8)) ^ (1 / Coe6))
        End Function
        ''' <summary>
        ''' Computes the five values at each of the two neighbouring coefficient rows from the same
        ''' user input. Each value is then interpolated at valor between the two rows' B (tipo 0) or
        ''' H (any other tipo). Returns {VZU, VS, AP, LWA, LWAab}.
        ''' </summary>
        Private Function interBKAEN(ByRef liMin As DataRow, liMax As DataRow, tipo As Integer, valor As Integer) As Double()
            Dim miVzuMin, miVzuMax As Integer
            Dim miVsMin, miVsMax As Double
            Dim miAtpMin, miAtpMax As Integer
            Dim miLwaMin As Integer
            Dim miLwaMac As Integer
            Dim baseMen, baseMay, xValor As Integer

            ' Averages the two rows' COE9 and rounds down: 5 and 8 give Floor(6.5) = 6.
            Dim Macin As Integer = Math.Floor((liMin("COE9") + liMax("COE9")) / 2)

            ' Follows the same priority as unaBK: VZU or VS, then Lwa, then AP.
            If miVzu <> 0 Or miVs <> 0 Then
                If miVzu = 0 Then
                    miVzuMin = calGen.VVarea(liMin("B") * liMin("H"), miVs,
                                                    0)
                Else
                    miVzuMin = miVzu
                End If
                If miVs = 0 Then
                    miVsMin = calGen.VVarea(liMin("B") * liMin("H"), miVzu, 1)
                Else
                    miVsMin = miVs
                End If

                ' Lower-case column names such as "coe5" match the COE columns, because DataRow
                ' lookup by name ignores case.
                miAtpMin = APTvzuBKAEN(miVzuMin, liMin("coe5"), liMin("coe6"), liMin("coe8"))

                miLwaMin = LWAvzuBKAEN(miVzuMin, liMin("coe1"),
                                                    liMin("coe2"), liMin("coe7"))
            Else
                ' The Min locals are still 0 at this point, so these extra conditions only let the
                ' user's input decide the path.
                If miLwa <> 0 And miAtpMin = 0 And miVzuMin = 0 And miVsMin = 0 Then
                    miLwaMin = miLwa
                    miVzuMin = VZUlwaBKAEN(miLwaMin, liMin("coe1"), liMin("coe2"), liMin("coe7"))

                    miVsMin = calGen.VVarea(liMin("B") * liMin("H"), miVzuMin, 1)
                    miAtpMin = APTvzuBKAEN(miVzuMin, liMin("coe5"), liMin("coe6"), liMin("coe8"))
                Else
                    If miAP <> 0 And miLwaMin = 0 And miVzuMin = 0 And miVsMin = 0 Then
                        miAtpMin = miAP
                        miVzuMin = VZUaptBKAEN(miAtpMin, liMin("coe5"), liMin("coe6"), liMin("coe8"))

                        miVsMin = calGen.VVarea(liMin("B") * liMin("H"), miVzuMin, 1)
                        miLwaMin = LWAvzuBKAEN(miVzuMin, liMin("coe1"), liMin("coe2"), liMin("coe7"))

                    End If
                End If
            End If
            ' Repeats the calculation for the upper neighbour, using its own area and
            ' coefficients.
            If miVzu <> 0 Or miVs <> 0 Then
                If miVzu = 0 Then
                    miVzuMax = calGen.VVarea(liMax("B") * liMax("H"), miVs,
                                                        0)
                Else
                    miVzuMax = miVzu
                End If
                If miVs = 0 Then
                    miVsMax = calGen.VVarea(liMax("B") * liMax("H"), miVzu, 1)
                Else
                    miVsMax = miVs
                End If
                miAtpMax = APTvzuBKAEN(miVzuMax, liMax("coe5"), liMax("coe6"), liMax("coe8"))
                miLwaMac = LWAvzuBKAEN(miVzuMax, liMax("coe1"),
                                                    liMax("coe2"), liMax("coe7"))
            Else
                If miLwa <> 0 And miAtpMax = 0 And miVzuMax = 0 And miVsMax = 0 Then
                    miLwaMac = miLwa
                    miVzuMax = VZUlwaBKAEN(miLwaMac, liMax("coe1"), liMax("coe2"), liMax("coe7"))

                    miVsMax = calGen.VVarea(liMax("B") * liMax("H"), miVzuMax, 1)
                    miAtpMax = APTvzuBKAEN(miVzuMax, liMax("coe5"), liMax("coe6"), liMax("coe8"))
                Else
                    If miAP <> 0 And miLwaMac = 0 And miVzuMax = 0 And miVsMax = 0 Then
                        miAtpMax = miAP
                        miVzuMax = VZUaptBKAEN(miAtpMax, liMax("coe5"), liMax("coe6"), liMax("coe8"))

                        miVsMax = calGen.VVarea(liMax("B") * liMax("H"), miVzuMax, 1)
                        miLwaMac = LWAvzuBKAEN(miVzuMax, liMax("coe1"), liMax("coe2"), liMax("coe7"))
                    End If
                End If
            End If
            xValor = valor
            ' tipo selects the axis: 0 places valor between the two bases, any other value between
            ' the two heights.
            If tipo = 0 Then
                baseMen = liMin("B")
                baseMay = liMax("B")
            Else
                baseMen = liMin("H")
                baseMay = liMax("H")
            End If
            Dim VZU As Integer = calGen.interpolar(xValor, baseMen, baseMay, miVzuMin, miVzuMax, 0)
            ' VS is rounded to one decimal; the other values are converted to Integer as they are
            ' assigned.
            Dim VS As Double = Math.Round(calGen.interpolar(xValor, baseMen, baseMay, miVsMin, miVsMax, 1), 1)
            Dim ATP As Integer = calGen.interpolar(xValor, baseMen, baseMay, miAtpMin, miAtpMax, 0)
            Dim LWA As Integer = calGen.interpolar(xValor, baseMen, baseMay, miLwaMin, miLwaMac, 0)
            ' Adds the averaged COE9 to the interpolated LWA: LWA 40 with Macin 6 gives LWAab 46.
            Dim LWAab As Integer = Convert.ToInt32(Math.Round(New Decimal(LWA + Macin), 0))
            Return {VZU, VS, ATP, LWA, LWAab}
        End Function
        ''' <summary>
        ''' Unlike buscaCoeBK, this accepts several matches and returns the first. It returns
        ''' Nothing when none match.
        ''' </summary>
        Private Function sacaNormalBKAEN(b As Integer, h As Integer) As DataRow
            'Para buscar el normal buscamos que sea ASG
            Dim filtro As String = String.Format("B ={0} AND H ={1} AND ASG ='{2}'", b, h,
                                                 If(miASG = "SI", "SI", "NO"))
            Dim lineaCoe As DataRow() = Coef.Tables(1).Select(filtro)
            If lineaCoe.Length > 0 Then
                Return lineaCoe(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Adds each band offset of the row's model to LWAstr and to LWAab, rounds, and raises any
        ''' result below 10 to 10. For example, LWAstr 40 with offset -26.4 gives 14, while LWAstr
        ''' 30 gives 4 and is stored as 10.
        ''' </summary>
        Private Sub FrLwa(ByRef miLin As DataRow)
            ' List.Find returns a default Frs when no model matches, so every offset is 0 and each
            ' band equals its base value.
            Dim fr As Frs = showFrs(miLin("MODELO"))
            Dim lwafr As Integer
            Dim lwafr2 As Integer
            Dim lwafr3 As Integer
            Dim lwafr4 As Integer
            Dim lwafr5 As Integer
            Dim lwafr6 As Integer
            Dim lwafr7 As Integer
            Dim lwafr8 As Integer
            'Para Estruendo
            lwafr = Math.Round((miLin("LWAstr") + fr.F63), 0)
            lwafr2 = Math.Round(miLin("LWAstr") + fr.F125, 0)
            lwafr3 = Math.Round((miLin("LWAstr") + fr.F250), 0)
            lwafr4 = Math.Round((miLin("LWAstr") + fr.F500), 0)
            lwafr5 = Math.Round((miLin("LWAstr") + fr.F1000), 0)
            lwafr6 = Math.Round((miLin("LWAstr") + fr.F2000), 0)
            lwafr7 = Math.Round((miLin("LWAstr") + fr.F4000), 0)
            lwafr8 = Math.Round((miLin("LWAstr") + fr.F8000), 0)

            miLin("f63str") = If(lwafr < 10, 10, lwafr)
            miLin("f125str") = If(lwafr2 < 10, 10, lwafr2)
            miLin("f250str") = If(lwafr3 < 10, 10, lwafr3)
            miLin("f500str") = If(lwafr4 < 10, 10, lwafr4)
            miLin("f1000str") = If(lwafr5 < 10, 10, lwafr5)
            miLin("f2000str") = If(lwafr6 < 10, 10, lwafr6)
            miLin("f4000str") = If(lwafr7 < 10, 10, lwafr7)
            miLin("f8000str") = If(lwafr8 < 10, 10, lwafr8)

            lwafr = Math.Round((miLin("LWAab") + fr.F63), 0)
            lwafr2 = Math.Round(miLin("LWAab") + fr.F125, 0)
            lwafr3 = Math.Round((miLin("LWAab") + fr.F250), 0)
            lwafr4 = Math.Round((miLin("LWAab") + fr.F500), 0)
            lwafr5 = Math.Round((miLin("LWAab") + fr.F1000), 0)
            lwafr6 = Math.Round((miLin("LWAab") + fr.F2000), 0)
            lwafr7 = Math.Round((miLin("LWAab") + fr.F4000), 0)
            lwafr8 = Math.Round((miLin("LWAab") + fr.F8000), 0)

            miLin("f63ab") = If(lwafr < 10, 10, lwafr)
            miLin("f125ab") = If(lwafr2 < 10, 10, lwafr2)
            miLin("f250ab") = If(lwafr3 < 10, 10, lwafr3)
            miLin("f500ab") = If(lwafr4 < 10, 10, lwafr4)
            miLin("f1000ab") = If(lwafr5 < 10, 10, lwafr5)
            miLin("f2000ab") = If(lwafr6 < 10, 10, lwafr6)
            miLin("f4000ab") = If(lwafr7 < 10, 10, lwafr7)
            miLin("f8000ab") = If(lwafr8 < 10, 10, lwafr8)

        End Sub
        ''' <summary>
        ''' Eight band offsets per model, added by FrLwa to the overall values.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure

        ''' <summary>
        ''' Holds a single entry, for "BKAEN".
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Dim listFR As List(Of Frs)
            Try
                listFR = New List(Of Frs) From {
                    New Frs With {.Modelo = "BKAEN", .F63 = 4.0, .F125 = -1.5, .F250 = -2.2, .F500 = -2.2, .F1000 = -4.1, .F2000 = -8.5, .F4000 = -18.2, .F8000 = -26.4}
                }

            Catch ex As Exception

            End Try
            Return listFR
        End Function
        Private Function showFrs(model As String) As Frs
            ' Compares Modelo exactly, including letter case.
            Return listFrs.Find(Function(fr) fr.Modelo = model)
        End Function
        ''' <summary>
        ''' Entry "0" is the "no filter" choice; VzuLim uses entry 1 and the last entry as the full
        ''' range. A new array is built on every read.
        ''' </summary>
        Public ReadOnly Property Bases As String() Implements IBKAEN.Bases
            Get
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800", "900", "1000", "1100", "1200", "1300", "1400", "1500"}
            End Get
        End Property
        Public ReadOnly Property Alturas As String() Implements IBKAEN.Alturas
            Get
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800"}
            End Get
        End Property
        Public ReadOnly Property Longitudes As String() Implements IBKAEN.Longitudes
            Get
                Return New String() {"500", "375"}
            End Get
        End Property
        ''' <summary>
        ''' Estimates the possible VZU range: the smallest cross-section at VsLim(0) and the largest
        ''' at VsLim(1). baseX "&gt;" raises the minimum to base, "&lt;" lowers the maximum, and "="
        ''' fixes both when base is nonzero; any other string keeps the full range. The same rules
        ''' apply to height. Example: baseX "&lt;", base 600 and default height give
        ''' {VVarea(200*200, 0.5, 0), VVarea(600*800, 15, 0)}.
        ''' </summary>
        Public ReadOnly Property VzuLim(base As Integer, baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer() Implements IBKAEN.VzuLim
            Get
                ' These operators are strings, while the BaseX and AlturaX properties use the
                ' codes 0, 1 and 2.
                Dim Bases As Integer() = {CInt(Me.Bases(1)), CInt(Me.Bases(Me.Bases.Length - 1))}
                Select Case baseX
                    Case ">"
                        Bases(0) = base
                    Case "<"
                        Bases(1) = base
                    Case "="
                        If base <> 0 Then
                            Bases(0) = base
                            Bases(1) = base
                        End If
                End Select
                Dim Alturas As Integer() = {CInt(Me.Alturas(1)), CInt(Me.Alturas(Me.Alturas.Length - 1))}
                Select Case alturaX
                    Case ">"
                        Alturas(0) = altura
                    Case "<"
                        Alturas(1) = altura
                    Case "="
                        If altura <> 0 Then
                            Alturas(0) = altura
                            Alturas(1) = altura
                        End If
                End Select
                Return New Integer() {calGen.VVarea(Bases(0) * Alturas(0), VsLim(0), 0), calGen.VVarea(Bases(1) * Alturas(1), VsLim(1), 0)}
            End Get
        End Property
        Public ReadOnly Property VsLim As Double() Implements IBKAEN.VsLim
            Get
                ' Returns the field's own array, so writing into it changes the bounds that VzuLim
                ' uses.
                Return _VsLim
            End Get
        End Property
        Public ReadOnly Property AptLim As Integer() Implements IBKAEN.AptLim
            Get
                Return _AptLim
            End Get
        End Property
        Public ReadOnly Property LwaLim As Integer() Implements IBKAEN.LwaLim
            Get
                Return _LwaLim
            End Get
        End Property

        Private Function limites(valor As Double, valores As Double()) As Boolean
            ' Both ends are inclusive: with {10, 70}, 70 passes and 70.5 fails.
            If valor >= valores(0) And valor <= valores(1) Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Copies a stored row into an objBKAEN. The ab columns fall back to 0 on DBNull, and any
        ''' other conversion error drops the object without telling the caller.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim oBk As New objBKAEN()
                oBk.MODELO = l("MODELO")
                oBk.CODIGO = l("CODIGO")
                oBk.TEXTO = l("TEXTO")
                oBk.B = l("B")
                oBk.H = l("H")
                oBk.L = l("L")
                oBk.AREA = l("AREA")
                oBk.LIBRE = l("LIBRE")
                oBk.PESO = l("PESO")
                oBk.ASG = l("ASG")
                oBk.VS = l("VS")
                oBk.VZU = l("VZU")
                oBk.AP = l("AP")
                oBk.LWAstr = l("LWAstr")
                oBk.F63str = l("F63str")
                oBk.F125str = l("F125str")
                oBk.F250str = l("F250str")
                oBk.F500str = l("F500str")
                oBk.F1000str = l("F1000str")
                oBk.F2000str = l("F2000str")
                oBk.F4000str = l("F4000str")
                oBk.F8000str = l("F8000str")
                oBk.LWAab = If(l("LWAab") Is DBNull.Value, 0, l("LWAab"))
                oBk.F63ab = If(l("F63ab") Is DBNull.Value, 0, l("F63ab"))
                oBk.F125ab = If(l("F125ab") Is DBNull.Value, 0, l("F125ab"))
                oBk.F250ab = If(l("F250ab") Is DBNull.Value, 0, l("F250ab"))
                oBk.F500ab = If(l("F500ab") Is DBNull.Value, 0, l("F500ab"))
                oBk.F1000ab = If(l("F1000ab") Is DBNull.Value, 0, l("F1000ab"))
                oBk.F2000ab = If(l("F2000ab") Is DBNull.Value, 0, l("F2000ab"))
                oBk.F4000ab = If(l("F4000ab") Is DBNull.Value, 0, l("F4000ab"))
                oBk.F8000ab = If(l("F8000ab") Is DBNull.Value, 0, l("F8000ab"))

                oBk.MATERIAL = l("xMaterial")
                oBk.BARNIZ = l("xBarniz")
                oBk.CLAPETA = l("xClapeta")
                oBk.TEMPERATURADISPARO = l("xTemperaturadisparo")
                oBk.ACTUADORES = l("xActuador")
                oBk.ACCESORIOS = l("xAccesorio")
                oBk.MARCOADICIONAL = l("xMarcoadicional")
                oBk.MODULOCAMPO = l("xModulocampo")
                oBk.DLLVERSION = l("DLLVERSION")
                listBKAEN.Add(oBk)

            Catch x As Exception
            End Try

        End Sub
        Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
            ' Converts the row's "ASG" marker back to the coefficient table's "SI"/"NO" flag.
            Dim filtro As String = String.Format("B = {0} And H = {1} And ASG ='{2}'", l("B"), l("H"),
                                                 If(l("ASG") = "ASG", "SI", "NO"))
            Dim lineas As DataRow() = Coef.Tables(1).Select(filtro)
            ' Zero or duplicate matches both return Nothing, which sends unaBK to interpolation.
            If lineas.Length = 1 Then
                Return lineas(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Only the B segment is padded to four digits, so B 250 becomes "0250"; the other segments
        ''' are used as they stand.
        ''' </summary>
        Private Function creaCodigo(l As DataRow) As String
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                 l("xTipo"),
                                 l("xB").ToString.Trim.PadLeft(4, "0"),
                                 l("xH"),
                                 l("xL"),
                                 l("xMaterial"),
                                 l("xBarniz"),
                                 l("xClapeta"),
                                 l("xTemperaturadisparo"),
                                 l("xActuador"),
                                 l("xAccesorio"),
                                 l("xMarcoadicional"),
                                 l("xModulocampo"))
        End Function
        ''' <summary>
        ''' Each segment's code is looked up in _textos. B, H and L use a template whose [B], [H] or
        ''' [L] is replaced with the unpadded value, such as "250".
        ''' </summary>
        Private Function sacaTexto(l As DataRow) As String
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}",
                             busTexto("TIPO", l("xTipo")),
                             busTexto("B").Replace("[B]", l("xB")),
                             busTexto("H").Replace("[H]", l("xH")),
                             busTexto("L").Replace("[L]", l("xL")),
                             busTexto("MATERIAL", l("xMaterial")),
                             busTexto("BARNIZ", l("xBarniz")),
                             busTexto("CLAPETA", l("xClapeta")),
                             busTexto("TEMPERATURADISPARO", l("xTemperaturadisparo")),
                             busTexto("ACTUADOR", l("xActuador")),
                             busTexto("ACCESORIO", l("xAccesorio")),
                             busTexto("MARCOADICIONAL", l("xMarcoadicional")),
                             busTexto("MODULOCAMPO", l("xModulocampo")))
        End Function
        ''' <summary>
        ''' The same DC_ASG text is used for every ASG row; the row itself is not read.
        ''' </summary>
        Private Function sacaTextoDC(l As DataRow) As String
            Return String.Format("{0}", busTexto("DC_ASG"))
        End Function
        Public Function descripcion(codigo As String) As String Implements IBKAEN.descripcion
            ' Takes any code with at least 12 dash segments. For a code built by creaCodigo, the B
            ' segment arrives padded, for example "0250".
            Dim mySerie As String() = codigo.Split("-")
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                             busTexto("TIPO", mySerie(0)),
                             busTexto("B").Replace("[B]", mySerie(1)),
                             busTexto("H").Replace("[H]", mySerie(2)),
                             busTexto("L").Replace("[L]", mySerie(3)),
                             busTexto("MATERIAL", mySerie(4)),
                             busTexto("BARNIZ", mySerie(5)),
                             busTexto("CLAPETA", mySerie(6)),
                             busTexto("TEMPERATURADISPARO", mySerie(7)),
                             busTexto("ACTUADOR", mySerie(8)),
                             busTexto("ACCESORIO", mySerie(9)),
                             busTexto("MARCOADICIONAL", mySerie(10)),
                             busTexto("MODULOCAMPO", mySerie(11)))
        End Function
        ''' <summary>
        ''' The default opc "-" selects the template entries used for B, H, L and DC_ASG. Anything
        ''' but exactly one match returns Nothing, which String.Format prints as empty text.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "-") As String
            Dim linDt As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If linDt.Length = 1 Then
                Return linDt(0)("texto")
            Else
                Return Nothing
            End If
        End Function

    End Class
End Namespace
