' Sizes catalogue entries of one model for a requested operating point and keeps only the sizes
' that pass velocity and noise checks. Callers set the inputs through the write-only properties
' and then call Iniciame, which fills the size pattern dtPatron from the catalogue. llenaModelos
' then walks that pattern, calling UnaVRAPPS for a single point or UnaVRAPPSbis when a second,
' lower point is set. Noise spectra come from BuscaRuido, which uses an exact noise-table match or
' interpolates on a log scale over the neighbouring VZU and AP entries. Accepted rows go both to
' dtModelos and, as objVRAPPS objects, to _listVRAPPS. miConteo and RegulaOut describe the run
' until the next Iniciame.
Imports ZenvaLio.Reguladores.kLP.Models.Domain
Imports ZenvaLio.Reguladores.kLP.Services

Namespace Reguladores
    ''' <summary>
    ''' Holds all selection inputs and results in private fields, so one instance serves one
    ''' selection at a time. Results stay readable through getModelos, GetVRAPPS, Contador and
    ''' RegulaOut until Iniciame clears them.
    ''' </summary>
    Public Class ClsVRAPPS
        Implements IVRAPPS
        ''' <summary>
        ''' Supplies VVarea, interpolar, xOper and the band-flooring routines that the sizing steps
        ''' call.
        ''' </summary>
        Protected calGen As New ZenvaLio.calculo.clsGeneral
        ''' <summary>
        ''' Read in the constructor and in Idioma: sacaModelos gives the catalogue, sacaRuidos the
        ''' noise spectra and sacaTextos the display texts for a language.
        ''' </summary>
        Protected SLdata As New ZenvaLio.datos.clsDatosVRAPPS
        ''' <summary>
        ''' Gives the kLPst value that is subtracted from LWAst (and LWAst_bis) to get LPst (and
        ''' LPst_bis).
        ''' </summary>
        Protected _klp As IkLPService
        ''' <summary>
        ''' Candidate sizes (MODELO, NW, AREA) for the current Modelo and NW filter; refilled by
        ''' each Iniciame and read by llenaModelos.
        ''' </summary>
        Private dtPatron As DataTable
        ''' <summary>
        ''' Result table whose schema creaModelos builds once; only rows that pass every check in
        ''' UnaVRAPPS or UnaVRAPPSbis are added to it.
        ''' </summary>
        Private dtModelos As DataTable
        ''' <summary>
        ''' Display texts of the current language, searched by var and opc in bTexto.
        ''' </summary>
        Private _textos As DataTable = New DataTable
        ''' <summary>
        ''' Only Tables(1) of this DataSet and of ruido is queried in this class.
        ''' </summary>
        Private reguladores As DataSet = New DataSet
        Private ruido As DataSet = New DataSet
        ''' <summary>
        ''' Rows accepted since the last Iniciame, exposed as Contador and kept in step with
        ''' dtModelos and _listVRAPPS.
        ''' </summary>
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set to True when any accepted row's rTPmax is below the motor's AjusteMin, and stays
        ''' True until Iniciame resets it.
        ''' </summary>
        Private _miRegula As Boolean = False
        Private miModelo As String
        Private miMotor As String = ""
        Private miMotorTexto As String = ""
        Private miModo As String
        Private miConexion As String
        Private miCompuerta As String
        ''' <summary>
        ''' A value of 0 removes the NW condition from the llenaPatron filter; otherwise miNWX picks
        ''' the comparison operator through calGen.xOper.
        ''' </summary>
        Private miNW As Integer
        Private miNWX As Integer
        ''' <summary>
        ''' miVzu and miVs are the upper, or only, operating point. A non-zero miVzuBis or miVsBis
        ''' switches llenaModelos to the two-point path, with the bis values as the lower point.
        ''' </summary>
        Private miVzu As Integer
        Private miVzuBis As Integer
        Private miVs As Double
        Private miVsBis As Double
        ''' <summary>
        ''' Written to every result row and matched against the AP column of the noise table.
        ''' </summary>
        Private miAP As Double
        ''' <summary>
        ''' Upper limits for the AB and ST LWA values taken from the noise table; a size that
        ''' exceeds either is dropped.
        ''' </summary>
        Private miLwaAB As Double
        Private miLwaST As Double
        ''' <summary>
        ''' Lower (index 0) and upper (index 1) VK limits, {2, 12} unless limitesVS replaces them.
        ''' VZUmin and VZUmax of each size are also derived from them, so a replacement array needs
        ''' at least two elements in that order.
        ''' </summary>
        Private limVs As Integer() = {2, 12}

        ''' <summary>
        ''' Object copies of the accepted rows, appended by RowToObject in the same order as the
        ''' dtModelos rows.
        ''' </summary>
        Private _listVRAPPS As List(Of objVRAPPS)

        ''' <summary>
        ''' Supported language codes; _lengua starts at the first entry, DE, and Idioma falls back
        ''' to it for any code not listed.
        ''' </summary>
        Protected lengList As List(Of String) = New List(Of String) From {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}
        Private _lengua As String = lengList.First

        Protected psMin As Boolean = False

        ''' <summary>
        ''' Loads the catalogue, noise and text data once, then builds the empty schemas of dtPatron
        ''' and dtModelos. No size is selected until Iniciame and llenaModelos run.
        ''' </summary>
        Sub New()

            _klp = New kLPService()

            _listVRAPPS = New List(Of objVRAPPS)
            dtModelos = New DataTable

            dtPatron = New DataTable
            reguladores = SLdata.sacaModelos
            ruido = SLdata.sacaRuidos
            ' If the default language yields no text rows, the English texts are loaded instead.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            ' creaPatron and creaModelos only add columns, so they must run exactly once; adding a
            ' column name a second time to the same table throws.
            creaPatron()
            creaModelos()

        End Sub

        ''' <summary>
        ''' Only codes in lengList are accepted; any other value, Nothing included, selects DE.
        ''' Example: "XX" sets _lengua to "DE". Texts reload at once, with the same fallback to EN,
        ''' and apply to every later descripcion call.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements IVRAPPS.Idioma
            Set(value As String)
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        ''' <summary>
        ''' Returns psMin as it stands; it starts as False.
        ''' </summary>
        Public ReadOnly Property PresionMinima As Boolean Implements IVRAPPS.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVRAPPS.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements IVRAPPS.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVRAPPS.Total
            Get
                Return miTotal
            End Get
        End Property

        ''' <summary>
        ''' Inserted between quotes into the llenaPatron filter, so it takes effect at the next
        ''' Iniciame.
        ''' </summary>
        Public WriteOnly Property Modelo As String Implements IVRAPPS.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property

        Protected _Motores As List(Of Motor)
        ''' <summary>
        ''' Looked up by motor code in Nuevalinea, in the rTPmax check and in descripcion.
        ''' MotoresNew exposes this same instance.
        ''' </summary>
        Protected _MotoresService As IMotoresVRAPPS = New MotoresVRAPPS

        Public ReadOnly Property MotoresNew As MotoresVRAPPS Implements IVRAPPS.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property

        ''' <summary>
        ''' Must be set before llenaModelos, because Nuevalinea reads the motor's AjusteMin for
        ''' every candidate row and creaCodigo writes this code into CODIGO.
        ''' </summary>
        Public WriteOnly Property Motor As String Implements IVRAPPS.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property

        ''' <summary>
        ''' Copied unchanged into the MOTORTEXTO column of each new row. descripcion takes its motor
        ''' text from the service instead.
        ''' </summary>
        Public WriteOnly Property MotorTexto As String Implements IVRAPPS.MotorTexto
            Set(value As String)
                miMotorTexto = value
            End Set
        End Property

        ''' <summary>
        ''' Modo, Conexion and Compuerta are copied into each new row by Nuevalinea and become parts
        ''' 4, 7 and 8 of CODIGO.
        ''' </summary>
        Public WriteOnly Property Modo As String Implements IVRAPPS.Modo
            Set(value As String)
                miModo = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IVRAPPS.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property

        Public WriteOnly Property Compuerta As String Implements IVRAPPS.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property

        ''' <summary>
        ''' Passed to calGen.xOper to choose the NW comparison in llenaPatron; it is read only when
        ''' NW is non-zero.
        ''' </summary>
        Public WriteOnly Property NWX As Integer Implements IVRAPPS.NWX
            Set(value As Integer)
                miNWX = value
            End Set
        End Property

        Public WriteOnly Property NW As Integer Implements IVRAPPS.NW
            Set(value As Integer)
                miNW = value
            End Set
        End Property

        ''' <summary>
        ''' Works together with VS. A non-zero VZU is used as given and VK is derived from it; when
        ''' VZU is 0, VZU is derived from VS instead.
        ''' </summary>
        Public WriteOnly Property VZU As Integer Implements IVRAPPS.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property

        ''' <summary>
        ''' A non-zero VZUbis or VSbis turns on the two-point path in llenaModelos, with this value
        ''' as the lower point.
        ''' </summary>
        Public WriteOnly Property VZUbis As Integer Implements IVRAPPS.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property

        Public WriteOnly Property VS As Double Implements IVRAPPS.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property

        Public WriteOnly Property VSbis As Double Implements IVRAPPS.VSbis
            Set(value As Double)
                miVsBis = value
            End Set
        End Property

        ''' <summary>
        ''' Replaces the array reference itself; element 0 is the lower and element 1 the upper VK
        ''' limit.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IVRAPPS.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property

        ''' <summary>
        ''' Nuevalinea writes this value to each new row, and BuscaRuido reads it back as an Integer
        ''' to match or interpolate the noise AP.
        ''' </summary>
        Public WriteOnly Property AP As Double Implements IVRAPPS.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property

        ''' <summary>
        ''' Compared with the tabulated LWAab, and with LWAab_bis on the two-point path, before the
        ''' floor of 15 is applied.
        ''' </summary>
        Public WriteOnly Property LwaAB As Double Implements IVRAPPS.LwaAB
            Set(value As Double)
                miLwaAB = value
            End Set
        End Property

        ''' <summary>
        ''' Compared with the tabulated LWAst, and with LWAst_bis on the two-point path, before the
        ''' floor of 15 is applied.
        ''' </summary>
        Public WriteOnly Property LwaST As Double Implements IVRAPPS.LwaST
            Set(value As Double)
                miLwaST = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the live table rather than a copy; the next Iniciame empties it.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVRAPPS.getModelos
            Return dtModelos
        End Function

        ''' <summary>
        ''' The same list instance that Iniciame clears, so a caller holding it sees it emptied.
        ''' </summary>
        Public ReadOnly Property GetVRAPPS As List(Of objVRAPPS) Implements IVRAPPS.GetVRAPPS
            Get
                Return _listVRAPPS
            End Get
        End Property

        ''' <summary>
        ''' True when at least one accepted row of the current run has rTPmax below its motor's
        ''' minimum setting.
        ''' </summary>
        Public ReadOnly Property RegulaOut As Boolean Implements IVRAPPS.RegulaOut
            Get
                Return _miRegula
            End Get
        End Property

        ''' <summary>
        ''' Fills dtPatron afresh with the sizes matching Modelo, NW and NWX, clears the results and
        ''' restarts the accepted-row count. Set those properties, and Motor, before calling.
        ''' </summary>
        Public Sub Iniciame() Implements IVRAPPS.Iniciame
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVRAPPS.Clear()
            ' The flag is reset together with the results, so RegulaOut refers only to the run
            ' that follows.
            _miRegula = False
            ' dtPatron must be refilled before llenaModelos runs; miConteo is zeroed afterwards,
            ' so it counts only the rows llenaModelos accepts.
            llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The three columns mirror the catalogue fields used later: MODELO and NW are copied to
        ''' each result row, and AREA drives the VZU/VK conversion.
        ''' </summary>
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' Builds a DataTable.Select filter from miModelo and, when miNW is non-zero, adds an NW
        ''' comparison whose operator text comes from calGen.xOper(miNWX, False). Example: miModelo
        ''' "VRAPPS" with miNW 0 gives "MODELO = 'VRAPPS'", which keeps every size of that model.
        ''' </summary>
        Private Sub llenaPatron()
            Dim Consulta As String = String.Format("MODELO = '{0}'", miModelo)
            If miNW <> 0 Then
                Consulta &= String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            End If
            For Each row As DataRow In reguladores.Tables(1).Select(Consulta)
                ' ImportRow matches values by column name, so only MODELO, NW and AREA of each
                ' catalogue row reach dtPatron.
                dtPatron.ImportRow(row)
            Next
        End Sub

        ''' <summary>
        ''' Call after Iniciame; each pattern row produces at most one result row. Example: VZUbis 0
        ''' and VSbis 0 call UnaVRAPPS(row, VZU, VS), while VZUbis 200 calls UnaVRAPPSbis(row, 200,
        ''' VZU, VSbis, VS).
        ''' </summary>
        Public Sub llenaModelos() Implements IVRAPPS.llenaModelos
            For Each lPat As DataRow In dtPatron.Rows
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    UnaVRAPPSbis(lPat, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    UnaVRAPPS(lPat, miVzu, miVs)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Sizes one pattern row at a single point. The row is built detached by Nuevalinea and is
        ''' kept only if it passes these checks in order: VZU within VZUmin..VZUmax, VK within
        ''' limVs, ST and AB noise rows found, LWAst at most LwaST and LWAab at most LwaAB. A row
        ''' that fails any check is discarded and changes nothing.
        ''' </summary>
        Private Sub UnaVRAPPS(lPat As DataRow, esteVzu As Integer, esteVs As Double)
            Dim linea As DataRow = Nuevalinea(dtModelos)
            linea("MODELO") = lPat("MODELO")
            linea("NW") = lPat("NW")
            linea("AP") = miAP
            ' The catalogue AREA is replaced by 0.00848 when NW is 110 and either VZU lies between
            ' 1 and 60 or VS equals 1. The condition reads the fields miVzu and miVs directly; And
            ' binds tighter than Or here.
            linea("AREA") = If(linea("NW") = "110" And (miVzu > 0 And miVzu < 61 Or miVs = 1), 0.00848, CDbl(lPat("AREA")))
            ' The given value of VZU or VK is kept and the other is derived from AREA, scaled by
            ' 1,000,000, through calGen.VVarea. Its last argument picks the direction: 0 gives a
            ' VZU from a VK value, 1 gives a VK from a VZU value.
            If esteVzu = 0 Then
                linea("VZU") = calGen.VVarea(linea("AREA") * 1000000, esteVs, 0)
            Else
                linea("VZU") = esteVzu
            End If
            If esteVs = 0 Then
                linea("VK") = calGen.VVarea(linea("AREA") * 1000000, esteVzu, 1)
            Else
                linea("VK") = esteVs
            End If
            ' VZUmin and VZUmax are the VZU values that match the lower and upper VK limits for
            ' this AREA, so the VZU check and the VK check test the same limits in both units.
            linea("VZUmin") = calGen.VVarea(linea("AREA") * 1000000, limVs(0), 0)
            linea("VZUmax") = calGen.VVarea(linea("AREA") * 1000000, limVs(1), 0)
            If linea("VZU") >= linea("VZUmin") And linea("VZU") <= linea("VZUmax") Then
                If linea("VK") >= limVs(0) And linea("VK") <= limVs(1) Then
                    ' BuscaRuido needs MODELO, NW, VZU and AP already set on linea. The AB lookup
                    ' runs only after the ST lookup succeeds.
                    Dim STR As DataRow = BuscaRuido(linea, "ST")
                    If Not STR Is Nothing Then
                        Dim AB As DataRow = BuscaRuido(linea, "AB")
                        If Not AB Is Nothing Then
                            linea("F63str") = STR("f63")
                            linea("F125str") = STR("f125")
                            linea("F250str") = STR("f250")
                            linea("F500str") = STR("f500")
                            linea("F1000str") = STR("f1000")
                            linea("F2000str") = STR("f2000")
                            linea("F4000str") = STR("f4000")
                            linea("F8000str") = STR("f8000")
                            linea("LWAst") = STR("LWA")
                            ' The limit is checked on the tabulated value before the floor of 15
                            ' below, so a value under 15 passes and is then raised.
                            If linea("LWAst") <= miLwaST Then
                                linea("F63ab") = AB("f63")
                                linea("F125ab") = AB("f125")
                                linea("F250ab") = AB("f250")
                                linea("F500ab") = AB("f500")
                                linea("F1000ab") = AB("f1000")
                                linea("F2000ab") = AB("f2000")
                                linea("F4000ab") = AB("f4000")
                                linea("F8000ab") = AB("f8000")
                                linea("LWAab") = AB("LWA")
                                If linea("LWAab") <= miLwaAB Then
                                    ' Bands and LWA totals are raised to at least 15 only after
                                    ' both limits pass, and LP values come from the raised LWA
                                    ' values. Example: LWAst 12 becomes 15; with a kLPst of 4,
                                    ' LPst is 11 and is raised to 15. LWAab 30 gives LPab 22.
                                    calGen.fijaSTR(linea, 15)
                                    linea("LWAst") = If(linea("LWAst") < 15, 15, linea("LWAst"))
                                    calGen.fijaAB(linea, 15)
                                    linea("LWAab") = If(linea("LWAab") < 15, 15, linea("LWAab"))
                                    linea("LPst") = linea("LWAst") - _klp.kLPst(linea("NW"), CInt(linea("VK")))
                                    linea("LPab") = linea("LWAab") - 8
                                    linea("LPst") = If(linea("LPst") < 15, 15, linea("LPst"))
                                    linea("LPab") = If(linea("LPab") < 15, 15, linea("LPab"))
                                    ' regulacion has to run before the rTPmax check and before
                                    ' creaCodigo, which embeds rVZUmin and rVZUmax.
                                    regulacion(linea)
                                    ' One row below the motor minimum sets RegulaOut for the whole
                                    ' run, and that row is still accepted.
                                    If linea("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                                    linea("CODIGO") = creaCodigo(linea)
                                    ' descripcion uses the texts of the current language; if it
                                    ' fails, TEXTO is empty and the row is still kept.
                                    linea("TEXTO") = descripcion(linea("CODIGO"), True)
                                    ' If RowToObject fails, it passes the error on before dtModelos
                                    ' receives the row.
                                    RowToObject(linea)
                                    ' The row is added right after its object copy, so dtModelos,
                                    ' _listVRAPPS and miConteo stay aligned.
                                    dtModelos.Rows.Add(linea)
                                    miConteo += 1
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Two-point variant. The min* parameters describe the lower point, stored in the _bis
        ''' columns, and max* the upper point, stored in VZU and VK. It needs four noise rows, ST
        ''' and AB at each point, and every LWA value must stay within its limit. The first missing
        ''' row or exceeded limit exits with nothing added.
        ''' </summary>
        Private Sub UnaVRAPPSbis(lPat As DataRow, minVzu As Integer, maxVzu As Integer, minVs As Double, maxVs As Double)
            Dim linea As DataRow = Nuevalinea(dtModelos)
            linea("MODELO") = lPat("MODELO")
            linea("NW") = lPat("NW")
            linea("AP") = miAP
            ' Same AREA override as the single-point path, also reading miVzu and miVs, which here
            ' hold the upper point.
            linea("AREA") = If(linea("NW") = "110" And (miVzu > 0 And miVzu < 61 Or miVs = 1), 0.00848, CDbl(lPat("AREA")))
            If minVzu = 0 Then
                linea("VZU_BIS") = calGen.VVarea(linea("AREA") * 1000000, minVs, 0)
            Else
                linea("VZU_BIS") = minVzu
            End If
            If maxVzu = 0 Then
                linea("VZU") = calGen.VVarea(linea("AREA") * 1000000, maxVs, 0)
            Else
                linea("VZU") = maxVzu
            End If
            If minVs = 0 Then
                linea("VK_BIS") = calGen.VVarea(linea("AREA") * 1000000, minVzu, 1)
            Else
                linea("VK_BIS") = minVs
            End If
            If maxVs = 0 Then
                linea("VK") = calGen.VVarea(linea("AREA") * 1000000, maxVzu, 1)
            Else
                linea("VK") = maxVs
            End If
            linea("VZUmin") = calGen.VVarea(linea("AREA") * 1000000, limVs(0), 0)
            linea("VZUmax") = calGen.VVarea(linea("AREA") * 1000000, limVs(1), 0)
            ' Only the lower point is tested against the lower limits and only the upper point
            ' against the upper ones. Example: VZUmin 100, VZUmax 800, VZU_BIS 150 and VZU 600
            ' pass, but VZU_BIS 90 fails even though VZU is in range.
            If linea("VZU_BIS") >= linea("VZUmin") And linea("VZU") <= linea("VZUmax") Then
                If linea("VK_BIS") >= limVs(0) And linea("VK") <= limVs(1) Then
                    Dim STR As DataRow = BuscaRuido(linea, "ST")
                    If STR Is Nothing Then Exit Sub
                    Dim AB As DataRow = BuscaRuido(linea, "AB")
                    If AB Is Nothing Then Exit Sub
                    ' The bis lookups use VZU_bis in place of VZU, with the same MODELO, NW and
                    ' AP.
                    Dim STRbis As DataRow = BuscaRuido(linea, "ST", True)
                    If STRbis Is Nothing Then Exit Sub
                    Dim ABbis As DataRow = BuscaRuido(linea, "AB", True)
                    If ABbis Is Nothing Then Exit Sub

                    linea("F63str") = STR("f63")
                    linea("F125str") = STR("f125")
                    linea("F250str") = STR("f250")
                    linea("F500str") = STR("f500")
                    linea("F1000str") = STR("f1000")
                    linea("F2000str") = STR("f2000")
                    linea("F4000str") = STR("f4000")
                    linea("F8000str") = STR("f8000")
                    linea("LWAst") = STR("LWA")
                    ' Each early Exit Sub leaves linea detached, so a partly filled row never
                    ' reaches dtModelos or _listVRAPPS.
                    If linea("LWAst") > miLwaST Then Exit Sub

                    linea("F63str_bis") = STRbis("f63")
                    linea("F125str_bis") = STRbis("f125")
                    linea("F250str_bis") = STRbis("f250")
                    linea("F500str_bis") = STRbis("f500")
                    linea("F1000str_bis") = STRbis("f1000")
                    linea("F2000str_bis") = STRbis("f2000")
                    linea("F4000str_bis") = STRbis("f4000")
                    linea("F8000str_bis") = STRbis("f8000")
                    linea("LWAst_bis") = STRbis("LWA")
                    If linea("LWAst_bis") > miLwaST Then Exit Sub

                    linea("F63ab") = AB("f63")
                    linea("F125ab") = AB("f125")
                    linea("F250ab") = AB("f250")
                    linea("F500ab") = AB("f500")
                    linea("F1000ab") = AB("f1000")
                    linea("F2000ab") = AB("f2000")
                    linea("F4000ab") = AB("f4000")
                    linea("F8000ab") = AB("f8000")
                    linea("LWAab") = AB("LWA")
                    If linea("LWAab") > miLwaAB Then Exit Sub

                    linea("F63ab_bis") = ABbis("f63")
                    linea("F125ab_bis") = ABbis("f125")
                    linea("F250ab_bis") = ABbis("f250")
                    linea("F500ab_bis") = ABbis("f500")
                    linea("F1000ab_bis") = ABbis("f1000")
                    linea("F2000ab_bis") = ABbis("f2000")
                    linea("F4000ab_bis") = ABbis("f4000")
                    linea("F8000ab_bis") = ABbis("f8000")
                    linea("LWAab_bis") = ABbis("LWA")
                    If linea("LWAab_bis") > miLwaAB Then Exit Sub

                    ' On this path the LP values come from the tabulated LWA values; the floor of
                    ' 15 is applied to LWA and LP afterwards, group by group.
                    linea("LPst") = linea("LWAst") - _klp.kLPst(linea("NW"), CInt(linea("VK")))
                    linea("LPab") = linea("LWAab") - 8

                    ' The lower-point LPst subtracts kLPst evaluated at the lower VK, read from
                    ' the VK_bis column.
                    linea("LPst_bis") = linea("LWAst_bis") - _klp.kLPst(linea("NW"), CInt(linea("VK_bis")))
                    linea("LPab_bis") = linea("LWAab_bis") - 8

                    ' Each fijarGen call takes the name of one band group and the floor of 15,
                    ' followed by the same floor on that group's LWA and LP totals.
                    calGen.fijarGen(linea, "STR", 15)
                    linea("LWAst") = If(linea("LWAst") < 15, 15, linea("LWAst"))
                    linea("LPst") = If(linea("LPst") < 15, 15, linea("LPst"))

                    calGen.fijarGen(linea, "STR_bis", 15)
                    linea("LWAst_bis") = If(linea("LWAst_bis") < 15, 15, linea("LWAst_bis"))
                    linea("LPst_bis") = If(linea("LPst_bis") < 15, 15, linea("LPst_bis"))

                    calGen.fijarGen(linea, "AB", 15)
                    linea("LWAab") = If(linea("LWAab") < 15, 15, linea("LWAab"))
                    linea("LPab") = If(linea("LPab") < 15, 15, linea("LPab"))

                    calGen.fijarGen(linea, "AB_BIS", 15)
                    linea("LWAab_bis") = If(linea("LWAab_bis") < 15, 15, linea("LWAab_bis"))
                    linea("LPab_bis") = If(linea("LPab_bis") < 15, 15, linea("LPab_bis"))

                    regulacion(linea)
                    ' The motor check uses rTPmax from regulacion, which on this path is the upper
                    ' point against VZUmax.
                    If linea("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                    linea("CODIGO") = creaCodigo(linea)
                    linea("TEXTO") = descripcion(linea("CODIGO"), True)
                    RowToObject(linea)
                    dtModelos.Rows.Add(linea)
                    miConteo += 1

                End If
            End If
        End Sub

        ''' <summary>
        ''' Finds one noise spectrum row of type tipo for linea. It first tries an exact match on
        ''' model, type, NW, VZU and AP. Otherwise it brackets VZU between the nearest tabulated
        ''' values below and above, resolves each bracket at the requested AP through BuscaRuidoLim,
        ''' and interpolates between them on a log-VZU scale. It returns Nothing when any step finds
        ''' no data.
        ''' </summary>
        Private Function BuscaRuido(lineaAct As DataRow, tipo As String, Optional bis As Boolean = False) As DataRow
            Dim Modelo As String = lineaAct("MODELO")
            Dim NW As String = lineaAct("NW")
            ' bis selects the lower-point VZU_bis, as used by UnaVRAPPSbis.
            Dim Vzu As Integer = If(bis = False, lineaAct("VZU"), lineaAct("VZU_bis"))
            Dim Ap As Integer = lineaAct("AP")
            ' NW, VZU and AP are written into the filter unquoted as numbers, and only Modelo and
            ' tipo are quoted.
            Dim consulta As String = "modelo ='" & Modelo & "' AND ruido ='" & tipo & "' AND nw =" & NW & " AND VZU =" & Vzu & " AND AP =" & Ap
            Dim rows As DataRow() = ruido.Tables(1).Select(consulta)
            Dim noruido As DataRow
            If rows.Length > 0 Then
                noruido = rows(0)
            Else
                ' The bracketing VZU values come from ST rows whatever tipo is, and both brackets
                ' are then searched with the requested tipo.
                Dim Rud1 As DataRow = BuscaRuidoLim(lineaAct, Modelo, tipo, NW, VzuMin(Modelo, "ST", NW, Vzu), Ap)
                If Rud1 Is Nothing Then
                    noruido = Nothing
                Else
                    Dim Rud2 As DataRow = BuscaRuidoLim(lineaAct, Modelo, tipo, NW, VzuMax(Modelo, "ST", NW, Vzu), Ap)
                    If Rud2 Is Nothing Then
                        noruido = Nothing
                    ElseIf ((Rud1("VK") = Rud2("VK")) And (Rud1("VZU") = Rud2("VZU"))) = True Then
                        noruido = Rud1
                    Else
                        ' Interpolates each band and LWA between the two brackets on the log of
                        ' VZU.
                        noruido = InterVzu(Vzu, Rud1, Rud2)
                    End If
                End If
            End If
            Return noruido
        End Function

        ''' <summary>
        ''' Returns the noise row at exactly this VZU and AP. Otherwise it takes the nearest row
        ''' below AP (first in AP DESC) and the nearest above (first in AP ASC) at the same VZU and
        ''' interpolates them with InterAp. Example: AP 300 with tabulated AP 200 and 500 uses those
        ''' two rows. An AP outside the tabulated range at that VZU leaves one side empty and
        ''' returns Nothing.
        ''' </summary>
        Private Function BuscaRuidoLim(lineaAct As DataRow, Modelo As String, Tipo As String, NW As Integer, Vzu As Integer, AP As Integer) As DataRow
            Dim Consulta As String = "modelo ='" & Modelo & "' AND ruido ='" & Tipo & "' AND nw =" & NW & " AND VZU =" & Vzu & " AND AP =" & AP
            Dim salida As DataRow
            Dim rows As DataRow()
            rows = ruido.Tables(1).Select(Consulta, "AP DESC")
            If rows.Length > 0 Then
                ' Every match has the requested AP, so the last row of the sorted result is one of
                ' those exact matches.
                salida = rows(rows.Length - 1)
            Else
                Dim Consulta1 As String = "modelo ='" & Modelo & "' AND ruido ='" & Tipo & "' AND nw =" & NW & " AND VZU =" & Vzu & " AND AP <" & AP
                Dim Consulta2 As String = "modelo ='" & Modelo & "' AND ruido ='" & Tipo & "' AND nw =" & NW & " AND VZU =" & Vzu & " AND AP >" & AP
                Dim rows1 As DataRow() = ruido.Tables(1).Select(Consulta1, "AP DESC")
                Dim rows2 As DataRow() = ruido.Tables(1).Select(Consulta2, "AP ASC")
                If rows1.Length = 0 Or rows2.Length = 0 Then
                    salida = Nothing
                Else
                    salida = InterAp(lineaAct, rows1(0), rows2(0))
                End If
            End If
            Return salida
        End Function

        ''' <summary>
        ''' Largest tabulated VZU not above Vzu for that model, type and NW, or 0 when there is
        ''' none. Example: tabulated 100, 200 and 400 with Vzu 250 give 200; Vzu 200 gives 200.
        ''' </summary>
        Private Function VzuMin(Modelo As String, tipo As String, nw As Integer, Vzu As Integer) As Integer
            Dim salida As Integer
            Dim consulta As String = "modelo ='" & Modelo & "' AND ruido ='" & tipo & "' AND nw =" & nw & " AND VZU <=" & Vzu
            Dim rows() As DataRow = ruido.Tables(1).Select(consulta, "VZU DESC")
            If rows.Length > 0 Then
                salida = rows(0)("VZU")
            Else
                salida = 0
            End If
            Return salida
        End Function

        ''' <summary>
        ''' Smallest tabulated VZU not below Vzu, or 0 when there is none. Example: tabulated 100,
        ''' 200 and 400 with Vzu 250 give 400. A 0 from either helper makes BuscaRuidoLim search for
        ''' VZU = 0.
        ''' </summary>
        Private Function VzuMax(Modelo As String, tipo As String, nw As Integer, Vzu As Integer) As Integer
            Dim salida As Integer
            Dim consulta As String = "modelo ='" & Modelo & "' AND ruido ='" & tipo & "' AND nw =" & nw & " AND VZU >=" & Vzu
            Dim rows() As DataRow = ruido.Tables(1).Select(consulta, "VZU ASC")
            If rows.Length > 0 Then
                salida = rows(0)("VZU")
            Else
                salida = 0
            End If
            Return salida
        End Function

        ''' <summary>
        ''' Builds a one-row table holding each band and LWA, interpolated by calGen.interpolar on
        ''' the natural log of AP between the lower row linIn and the upper row linSu. The bands are
        ''' Integer columns, so results are stored as whole numbers. The row stays attached to this
        ''' throwaway table and is only read by the caller.
        ''' </summary>
        Private Function InterAp(linAc As DataRow, linIn As DataRow, linSu As DataRow) As DataRow
            Dim dtAP As New DataTable
            With dtAP.Columns
                .Add("VK", GetType(Double))
                .Add("VZU", GetType(Integer))
                .Add("Ap", GetType(Integer))
                .Add("f63", GetType(Integer))
                .Add("f125", GetType(Integer))
                .Add("f250", GetType(Integer))
                .Add("f500", GetType(Integer))
                .Add("f1000", GetType(Integer))
                .Add("f2000", GetType(Integer))
                .Add("f4000", GetType(Integer))
                .Add("f8000", GetType(Integer))
                .Add("LWA", GetType(Integer))
            End With
            dtAP.AcceptChanges()
            Dim newRow As DataRow = dtAP.NewRow
            ' VK and VZU come from the lower row, which lets BuscaRuido compare two resolved
            ' brackets by these columns.
            newRow("VK") = CDbl(linIn("VK"))
            newRow("VZU") = CDbl(linIn("VZU"))
            newRow("Ap") = CDbl(linAc("AP"))
            newRow("f63") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            newRow("f125") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            newRow("f250") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            newRow("f500") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            newRow("f1000") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            newRow("f2000") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            newRow("f4000") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            newRow("f8000") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            newRow("LWA") = calGen.interpolar(Math.Log(CDbl(linAc("AP"))), Math.Log(CDbl(linIn("AP"))), Math.Log(CDbl(linSu("AP"))), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            dtAP.Rows.Add(newRow)
            Return newRow
        End Function

        ''' <summary>
        ''' Same log-scale interpolation as InterAp, here over VZU: miVZU between the VZU of linIn
        ''' and of linSu. The result has only the band and LWA columns, which is all the sizing
        ''' routines read from a noise row.
        ''' </summary>
        Private Function InterVzu(miVZU As Integer, linIn As DataRow, linSu As DataRow) As DataRow
            Dim dtVZU As New DataTable
            With dtVZU.Columns
                .Add("f63", GetType(Integer))
                .Add("f125", GetType(Integer))
                .Add("f250", GetType(Integer))
                .Add("f500", GetType(Integer))
                .Add("f1000", GetType(Integer))
                .Add("f2000", GetType(Integer))
                .Add("f4000", GetType(Integer))
                .Add("f8000", GetType(Integer))
                .Add("LWA", GetType(Integer))
            End With
            dtVZU.AcceptChanges()
            Dim newRow As DataRow = dtVZU.NewRow
            newRow("f63") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            newRow("f125") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            newRow("f250") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            newRow("f500") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            newRow("f1000") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            newRow("f2000") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            newRow("f4000") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            newRow("f8000") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            newRow("LWA") = calGen.interpolar(Math.Log(miVZU), Math.Log(linIn("VZU")), Math.Log(linSu("VZU")), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            dtVZU.Rows.Add(newRow)
            Return newRow
        End Function

        ''' <summary>
        ''' Same interpolation as InterVzu, with VK in place of VZU as the interpolation variable.
        ''' </summary>
        Private Function InterVs(miVk As Double, linIn As DataRow, linSu As DataRow) As DataRow
            Dim dtVK As New DataTable
            With dtVK.Columns
                .Add("f63", GetType(Integer))
                .Add("f125", GetType(Integer))
                .Add("f250", GetType(Integer))
                .Add("f500", GetType(Integer))
                .Add("f1000", GetType(Integer))
                .Add("f2000", GetType(Integer))
                .Add("f4000", GetType(Integer))
                .Add("f8000", GetType(Integer))
                .Add("LWA", GetType(Integer))
            End With
            dtVK.AcceptChanges()
            Dim newRow As DataRow = dtVK.NewRow
            newRow("f63") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            newRow("f125") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            newRow("f250") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            newRow("f500") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            newRow("f1000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            newRow("f2000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            newRow("f4000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            newRow("f8000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            newRow("LWA") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn("VK")), Math.Log(linSu("VK")), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            dtVK.Rows.Add(newRow)
            Return newRow
        End Function

        ''' <summary>
        ''' Returns {low, high}: the VZU at the smallest catalogue AREA and VsMin, and the VZU at
        ''' the largest AREA and VsMax, over catalogue rows of model VRAPPS. With nw 0 the NW
        ''' condition is dropped.
        ''' </summary>
        Public Function SacaVzuVRAPPS(VsMin As Double, VsMax As Double, nw As Integer, Optional cd As String = "") As Integer() Implements IVRAPPS.SacaVzuVRAPPS
            Dim salida(1) As Integer
            ' "=" is appended unless cd is exactly "=": "" becomes "=", "<" becomes "<=" and ">"
            ' becomes ">=". Example: nw 200 with cd "<" filters on NW <=200.
            If cd <> "=" Then cd &= "="
            Dim consulta As String = String.Format("modelo ='VRAPPS' {0}", If(nw <> 0, String.Format(" AND NW {0}{1}", cd, nw), ""))
            ' When no catalogue row matches, Compute returns DBNull, and converting it to Double
            ' throws.
            Dim AreaMin As Double = reguladores.Tables(1).Compute("min(AREA)", consulta)
            Dim AreaMax As Double = reguladores.Tables(1).Compute("max(AREA)", consulta)
            salida(0) = calGen.VVarea(AreaMin * 1000000, VsMin, 0)
            salida(1) = calGen.VVarea(AreaMax * 1000000, VsMax, 0)
            Return salida
        End Function

        ''' <summary>
        ''' Fills the range columns. A single-point row, where VZU_bis is 0, runs from VZU to
        ''' VZUmax; a two-point row runs from VZU_bis to VZU. Both are expressed as a percentage of
        ''' VZUmax. Example: VZU_bis 200, VZU 450 and VZUmax 600 give rTPmin 33 and rTPmax 75; a
        ''' single-point row with VZU 300 gives 50 and 100.
        ''' </summary>
        Public Sub regulacion(l As DataRow) Implements IVRAPPS.regulacion
            If l("VZU_bis") = 0 Then
                l("rVZUmin") = l("VZU")
                l("rVZUmax") = l("VZUmax")
            Else
                l("rVZUmin") = l("VZU_bis")
                l("rVZUmax") = l("VZU")
            End If
            l("rVZUnom") = l("VZUmax")
            l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
            l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))
        End Sub

        ''' <summary>
        ''' Percentage of Vzu against Qnenn, rounded with Math.Round's default to-even rule, so 62.5
        ''' becomes 62. A Qnenn of 0 gives an infinite or NaN quotient, which CInt rejects with an
        ''' exception.
        ''' </summary>
        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
            Return CInt(Math.Round(Vzu * 100 / Qnenn, 0))
        End Function

        ''' <summary>
        ''' Joins eight fields with "-" and pads rVZUmin and rVZUmax to at least four digits, so 85
        ''' and 450 appear as 0085 and 0450; longer values are kept whole. descripcion relies on
        ''' this order and on no field containing "-".
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVRAPPS.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}",
                                 l("MODELO"), l("NW"), l("MOTOR"), l("MODO"), l("rVZUmin").ToString.Trim.PadLeft(4, "0"c), l("rVZUmax").ToString.Trim.PadLeft(4, "0"c),
                                 l("CONEXION"), l("COMPUERTA"))
        End Function

        ''' <summary>
        ''' Splits a code made by creaCodigo back into its eight parts and fills one text per part.
        ''' NW replaces [NW], the two range values replace [V] as "min - max", and the motor text
        ''' comes from _MotoresService. Missing texts give empty segments, and any exception, such
        ''' as a code with fewer than eight parts, makes the whole result "".
        ''' </summary>
        Public Function descripcion(codigo As String, Optional sinError As Boolean = True) As String Implements IVRAPPS.descripcion
            Try
                Dim palabras() As String = codigo.Split("-"c)
                Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6}",
                                     bTexto("VRAPPS", "--"),
                                     bTexto("NW", "--").Replace("[NW]", palabras(1)),
                                     _MotoresService.sacaMotor(palabras(2)).Texto,
                                     bTexto("MODO", palabras(3)),
                                     bTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", palabras(4), palabras(5))),
                                     bTexto("CONEXION", palabras(6)),
                                     bTexto("COMPUERTA", palabras(7)))
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Returns the texto of the single row that matches var and opc. With zero or several
        ''' matches it returns "" by default, or throws when sinError is False. descripcion passes
        ''' "--" for entries that take no option value.
        ''' </summary>
        Private Function bTexto(var As String, Optional opc As String = "--", Optional sinError As Boolean = True) As String
            Dim rows() As DataRow = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If rows.Length = 1 Then
                Return rows(0)("texto")
            Else
                If sinError = True Then
                    Return ""
                Else
                    Throw New Exception
                End If
            End If
        End Function

        ''' <summary>
        ''' Schema of the result rows. Nuevalinea, RowToObject, ObjectToRow and the sizing routines
        ''' use these column names. The _bis columns hold the lower point of the two-point path and
        ''' stay 0 on the single-point path, and the r* columns are filled by regulacion.
        ''' </summary>
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("VZU_bis", GetType(Integer))
                .Columns.Add("AP", GetType(Integer))
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("VK_bis", GetType(Double))
                .Columns.Add("VZUmin", GetType(Integer))
                .Columns.Add("VZUmax", GetType(Integer))
                .Columns.Add("F63str", GetType(Integer))
                .Columns.Add("F125str", GetType(Integer))
                .Columns.Add("F250str", GetType(Integer))
                .Columns.Add("F500str", GetType(Integer))
                .Columns.Add("F1000str", GetType(Integer))
                .Columns.Add("F2000str", GetType(Integer))
                .Columns.Add("F4000str", GetType(Integer))
                .Columns.Add("F8000str", GetType(Integer))
                .Columns.Add("LWAst", GetType(Integer))
                .Columns.Add("F63str_bis", GetType(Integer))
                .Columns.Add("F125str_bis", GetType(Integer))
                .Columns.Add("F250str_bis", GetType(Integer))
                .Columns.Add("F500str_bis", GetType(Integer))
                .Columns.Add("F1000str_bis", GetType(Integer))
                .Columns.Add("F2000str_bis", GetType(Integer))
                .Columns.Add("F4000str_bis", GetType(Integer))
                .Columns.Add("F8000str_bis", GetType(Integer))
                .Columns.Add("LWAst_bis", GetType(Integer))
                .Columns.Add("F63ab", GetType(Integer))
                .Columns.Add("F125ab", GetType(Integer))
                .Columns.Add("F250ab", GetType(Integer))
                .Columns.Add("F500ab", GetType(Integer))
                .Columns.Add("F1000ab", GetType(Integer))
                .Columns.Add("F2000ab", GetType(Integer))
                .Columns.Add("F4000ab", GetType(Integer))
                .Columns.Add("F8000ab", GetType(Integer))
                .Columns.Add("LWAab", GetType(Integer))
                .Columns.Add("F63ab_bis", GetType(Integer))
                .Columns.Add("F125ab_bis", GetType(Integer))
                .Columns.Add("F250ab_bis", GetType(Integer))
                .Columns.Add("F500ab_bis", GetType(Integer))
                .Columns.Add("F1000ab_bis", GetType(Integer))
                .Columns.Add("F2000ab_bis", GetType(Integer))
                .Columns.Add("F4000ab_bis", GetType(Integer))
                .Columns.Add("F8000ab_bis", GetType(Integer))
                .Columns.Add("LWAab_bis", GetType(Integer))
                .Columns.Add("LPst", GetType(Integer))
                .Columns.Add("LPst_bis", GetType(Integer))
                .Columns.Add("LPab", GetType(Integer))
                .Columns.Add("LPab_bis", GetType(Integer))
                .Columns.Add("CODIGO", GetType(String))
                .Columns.Add("TEXTO", GetType(String))
                .Columns.Add("PRECIO", GetType(Double))
                .Columns.Add("PG", GetType(String))
                .Columns.Add("DLLVERSION", GetType(String))
                .Columns.Add("MODO", GetType(String))
                .Columns.Add("CONEXION", GetType(String))
                .Columns.Add("COMPUERTA", GetType(String))
                .Columns.Add("MOTOR", GetType(String))
                .Columns.Add("MOTORTEXTO", GetType(String))
                .Columns.Add("MOTORAJUSTEMINIMO", GetType(String))
                .Columns.Add("rVZUnom", GetType(Integer))
                .Columns.Add("rVZUmin", GetType(Integer))
                .Columns.Add("rVZUmax", GetType(Integer))
                .Columns.Add("rTPmin", GetType(Integer))
                .Columns.Add("rTPmax", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' Creates a detached row with every numeric column at 0 and the option columns taken from
        ''' the current Modo, Conexion, Compuerta, Motor and MotorTexto. Columns a path never fills
        ''' therefore hold 0 instead of DBNull, and a VZU_bis of 0 is what marks the row as
        ''' single-point for regulacion.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim Linea As DataRow = dtModelos.NewRow
            Linea("MODELO") = ""
            Linea("NW") = 0
            Linea("AREA") = 0
            Linea("VZU") = 0
            Linea("VZU_bis") = 0
            Linea("VZUmin") = 0
            Linea("VZUmax") = 0
            Linea("VK") = 0
            Linea("VK_bis") = 0
            Linea("AP") = miAP
            Linea("F63str") = 0
            Linea("F125str") = 0
            Linea("F250str") = 0
            Linea("F500str") = 0
            Linea("F1000str") = 0
            Linea("F2000str") = 0
            Linea("F4000str") = 0
            Linea("F8000str") = 0
            Linea("LWAst") = 0
            Linea("F63str_bis") = 0
            Linea("F125str_bis") = 0
            Linea("F250str_bis") = 0
            Linea("F500str_bis") = 0
            Linea("F1000str_bis") = 0
            Linea("F2000str_bis") = 0
            Linea("F4000str_bis") = 0
            Linea("F8000str_bis") = 0
            Linea("LWAst_bis") = 0
            Linea("F63ab") = 0
            Linea("F125ab") = 0
            Linea("F250ab") = 0
            Linea("F500ab") = 0
            Linea("F1000ab") = 0
            Linea("F2000ab") = 0
            Linea("F4000ab") = 0
            Linea("F8000ab") = 0
            Linea("LWAab") = 0
            Linea("F63ab_bis") = 0
            Linea("F125ab_bis") = 0
            Linea("F250ab_bis") = 0
            Linea("F500ab_bis") = 0
            Linea("F1000ab_bis") = 0
            Linea("F2000ab_bis") = 0
            Linea("F4000ab_bis") = 0
            Linea("F8000ab_bis") = 0
            Linea("LWAab_bis") = 0
            Linea("LPst") = 0
            Linea("LPst_bis") = 0
            Linea("LPab") = 0
            Linea("LPab_bis") = 0
            Linea("PRECIO") = 0
            Linea("PG") = ""
            Linea("CODIGO") = ""
            Linea("TEXTO") = ""
            Linea("MODO") = miModo
            Linea("CONEXION") = miConexion
            Linea("COMPUERTA") = miCompuerta
            Linea("MOTOR") = miMotor
            Linea("MOTORTEXTO") = miMotorTexto
            ' Looks up the motor for every candidate row, accepted or not, so Motor must be set
            ' before sizing starts.
            Linea("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
            Linea("rVZUnom") = 0
            Linea("rVZUmin") = 0
            Linea("rVZUmax") = 0
            Linea("rTPmin") = 0
            Linea("rTPmax") = 0
            ' Stamps each row with the version of the assembly that contains this class.
            Linea("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            Return Linea
        End Function

        ''' <summary>
        ''' Copies the row into an objVRAPPS and appends it to _listVRAPPS. Any conversion error is
        ''' passed on before the caller adds the row.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim row As New objVRAPPS
                row.MODELO = l("MODELO")
                ' Only NW is guarded against DBNull; the other columns rely on Nuevalinea having
                ' filled every value.
                row.NW = If(IsDBNull(l("NW")), 0, l("NW"))
                row.AREA = l("AREA")
                row.VZU = l("VZU")
                row.VZU_bis = l("VZU_bis")
                row.AP = l("AP")
                row.VK = l("VK")
                row.VK_bis = l("VK_bis")
                row.VZUmin = l("VZUmin")
                row.VZUmax = l("VZUmax")

                row.F63str = l("F63str")
                row.F125str = l("F125str")
                row.F250str = l("F250str")
                row.F500str = l("F500str")
                row.F1000str = l("F1000str")
                row.F2000str = l("F2000str")
                row.F4000str = l("F4000str")
                row.F8000str = l("F8000str")
                row.LWAst = l("LWAst")

                row.F63str_bis = l("F63str_bis")
                row.F125str_bis = l("F125str_bis")
                row.F250str_bis = l("F250str_bis")
                row.F500str_bis = l("F500str_bis")
                row.F1000str_bis = l("F1000str_bis")
                row.F2000str_bis = l("F2000str_bis")
                row.F4000str_bis = l("F4000str_bis")
                row.F8000str_bis = l("F8000str_bis")
                row.LWAst_bis = l("LWAst_bis")

                row.F63ab = l("F63ab")
                row.F125ab = l("F125ab")
                row.F250ab = l("F250ab")
                row.F500ab = l("F500ab")
                row.F1000ab = l("F1000ab")
                row.F2000ab = l("F2000ab")
                row.F4000ab = l("F4000ab")
                row.F8000ab = l("F8000ab")
                row.LWAab = l("LWAab")

                row.F63ab_bis = l("F63ab_bis")
                row.F125ab_bis = l("F125ab_bis")
                row.F250ab_bis = l("F250ab_bis")
                row.F500ab_bis = l("F500ab_bis")
                row.F1000ab_bis = l("F1000ab_bis")
                row.F2000ab_bis = l("F2000ab_bis")
                row.F4000ab_bis = l("F4000ab_bis")
                row.F8000ab_bis = l("F8000ab_bis")
                row.LWAab_bis = l("LWAab_bis")

                row.LPst = l("LPst")
                row.LPab = l("LPab")
                row.LPst_bis = l("LPst_bis")
                row.LPab_bis = l("LPab_bis")

                row.CODIGO = l("CODIGO")
                row.TEXTO = l("TEXTO")
                row.PRECIO = l("PRECIO")
                row.PG = l("PG")
                row.DLLVERSION = l("DLLVERSION")
                row.CONEXION = l("CONEXION")
                row.MODO = l("MODO")
                row.COMPUERTA = l("COMPUERTA")
                row.MOTOR = l("MOTOR")
                row.MOTORTEXTO = l("MOTORTEXTO")
                row.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")

                row.rVZUnom = l("rVZUnom")
                row.rVZUmin = l("rVZUmin")
                row.rVZUmax = l("rVZUmax")
                row.rTPmin = l("rTPmin")
                row.rTPmax = l("rTPmax")

                _listVRAPPS.Add(row)

            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds a row with the dtModelos schema from an objVRAPPS. The row is returned detached
        ''' and is not added to dtModelos, _listVRAPPS or the count.
        ''' </summary>
        Public Function ObjectToRow(o As objVRAPPS) As DataRow Implements IVRAPPS.ObjectToRow
            Dim l As DataRow = dtModelos.NewRow
            l("MODELO") = o.MODELO
            l("NW") = o.NW
            l("AREA") = o.AREA
            l("VZU") = o.VZU
            l("VZU_bis") = o.VZU_bis
            l("VZUmin") = o.VZUmin
            l("VZUmax") = o.VZUmax
            l("VK") = o.VK
            l("VK_bis") = o.VK_bis
            l("AP") = o.AP
            l("F63str") = o.F63str
            l("F125str") = o.F125str
            l("F250str") = o.F250str
            l("F500str") = o.F500str
            l("F1000str") = o.F1000str
            l("F2000str") = o.F2000str
            l("F4000str") = o.F4000str
            l("F8000str") = o.F8000str
            l("LWAst") = o.LWAst
            l("F63str_bis") = o.F63str_bis
            l("F125str_bis") = o.F125str_bis
            l("F250str_bis") = o.F250str_bis
            l("F500str_bis") = o.F500str_bis
            l("F1000str_bis") = o.F1000str_bis
            l("F2000str_bis") = o.F2000str_bis
            l("F4000str_bis") = o.F4000str_bis
            l("F8000str_bis") = o.F8000str_bis
            l("LWAst_bis") = o.LWAst_bis
            l("F63ab") = o.F63ab
            l("F125ab") = o.F125ab
            l("F250ab") = o.F250ab
            l("F500ab") = o.F500ab
            l("F1000ab") = o.F1000ab
            l("F2000ab") = o.F2000ab
            l("F4000ab") = o.F4000ab
            l("F8000ab") = o.F8000ab
            l("LWAab") = o.LWAab
            l("F63ab_bis") = o.F63ab_bis
            l("F125ab_bis") = o.F125ab_bis
            l("F250ab_bis") = o.F250ab_bis
            l("F500ab_bis") = o.F500ab_bis
            l("F1000ab_bis") = o.F1000ab_bis
            l("F2000ab_bis") = o.F2000ab_bis
            l("F4000ab_bis") = o.F4000ab_bis
            l("F8000ab_bis") = o.F8000ab_bis
            l("LWAab_bis") = o.LWAab_bis
            l("LPst") = o.LPst
            l("LPst_bis") = o.LPst_bis
            l("LPab") = o.LPab
            l("LPab_bis") = o.LPab_bis
            l("PRECIO") = o.PRECIO
            l("PG") = o.PG
            l("CODIGO") = o.CODIGO
            l("TEXTO") = o.TEXTO
            l("MODO") = o.MODO
            l("CONEXION") = o.CONEXION
            l("COMPUERTA") = o.COMPUERTA
            l("MOTOR") = o.MOTOR
            l("MOTORTEXTO") = o.MOTORTEXTO
            l("MOTORAJUSTEMINIMO") = o.MOTORAJUSTEMINIMO
            l("rVZUnom") = o.rVZUnom
            l("rVZUmin") = o.rVZUmin
            l("rVZUmax") = o.rVZUmax
            l("rTPmin") = o.rTPmin
            l("rTPmax") = o.rTPmax
            l("DLLVERSION") = o.DLLVERSION
            Return l
        End Function

    End Class
End Namespace
