' Selects regulator sizes that fit a set of operating inputs, and for each size that fits builds a
' result row and a matching objPIANOnew. The constructor loads the model, battery, pressure and
' text tables once and lays out two table schemas. Callers then set the input properties, call
' Iniciame to filter candidate sizes into dtPatron, and call llenaModelos to evaluate each
' candidate. A candidate is kept only if it passes flow and speed windows, a minimum-pressure
' check and sound-power limits, plus an iterative water-coil calculation when water data is given.
' It is then coded, described and stored. dtModelos, the result list, the counter and psMin are
' shared instance state, reset together only by Iniciame.
Imports ZenvaLio.calculo
Imports ZenvaLio.datos

Namespace Reguladores
    Public Class clsPIANOnew
        Implements IPIANOnew
        ''' <summary>
        ''' General helper used for the area-to-flow and area-to-speed conversions (VVarea), for the
        ''' NW comparison operator (xOper) and for the fijaSTR, fijaAB and fijarGen calls made after
        ''' the noise values are written.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        Protected datosModelos As New datos.clsDatos
        ''' <summary>
        ''' Source of the model, battery, pressure and text tables; the code queries Tables(1) of
        ''' each DataSet it returns.
        ''' </summary>
        Protected SLdata As New datos.clsDatosPIANOnew

        ''' <summary>
        ''' Supplies kLPst, which is subtracted from the ST sound power to get LPst.
        ''' </summary>
        Protected _klp As Reguladores.kLP.Services.IkLPService
        ''' <summary>
        ''' Noise service for the ST and AB spectra and the insertion loss; a Nothing result from
        ''' either spectrum lookup rejects the candidate.
        ''' </summary>
        Protected _ruidosPiano As RuidosPIANO.Services.IPianoRuidosService
        ''' <summary>
        ''' Runs parallel to dtModelos: every row added there has one object here, appended just
        ''' before the row is added, and both are cleared together in Iniciame.
        ''' </summary>
        Dim _listPIANOnew As New List(Of Reguladores.objPIANOnew)
        Dim dtModelos As New DataTable
        ''' <summary>
        ''' Candidate sizes for the current search, with only the five columns made in creaPatron;
        ''' llenaModelos walks it row by row.
        ''' </summary>
        Dim dtPatron As New DataTable
        Dim _textos As New DataTable
        Dim dsReguladores As New DataSet
        Protected _ModelosPIANO As New List(Of ModelosPIANODTO)
        ''' <summary>
        ''' Battery coefficient rows keyed by NW and BATERIA, including the VWMIN/VWMAX window and
        ''' the B0…C1M1, WB0/WC1 and LB0/LM1 coefficients read by the water calculations.
        ''' </summary>
        Dim baterias As New DataSet
        ''' <summary>
        ''' Pressure coefficient rows keyed by "modelo-aire" and NW; ApMin reads their B0.
        ''' </summary>
        Dim presiones As New DataSet
        ''' <summary>
        ''' Number of result rows added since the last Iniciame, incremented once per row added to
        ''' dtModelos.
        ''' </summary>
        Dim miConteo As Integer
        Dim miTotal As Integer
        Dim miMensaje As String
        Dim miModelo As String
        Dim miAire As String
        Dim miFDS As String
        Dim miMotor As String = ""
        Dim miMotorTexto As String = ""
        Dim miModo As String
        Dim miCompuerta As String
        Dim miEjecucion As String
        Dim miMaterial As String
        Dim miBateria As String
        Dim miNW As Integer
        Dim miNWX As Integer
        Dim miVzu As Integer
        Dim miVzuBis As Integer
        Dim miVs As Double
        Dim miVsBis As Double
        Dim miAP As Double
        Dim miLwaAB As Double
        Dim miLwaST As Double
        ''' <summary>
        ''' Speed window as {lower, upper}; only indexes 0 and 1 are read. It gives the
        ''' VZUmin/VZUmax flow window of each size and the accepted range for VK, and limitesVS
        ''' replaces it.
        ''' </summary>
        Dim limVs As Double() = {0.7, 6.5}
        Dim miTraum As Double
        Dim miTew As Double
        Dim miTsw As Double
        Dim miVw As Integer
        Dim miAltitud As Integer
        ''' <summary>
        ''' Accepted language codes; the first entry, "DE", is both the starting language and the
        ''' fallback for unknown codes.
        ''' </summary>
        Protected lengList As New List(Of String)(New String() {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
        Dim _lengua As String = lengList.First
        ''' <summary>
        ''' Set when any size fails the minimum-pressure check. Only Iniciame clears it, so it
        ''' stays True for the rest of the search.
        ''' </summary>
        Protected psMin As Boolean = False
        Protected _Motores As List(Of Motor)
        Protected _MotoresService As IMotoresPIANO = New MotoresPIANO
        ''' <summary>
        ''' Two-element {lower, upper} limit arrays exposed through properties; within this class
        ''' only AtwLim is read, by lineaValidaAgua.
        ''' </summary>
        Private _TraumLim As Double()
        Private _TewLim As Double()
        Private _TswLim As Double()
        Private _AtwLim As Double()
        Private _AltitudLim As Double()

        ''' <summary>
        ''' Sets default limits, creates the klp and noise services, loads every data table once and
        ''' builds the empty schemas. Later searches reuse these loaded tables, so new source data
        ''' needs a new instance.
        ''' </summary>
        Sub New()
            'constructor vacío para el DI
            TraumLim = New Double() {10, 25}
            ' AtwLim {5, 20} is the window lineaValidaAgua applies to the water temperature drop,
            ' so with these defaults a row whose Atw stays at its initial 0 is rejected.
            TewLim = New Double() {35, 80}
            TswLim = New Double() {30, 75}
            AtwLim = New Double() {5, 20}
            AltitudLim = New Double() {0, 3500}
            _klp = New Reguladores.kLP.Services.kLPService
            _ruidosPiano = New RuidosPIANO.Services.PianoRuidosService
            ' dsReguladores.Tables(1) holds the size rows used by llenaPatron and SacaVzuPIANOnew.
            dsReguladores = SLdata.sacaModelos()
            _ModelosPIANO = datosModelos.sacaModelos(Of ModelosPIANODTO, List(Of ModelosPIANODTO))()
            baterias = SLdata.sacaBaterias()
            presiones = SLdata.sacaPresiones()
            ' When the text table for the current language has no rows, the English table is used
            ' instead.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            ' Both schemas must exist before Iniciame, because it clears their rows and
            ' llenaPatron imports into dtPatron by column name.
            creaPatron()
            creaModelos()
        End Sub

        WriteOnly Property Idioma As String Implements IPIANOnew.Idioma
            Set(ByVal value As String)
                ' A code outside lengList falls back to the first entry: "PT" becomes "DE", and if
                ' "DE" then has no text rows the English texts load, as in the constructor.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        Public ReadOnly Property PresionMinima() As Boolean Implements IPIANOnew.PresionMinima
            Get
                Return psMin
            End Get
        End Property
        Public ReadOnly Property Mensaje As String Implements IPIANOnew.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador As Integer Implements IPIANOnew.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total As Integer Implements IPIANOnew.Total
            Get
                Return miTotal
            End Get
        End Property

        ''' <summary>
        ''' Joined with Ejecucion as "Modelo-Ejecucion" for the pattern filter; the MODELO column of
        ''' each result row holds Modelo alone.
        ''' </summary>
        Public Property Modelo() As String Implements IPIANOnew.Modelo
            Get
                Return miModelo
            End Get
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property
        WriteOnly Property Aire() As String Implements IPIANOnew.Aire
            Set(ByVal value As String)
                miAire = value
            End Set
        End Property
        ''' <summary>
        ''' Key given to the motor service: its Regler narrows the sizes in llenaPatron, its
        ''' AjusteMin fills each new row and its Texto appears in the description.
        ''' </summary>
        WriteOnly Property Motor() As String Implements IPIANOnew.Motor
            Set(ByVal value As String)
                miMotor = value
            End Set
        End Property
        WriteOnly Property MotorTexto() As String Implements IPIANOnew.MotorTexto
            Set(ByVal value As String)
                miMotorTexto = value
            End Set
        End Property
        ReadOnly Property MotoresNew() As MotoresPIANO Implements IPIANOnew.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property
        ReadOnly Property Modelos() As List(Of ModelosPIANODTO) Implements IPIANOnew.Modelos
            Get
                Return _ModelosPIANO
            End Get
        End Property
        WriteOnly Property FDS() As String Implements IPIANOnew.FDS
            Set(ByVal value As String)
                miFDS = value
            End Set
        End Property
        WriteOnly Property Modo() As String Implements IPIANOnew.Modo
            Set(ByVal value As String)
                miModo = value
            End Set
        End Property
        WriteOnly Property Compuerta() As String Implements IPIANOnew.Compuerta
            Set(ByVal value As String)
                miCompuerta = value
            End Set
        End Property
        Property Ejecucion() As String Implements IPIANOnew.Ejecucion
            Get
                Ejecucion = miEjecucion
            End Get
            Set(ByVal value As String)
                miEjecucion = value
            End Set
        End Property
        WriteOnly Property Material() As String Implements IPIANOnew.Material
            Set(ByVal value As String)
                miMaterial = value
            End Set
        End Property
        WriteOnly Property Bateria() As String Implements IPIANOnew.Bateria
            Set(ByVal value As String)
                miBateria = value
            End Set
        End Property
        ''' <summary>
        ''' Selects, through calGen.xOper, the comparison operator used with NW in the pattern
        ''' filter; it has no effect while NW is 0.
        ''' </summary>
        WriteOnly Property NWX() As Integer Implements IPIANOnew.NWX
            Set(ByVal value As Integer)
                miNWX = value
            End Set
        End Property
        ''' <summary>
        ''' Size filter for llenaPatron; 0 means no NW condition is added.
        ''' </summary>
        WriteOnly Property NW() As Integer Implements IPIANOnew.NW
            Set(ByVal value As Integer)
                miNW = value
            End Set
        End Property
        ''' <summary>
        ''' Flow for single mode and upper flow for range mode; when 0 it is derived from VS and the
        ''' size area.
        ''' </summary>
        WriteOnly Property VZU() As Integer Implements IPIANOnew.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property
        ''' <summary>
        ''' A nonzero VZUbis or VSbis switches llenaModelos to range mode, where VZUbis and VSbis
        ''' are the lower end and VZU and VS the upper.
        ''' </summary>
        WriteOnly Property VZUbis() As Integer Implements IPIANOnew.VZUbis
            Set(ByVal value As Integer)
                miVzuBis = value
            End Set
        End Property
        ''' <summary>
        ''' Speed for single mode and upper speed for range mode; when 0 it is derived from the flow
        ''' and the size area.
        ''' </summary>
        WriteOnly Property VS() As Double Implements IPIANOnew.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property
        WriteOnly Property VSbis() As Double Implements IPIANOnew.VSbis
            Set(ByVal value As Double)
                miVsBis = value
            End Set
        End Property
        ''' <summary>
        ''' Must be a two-element {lower, upper} array, since only indexes 0 and 1 are read.
        ''' </summary>
        WriteOnly Property limitesVS() As Double() Implements IPIANOnew.limitesVS
            Set(ByVal value As Double())
                limVs = value
            End Set
        End Property
        ''' <summary>
        ''' Pressure compared with ApMin for each flow; the row's AP column is Integer, so the value
        ''' is stored as a whole number.
        ''' </summary>
        WriteOnly Property AP() As Double Implements IPIANOnew.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property
        ''' <summary>
        ''' Upper limit for the AB sound power. At its default of 0 a candidate passes only if its
        ''' AB LWA is 0 or less, so callers set it before llenaModelos.
        ''' </summary>
        WriteOnly Property LwaAB() As Double Implements IPIANOnew.LwaAB
            Set(ByVal value As Double)
                miLwaAB = value
            End Set
        End Property
        ''' <summary>
        ''' Upper limit for the ST sound power, checked the same way as LwaAB, including the
        ''' range-mode second value.
        ''' </summary>
        WriteOnly Property LwaST() As Double Implements IPIANOnew.LwaST
            Set(ByVal value As Double)
                miLwaST = value
            End Set
        End Property
        WriteOnly Property Altitud() As Integer Implements IPIANOnew.Altitud
            Set(ByVal value As Integer)
                miAltitud = value
            End Set
        End Property
        ''' <summary>
        ''' Room temperature, used by DL and as the reference for the mean water temperature in the
        ''' water calculations.
        ''' </summary>
        WriteOnly Property Traum() As Double Implements IPIANOnew.Traum
            Set(ByVal value As Double)
                miTraum = value
            End Set
        End Property
        WriteOnly Property Tew() As Double Implements IPIANOnew.Tew
            Set(ByVal value As Double)
                miTew = value
            End Set
        End Property
        WriteOnly Property Tsw() As Double Implements IPIANOnew.Tsw
            Set(ByVal value As Double)
                miTsw = value
            End Set
        End Property
        ''' <summary>
        ''' Water flow; a nonzero Vw with Tsw at 0 selects calculoVW, and the same value seeds both
        ''' Vw and Vw_bis in new rows.
        ''' </summary>
        WriteOnly Property Vw() As Integer Implements IPIANOnew.Vw
            Set(ByVal value As Integer)
                miVw = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the same table instance every time, so a reference held by a caller is emptied
        ''' by the next Iniciame.
        ''' </summary>
        Function getModelos() As DataTable Implements IPIANOnew.getModelos
            Return dtModelos
        End Function
        ''' <summary>
        ''' The same list instance across searches, emptied by Iniciame and filled in step with
        ''' dtModelos.
        ''' </summary>
        ReadOnly Property GetPIANOnew() As List(Of objPIANOnew) Implements IPIANOnew.GetPIANOnew
            Get
                Return _listPIANOnew
            End Get
        End Property

        ''' <summary>
        ''' Call after Modelo, Ejecucion, Motor, NW and NWX are set, and before llenaModelos, since
        ''' the pattern filter reads them. dtPatron, dtModelos, the result list and the counter
        ''' start afresh here.
        ''' </summary>
        Public Sub Iniciame() Implements IPIANOnew.Iniciame
            'procedimiento que debe ser ejecutado antes de proceder al cálculo propiamente dichho
            dtPatron.Rows.Clear()
            ' Clearing before llenaPatron keeps rows from an earlier search out of the new pattern
            ' and result sets.
            dtModelos.Rows.Clear()
            _listPIANOnew.Clear()
            psMin = False
            llenaPatron()
            miConteo = 0
        End Sub
        Private Sub llenaPatron()
            ' Regler of the selected motor; 99 means no REGLER condition is added to the filter.
            Dim miREGLER As Integer = _MotoresService.sacaMotor(miMotor).Regler
            'filtros comunes
            Dim sqlModelo = String.Format("MODELO = '{0}'", miModelo & "-" & miEjecucion)
            ' The operator text from calGen.xOper sits between NW and the value, giving for
            ' example "AND NW <op> 400" when NW is 400.
            If miNW <> 0 Then sqlModelo = sqlModelo & String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            If Not miREGLER = 99 Then sqlModelo = sqlModelo & String.Format(" AND REGLER = {0}", miREGLER)
            Dim rowsModelos = dsReguladores.Tables(1).Select(sqlModelo)
            For Each r In rowsModelos
                ' ImportRow copies only the columns dtPatron shares by name with the source row:
                ' MODELO, NW, AREA, B and H.
                dtPatron.ImportRow(r)
            Next
        End Sub
        ''' <summary>
        ''' Evaluates every pattern row and appends the survivors to dtModelos and the list.
        ''' Iniciame must run first; calling this again without it evaluates the same patterns again
        ''' and appends duplicates.
        ''' </summary>
        Sub llenaModelos() Implements IPIANOnew.llenaModelos
            For Each rPatron As DataRow In dtPatron.Rows
                ' In range mode the bis values are passed as the minimum and the main values as
                ' the maximum, matching the parameter order of unaPIANOnewbis.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    unaPIANOnewbis(rPatron, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    unaPIANOnew(rPatron, miVzu, miVs)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Builds one candidate row for a single flow and speed and adds it only if every check
        ''' passes. A rejected row was never attached to dtModelos, so leaving early simply drops
        ''' it.
        ''' </summary>
        Private Sub unaPIANOnew(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double)
            Dim nuevaFila As DataRow = nuevalinea(dtModelos)
            nuevaFila("NW") = linea("NW")
            nuevaFila("AREA") = linea("AREA")
            nuevaFila("B") = linea("B")
            nuevaFila("H") = linea("H")
            nuevaFila("AP") = miAP
            'el cálculo es distinto en función de si se da VZU o VS
            'si VZU=0 la función calcula VZU, en el otro caso, pasa a depender de
            'si VS=0 en cuyo caso lo calcula, si no se entiende que están puestos los dos y no
            'hay que calcular
            If esteVZU = 0 Then
                ' Flag 0 gives the flow stored in VZU and flag 1 the speed stored in VK. The area
                ' is scaled by 1,000,000 before VVarea, and when both VZU and VS are given neither
                ' is derived.
                nuevaFila("VZU") = calGen.VVarea(nuevaFila("AREA") * 1000000, esteVS, 0)
            Else
                nuevaFila("VZU") = esteVZU
            End If
            If esteVS = 0 Then
                nuevaFila("VK") = calGen.VVarea(nuevaFila("AREA") * 1000000, esteVZU, 1)
            Else
                nuevaFila("VK") = esteVS
            End If
            'calculo de los VS min y VS max
            nuevaFila("VZUmin") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(0), 0)
            ' The size's flow window comes from the speed window at the full-precision area, which
            ' is why AREA is rounded only afterwards.
            nuevaFila("VZUmax") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(1), 0)
            ' Rounding to three decimals affects only the stored value; the flows above were
            ' computed from the unrounded area.
            nuevaFila("AREA") = Math.Round(CDbl(linea("AREA")), 3)
            'miro que Vzu y Vk puedan estar cubiertos porque los limites permiten modelos distintos
            If Not (nuevaFila("VZU") < nuevaFila("VZUmin") Or nuevaFila("VZU") > nuevaFila("VZUmax")) Then
                ' The pressure check runs only for flows inside the window. A failure sets psMin
                ' and drops the row, and psMin then stays set for the rest of the search.
                If nuevaFila("AP") < ApMin(nuevaFila("VZU"), sKpa(nuevaFila)) Then
                    psMin = True
                    Exit Sub
                ElseIf nuevaFila("VK") >= limVs(0) And nuevaFila("VK") <= limVs(1) Then
                    ' Both spectrum lookups use the row's NW, AIRE, AP and VK; ST also uses
                    ' EJECUCION and AB uses FDS.
                    Dim RuidoST As RuidosPIANO.RuidoPianoDTO = _ruidosPiano.RuidosPianoST(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"), nuevaFila("AP"), nuevaFila("VK"))
                    If RuidoST IsNot Nothing AndAlso RuidoST.LWA <= miLwaST Then
                        Dim RuidoAB = _ruidosPiano.RuidosPianoAB(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("FDS"), nuevaFila("AP"), nuevaFila("VK"))
                        If RuidoAB IsNot Nothing AndAlso RuidoAB.LWA <= miLwaAB Then
                            ' Assigned to an Integer, so the result is rounded: B 400 and H 200
                            ' give 2·400·200/600 = 266.67, stored as 267.
                            Dim DR As Integer = (2 * CDbl(nuevaFila("B")) * CDbl(nuevaFila("H"))) / (CDbl(nuevaFila("B")) + CDbl(nuevaFila("H")))
                            'datos ST
                            nuevaFila("F63str") = RuidoST.O63
                            nuevaFila("F125str") = RuidoST.O125
                            nuevaFila("F250str") = RuidoST.O250
                            nuevaFila("F500str") = RuidoST.O500
                            nuevaFila("F1000str") = RuidoST.O1000
                            nuevaFila("F2000str") = RuidoST.O2000
                            nuevaFila("F4000str") = RuidoST.O4000
                            nuevaFila("F8000str") = RuidoST.O8000
                            nuevaFila("LWAst") = RuidoST.LWA
                            ' LPst = LWA − kLPst, floored at 0, using the raw LWA before the 15
                            ' minimum is applied: LWA 12 with kLPst 5 gives LPst 7 while LWAst is
                            ' then stored as 15.
                            nuevaFila("LPst") = If(nuevaFila("LWAst") - _klp.kLPst(DR, CInt(nuevaFila("VK"))) < 0, 0, nuevaFila("LWAst") - _klp.kLPst(DR, CInt(nuevaFila("VK"))))
                            ' Fijo mínimo de ruido
                            nuevaFila("LWAst") = If(RuidoST.LWA < 15, 15, RuidoST.LWA)
                            ' Called after the octave bands and LWAst are written, with the same
                            ' minimum of 15.
                            calGen.fijaSTR(nuevaFila, 15)
                            'datos AB
                            nuevaFila("F63ab") = RuidoAB.O63
                            nuevaFila("F125ab") = RuidoAB.O125
                            nuevaFila("F250ab") = RuidoAB.O250
                            nuevaFila("F500ab") = RuidoAB.O500
                            nuevaFila("F1000ab") = RuidoAB.O1000
                            nuevaFila("F2000ab") = RuidoAB.O2000
                            nuevaFila("F4000ab") = RuidoAB.O4000
                            nuevaFila("F8000ab") = RuidoAB.O8000
                            nuevaFila("LWAab") = RuidoAB.LWA
                            ' LPab is LWAab minus 8, floored at 0, again from the raw value: 30
                            ' gives 22, and 6 gives 0.
                            nuevaFila("LPab") = If(nuevaFila("LWAab") - 8 < 0, 0, nuevaFila("LWAab") - 8)
                            ' Fijo mínimo de ruido
                            nuevaFila("LWAab") = If(RuidoAB.LWA < 15, 15, RuidoAB.LWA)
                            calGen.fijaAB(nuevaFila, 15)
                            ' The insertion loss depends only on NW, AIRE and EJECUCION, not on
                            ' flow or pressure.
                            Dim perInsercion As RuidosPIANO.PerdidaInsercionDTO = _ruidosPiano.PerdidaInsercion(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"))
                            'perdidas por inserción
                            nuevaFila("IL63") = perInsercion.IL63
                            nuevaFila("IL125") = perInsercion.IL125
                            nuevaFila("IL250") = perInsercion.IL250
                            nuevaFila("IL500") = perInsercion.IL500
                            nuevaFila("IL1000") = perInsercion.IL1000
                            nuevaFila("IL2000") = perInsercion.IL2000
                            nuevaFila("IL4000") = perInsercion.IL4000
                            nuevaFila("IL8000") = perInsercion.IL8000
                            'Sólo proceso si la batería pertenece a los considerados
                            If miVw <> 0 Or miTsw <> 0 Then
                                ' The water path runs when either Vw or Tsw is set, and
                                ' buscaCoeBat must find exactly one row for NW and BATERIA since
                                ' its columns are read directly.
                                Dim linBateria As DataRow = buscaCoeBat(nuevaFila)
                                ' A Vw outside the battery's VWMIN…VWMAX skips the calculation;
                                ' Atw then stays 0 and lineaValidaAgua rejects the row because Vw
                                ' is outside the window anyway.
                                If miVw <> 0 And miTsw = 0 And (miVw >= linBateria("VWMIN") And miVw <= linBateria("VWMAX")) Then
                                    calculoVW(nuevaFila, linBateria)
                                End If
                                ' When both Vw and Tsw are set, neither calculation runs, and with
                                ' the default AtwLim the row fails validation because Atw is still
                                ' 0.
                                If miTsw <> 0 And miVw = 0 Then
                                    calculoATW(nuevaFila, linBateria)
                                End If
                                ' Validation also runs when a calculation ended early on NaN, in
                                ' which case the row keeps its initial water values.
                                If Not lineaValidaAgua(nuevaFila) Then
                                    Exit Sub
                                End If
                            End If
                            'procedo a calcular los rangos de regulación
                            regulacion(nuevaFila)
                            ' creaCodigo and sacaTexto read rVZUmin and rVZUmax, so regulacion has
                            ' to run before them.
                            nuevaFila("CODIGO") = creaCodigo(nuevaFila)
                            nuevaFila("TEXTO") = sacaTexto(nuevaFila)
                            RowToObject(nuevaFila)
                            dtModelos.Rows.Add(nuevaFila)
                            ' Counts only rows that reached dtModelos, so Contador equals the
                            ' number of rows in dtModelos for this search.
                            miConteo += 1
                        End If
                    End If
                End If
            End If
        End Sub
        ''' <summary>
        ''' Range-mode version of unaPIANOnew: each size is checked at both ends of a flow or speed
        ''' range, with "_bis" columns for the lower end and the main columns for the upper end.
        ''' </summary>
        Private Sub unaPIANOnewbis(ByVal linea As DataRow, ByVal minVZU As Integer, ByVal maxVZU As Integer, ByVal minVS As Double, ByVal maxVS As Double)
            Dim nuevaFila As DataRow = nuevalinea(dtModelos)
            nuevaFila("NW") = linea("NW")
            nuevaFila("AREA") = linea("AREA")
            nuevaFila("B") = linea("B")
            nuevaFila("H") = linea("H")
            nuevaFila("AP") = miAP
            'como nopuede ser el mismo hay que incluir si minVZU o minVK son cero
            If minVZU = 0 Then
                ' Each end derives whichever of flow or speed is 0 from the other value at that
                ' same end, so the lower flow comes from minVS and the upper from maxVS.
                nuevaFila("VZU_bis") = calGen.VVarea(nuevaFila("AREA") * 1000000, minVS, 0)
            Else
                nuevaFila("VZU_bis") = minVZU
            End If
            If maxVZU = 0 Then
                nuevaFila("VZU") = calGen.VVarea(nuevaFila("AREA") * 1000000, maxVS, 0)
            Else
                nuevaFila("VZU") = maxVZU
            End If
            If minVS = 0 Then
                nuevaFila("VK_bis") = calGen.VVarea(nuevaFila("AREA") * 1000000, minVZU, 1)
            Else
                nuevaFila("VK_bis") = minVS
            End If
            If maxVS = 0 Then
                nuevaFila("VK") = calGen.VVarea(nuevaFila("AREA") * 1000000, maxVZU, 1)
            Else
                nuevaFila("VK") = maxVS
            End If
            'calculo de los VS min y VS max
            nuevaFila("VZUmin") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(0), 0)
            nuevaFila("VZUmax") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(1), 0)
            nuevaFila("AREA") = Math.Round(CDbl(linea("AREA")), 3)
            'miro que Vzu y Vk puedan estar cubiertos porque los limites permiten modelos distintos
            If nuevaFila("AP") < ApMin(nuevaFila("VZU"), sKpa(nuevaFila)) Or nuevaFila("AP") < ApMin(nuevaFila("VZU_BIS"), sKpa(nuevaFila)) Then
                psMin = True
                Exit Sub
            ElseIf Not (nuevaFila("VZU_bis") < nuevaFila("VZUmin") Or nuevaFila("VZU") > nuevaFila("VZUmax")) _
                AndAlso (nuevaFila("VK_bis") >= limVs(0) And nuevaFila("VK") <= limVs(1)) Then


                ' Reached only if VZU_bis ≥ VZUmin, VZU ≤ VZUmax, VK_bis ≥ limVs(0) and VK ≤
                ' limVs(1). All four spectra must exist and stay within the ST and AB limits.
                Dim RuidoST As RuidosPIANO.RuidoPianoDTO = _ruidosPiano.RuidosPianoST(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"), nuevaFila("AP"), nuevaFila("VK"))
                If RuidoST IsNot Nothing AndAlso RuidoST.LWA <= miLwaST Then
                    Dim RuidoST_bis As RuidosPIANO.RuidoPianoDTO = _ruidosPiano.RuidosPianoST(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"), nuevaFila("AP"), nuevaFila("VK_bis"))

                    If RuidoST_bis IsNot Nothing AndAlso RuidoST_bis.LWA <= miLwaST Then

                        Dim RuidoAB = _ruidosPiano.RuidosPianoAB(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("FDS"), nuevaFila("AP"), nuevaFila("VK"))
                        If RuidoAB IsNot Nothing AndAlso RuidoAB.LWA <= miLwaAB Then
                            Dim RuidoAB_bis = _ruidosPiano.RuidosPianoAB(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("FDS"), nuevaFila("AP"), nuevaFila("VK_bis"))
                            If RuidoAB_bis IsNot Nothing AndAlso RuidoAB_bis.LWA <= miLwaAB Then


                                ' Same rounded size figure as in single mode, shared by both ends.
                                Dim DR As Integer = (2 * CDbl(nuevaFila("B")) * CDbl(nuevaFila("H"))) / (CDbl(nuevaFila("B")) + CDbl(nuevaFila("H")))

                                'datos ST
                                nuevaFila("F63str") = RuidoST.O63
                                nuevaFila("F125str") = RuidoST.O125
                                nuevaFila("F250str") = RuidoST.O250
                                nuevaFila("F500str") = RuidoST.O500
                                nuevaFila("F1000str") = RuidoST.O1000
                                nuevaFila("F2000str") = RuidoST.O2000
                                nuevaFila("F4000str") = RuidoST.O4000
                                nuevaFila("F8000str") = RuidoST.O8000
                                nuevaFila("LWAst") = RuidoST.LWA
                                nuevaFila("LPst") = If(nuevaFila("LWAst") - _klp.kLPst(DR, CInt(nuevaFila("VK"))) < 0, 0, nuevaFila("LWAst") - _klp.kLPst(DR, CInt(nuevaFila("VK"))))
                                ' Fijo mínimo de ruido
                                nuevaFila("LWAst") = If(RuidoST.LWA < 15, 15, RuidoST.LWA)
                                calGen.fijaSTR(nuevaFila, 15)

                                'datos ST BIS
                                nuevaFila("F63str_bis") = RuidoST_bis.O63
                                nuevaFila("F125str_bis") = RuidoST_bis.O125
                                nuevaFila("F250str_bis") = RuidoST_bis.O250
                                nuevaFila("F500str_bis") = RuidoST_bis.O500
                                nuevaFila("F1000str_bis") = RuidoST_bis.O1000
                                nuevaFila("F2000str_bis") = RuidoST_bis.O2000
                                nuevaFila("F4000str_bis") = RuidoST_bis.O4000
                                nuevaFila("F8000str_bis") = RuidoST_bis.O8000
                                nuevaFila("LWAst_bis") = RuidoST_bis.LWA
                                ' The lower-end LPst uses VK_bis in the kLPst correction and is
                                ' floored at 0 like the main value.
                                nuevaFila("LPst_bis") = If(nuevaFila("LWAst_bis") - _klp.kLPst(DR, CInt(nuevaFila("VK_bis"))) < 0, 0, nuevaFila("LWAst_bis") - _klp.kLPst(DR, CInt(nuevaFila("VK_bis"))))
                                ' Fijo mínimo de ruido
                                nuevaFila("LWAst_bis") = If(RuidoST_bis.LWA < 15, 15, RuidoST_bis.LWA)
                                ' The lower-end ST bands go through fijarGen with the "STR_BIS"
                                ' key, where the main bands use fijaSTR.
                                calGen.fijarGen(nuevaFila, "STR_BIS", 15)

                                'datos AB
                                nuevaFila("F63ab") = RuidoAB.O63
                                nuevaFila("F125ab") = RuidoAB.O125
                                nuevaFila("F250ab") = RuidoAB.O250
                                nuevaFila("F500ab") = RuidoAB.O500
                                nuevaFila("F1000ab") = RuidoAB.O1000
                                nuevaFila("F2000ab") = RuidoAB.O2000
                                nuevaFila("F4000ab") = RuidoAB.O4000
                                nuevaFila("F8000ab") = RuidoAB.O8000
                                nuevaFila("LWAab") = RuidoAB.LWA
                                nuevaFila("LPab") = If(nuevaFila("LWAab") - 8 < 0, 0, nuevaFila("LWAab") - 8)
                                ' Fijo mínimo de ruido
                                nuevaFila("LWAab") = If(RuidoAB.LWA < 15, 15, RuidoAB.LWA)
                                calGen.fijaAB(nuevaFila, 15)

                                'datos AB_BIS
                                nuevaFila("F63ab_bis") = RuidoAB_bis.O63
                                nuevaFila("F125ab_bis") = RuidoAB_bis.O125
                                nuevaFila("F250ab_bis") = RuidoAB_bis.O250
                                nuevaFila("F500ab_bis") = RuidoAB_bis.O500
                                nuevaFila("F1000ab_bis") = RuidoAB_bis.O1000
                                nuevaFila("F2000ab_bis") = RuidoAB_bis.O2000
                                nuevaFila("F4000ab_bis") = RuidoAB_bis.O4000
                                nuevaFila("F8000ab_bis") = RuidoAB_bis.O8000
                                nuevaFila("LWAab_bis") = RuidoAB_bis.LWA
                                ' Same rule as LPab: the lower-end AB power minus 8, floored at 0.
                                nuevaFila("LPab_bis") = If(nuevaFila("LWAab_bis") - 8 < 0, 0, nuevaFila("LWAab_bis") - 8)
                                ' Fijo mínimo de ruido
                                nuevaFila("LWAab_bis") = If(RuidoAB_bis.LWA < 15, 15, RuidoAB_bis.LWA)
                                ' The lower-end AB bands go through fijarGen with the "AB_BIS"
                                ' key, where the main bands use fijaAB.
                                calGen.fijarGen(nuevaFila, "AB_BIS", 15)

                                Dim perInsercion As RuidosPIANO.PerdidaInsercionDTO = _ruidosPiano.PerdidaInsercion(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"))
                                'perdidas por inserción
                                nuevaFila("IL63") = perInsercion.IL63
                                nuevaFila("IL125") = perInsercion.IL125
                                nuevaFila("IL250") = perInsercion.IL250
                                nuevaFila("IL500") = perInsercion.IL500
                                nuevaFila("IL1000") = perInsercion.IL1000
                                nuevaFila("IL2000") = perInsercion.IL2000
                                nuevaFila("IL4000") = perInsercion.IL4000
                                nuevaFila("IL8000") = perInsercion.IL8000

                                'Sólo proceso si la batería pertenece a los considerados
                                If miVw <> 0 Or miTsw <> 0 Then
                                    Dim linBateria As DataRow = buscaCoeBat(nuevaFila)

                                    ' Each calculation runs twice, once per end. Both branches of
                                    ' calculoVW write Tsw, so after this pair the row's Tsw holds
                                    ' the lower-end outlet temperature.
                                    If (miVw <> 0 And miTsw = 0 And (miVw >= linBateria("VWMIN") And miVw <= linBateria("VWMAX"))) Then
                                        calculoVW(nuevaFila, linBateria)
                                        calculoVW(nuevaFila, linBateria, True)
                                    End If

                                    If miTsw <> 0 And miVw = 0 Then
                                        calculoATW(nuevaFila, linBateria)
                                        calculoATW(nuevaFila, linBateria, True)
                                    End If
                                    ' With bis set, the lower-end flow and temperature drop must
                                    ' also lie in their windows.
                                    If Not lineaValidaAgua(nuevaFila, True) Then
                                        Exit Sub
                                    End If
                                End If
                                'procedo a calcular los rangos de regulación
                                regulacion(nuevaFila)
                                nuevaFila("CODIGO") = creaCodigo(nuevaFila)
                                nuevaFila("TEXTO") = sacaTexto(nuevaFila)
                                RowToObject(nuevaFila)
                                dtModelos.Rows.Add(nuevaFila)
                                miConteo += 1
                            End If
                        End If
                    End If
                End If
            End If
        End Sub
        ''' <summary>
        ''' Minimum pressure B0·Vz², converted with CInt: a B0 of 0.00002 and Vz of 1000 give 20, so
        ''' an AP of 15 fails.
        ''' </summary>
        Private Function ApMin(ByVal Vz As Double, ByVal k As DataRow) As Double
            Return CInt(k("B0") * Vz ^ 2)
        End Function
        ''' <summary>
        ''' The key is MODELO and AIRE joined by "-", plus NW; it returns Nothing unless exactly one
        ''' pressure row matches.
        ''' </summary>
        Private Function sKpa(ByVal l As DataRow) As System.Data.DataRow
            Dim sqlExpr As String = String.Format("modelo ='{0}' AND NW = '{1}'", l("MODELO") & "-" & l("AIRE"), l("NW"))
            Dim rows() As DataRow = presiones.Tables(1).Select(sqlExpr)
            If rows.Length = 1 Then
                Return rows(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Returns {flow at the smallest area and VsMin, flow at the largest area and VsMax} over
        ''' rows of the fixed model key, optionally restricted by NW.
        ''' </summary>
        Function SacaVzuPIANOnew(ByVal VsMin As Double, ByVal VsMax As Double, ByVal d As Integer, Optional ByVal cd As String = "") As Integer() Implements IPIANOnew.SacaVzuPIANOnew
            'función para sacar los valores mínimo y máximo del caudal de zona en función de sihay filtrado por NW (y el signo)
            Dim sVzu(1) As Integer
            ' Any operator except "=" gets "=" appended, so "<" with d 400 filters NW <=400, and
            ' an empty cd becomes "=".
            If Not cd = "=" Then cd += "="
            Dim sqlTodos = String.Format("modelo ='PIANO-K' {0}", If(Not d = 0, String.Format(" AND NW {0}{1}", cd, d), ""))
            ' DataTable.Compute takes the minimum and maximum AREA over the rows matching the
            ' filter.
            Dim Smin As Double = dsReguladores.Tables(1).Compute("min(area)", sqlTodos)
            Dim Smax As Double = dsReguladores.Tables(1).Compute("max(area)", sqlTodos)
            sVzu(0) = calGen.VVarea(Smin * 1000000, VsMin, 0)
            sVzu(1) = calGen.VVarea(Smax * 1000000, VsMax, 0)
            Return sVzu
        End Function
        Property TraumLim() As Double() Implements IPIANOnew.TraumLim
            Get
                Return _TraumLim
            End Get
            Set(ByVal value As Double())
                _TraumLim = value
            End Set
        End Property
        Property TewLim() As Double() Implements IPIANOnew.TewLim
            Get
                Return _TewLim
            End Get
            Set(ByVal value As Double())
                _TewLim = value
            End Set
        End Property
        Property TswLim() As Double() Implements IPIANOnew.TswLim
            Get
                Return _TswLim
            End Get
            Set(ByVal value As Double())
                _TswLim = value
            End Set
        End Property
        Property AtwLim() As Double() Implements IPIANOnew.AtwLim
            Get
                Return _AtwLim
            End Get
            Set(ByVal value As Double())
                _AtwLim = value
            End Set
        End Property
        Property AltitudLim() As Double() Implements IPIANOnew.AltitudLim
            Get
                Return _AltitudLim
            End Get
            Set(ByVal value As Double())
                _AltitudLim = value
            End Set
        End Property
        ''' <summary>
        ''' Returns {lowest VWMIN, highest VWMAX} over the battery rows for the given battery,
        ''' restricted to one NW when NW is not 0. Any failure during the lookup returns a
        ''' two-element array of zeros instead.
        ''' </summary>
        Function VwLim(ByVal modelo As String, ByVal bateria As String, ByVal NW As Integer) As Integer() Implements IPIANOnew.VwLim
            Try
                Dim sVw(2) As Integer
                Dim SqlBat As String = String.Format("BATERIA = '{1}'", modelo, bateria)
                SqlBat += If(Not NW = 0, String.Format("and NW ={0}", NW), "")
                sVw(0) = baterias.Tables(1).Compute("min(VWMIN)", SqlBat)
                sVw(1) = baterias.Tables(1).Compute("max(VWMAX)", SqlBat)
                Return sVw
            Catch ex As Exception
                Dim n(1) As Integer
                Return n
            End Try
        End Function

        ''' <summary>
        ''' Fills the regulation range. Single mode runs from the chosen flow up to the size's
        ''' VZUmax; range mode runs from VZU_bis to VZU. Percentages are taken against VZUmax: VZU
        ''' 500 and VZUmax 1800 give 28 % and 100 %.
        ''' </summary>
        Public Sub regulacion(ByVal l As System.Data.DataRow) Implements IPIANOnew.regulacion
            If l("VZU_bis") = 0 Then
                l("rVZUmin") = l("VZU")
                l("rVZUmax") = l("VZUmax")
            Else
                l("rVZUmin") = l("VZU_bis")
                l("rVZUmax") = l("VZU")
            End If
            ' The nominal flow is always the size's window maximum, so rTPmax is 100 in single
            ' mode.
            l("rVZUnom") = l("VZUmax")
            l("rTPmin") = tpRel(CInt(l("rVZUmin")), CInt(l("rVZUnom")))
            l("rTPmax") = tpRel(CInt(l("rVZUmax")), CInt(l("rVZUnom")))
        End Sub
        ''' <summary>
        ''' Math.Round with 0 decimals rounds halves to even: Vzu 300 and Qnenn 1200 give 25.
        ''' </summary>
        Public Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer Implements IPIANOnew.tpRel
            tpRel = Math.Round((Vzu * 100) / Qnenn, 0)
        End Function

        ''' <summary>
        ''' Mirrors the DataRow overload on objPIANOnew fields; both overloads must change together.
        ''' </summary>
        Public Sub regulacion(ByVal l As objPIANOnew) Implements IPIANOnew.regulacion
            'rangos de regulación 
            If l.VZU_bis = 0 Then
                l.rVZUmin = l.VZU
                l.rVZUmax = l.VZUmax
            Else
                l.rVZUmin = l.VZU_bis
                l.rVZUmax = l.VZU
            End If
            l.rVZUnom = l.VZUmax
            l.rTPmin = tpRel(l.rVZUmin, l.rVZUnom)
            l.rTPmax = tpRel(l.rVZUmax, l.rVZUnom)
        End Sub
        ''' <summary>
        ''' Twelve fields joined by "-", with both regulation flows left-padded with zeros to four
        ''' digits: 400 becomes "0400", while 12000 stays five digits.
        ''' </summary>
        Public Function creaCodigo(ByVal l As System.Data.DataRow) As String Implements IPIANOnew.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l("MODELO"), l("EJECUCION"), l("NW"), l("MATERIAL"), l("AIRE"), l("MOTOR"), l("MODO"),
                                 l("rVZUmin").ToString.Trim.PadLeft(4, "0"c), l("rVZUmax").ToString.Trim.PadLeft(4, "0"c), l("COMPUERTA"), l("FDS"), l("BATERIA"))
        End Function

        ''' <summary>
        ''' Object version of the code builder, which must keep the same field order as the DataRow
        ''' version.
        ''' </summary>
        Public Function creaCodigo(ByVal l As objPIANOnew) As String Implements IPIANOnew.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l.Modelo, l.Ejecucion, l.NW, l.Material, l.Aire, l.motor, l.modo,
                                 l.rVZUmin.ToString.Trim.PadLeft(4, "0"c), l.rVZUmax.ToString.Trim.PadLeft(4, "0"c), l.compuerta, l.fds, l.bateria)
        End Function
        ''' <summary>
        ''' Joins the localized description of each field with " | ". NW is written literally as
        ''' "NW" and its number, the motor text comes from the motor service, and the other parts
        ''' come from busTexto.
        ''' </summary>
        Public Function sacaTexto(ByVal l As System.Data.DataRow) As String Implements IPIANOnew.sacaTexto
            '' "80-D-400-ST ACERO SIN REVESTIR-54-8-S02-MANUAL-400 - 1375-K-N-S1-4203"
            Dim txCodigo As String = ""
            txCodigo += String.Format("{0}{1}", busTexto("MODELO", l("MODELO")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("EJECUCION", l("EJECUCION")), " | ")
            txCodigo += String.Format("{0} {1}{2}", "NW", l("NW"), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("MATERIAL", l("MATERIAL")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("AIRE", l("AIRE")), " | ")
            txCodigo += String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ")

            txCodigo += String.Format("{0}{1}", busTexto("MODO", l("MODO")), " | ")
            ' The REGULACION text is looked up with the default option "--", and its "[V]"
            ' placeholder becomes "min - max" from the regulation range.
            txCodigo += String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("COMPUERTA", l("COMPUERTA")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("FDS", l("FDS")), " | ")
            txCodigo += String.Format("{0}", busTexto("BATERIA", l("BATERIA")))
            Return txCodigo
        End Function
        ''' <summary>
        ''' Object version of sacaTexto; keep it in step with the DataRow version.
        ''' </summary>
        Public Function sacaTexto(ByVal l As objPIANOnew) As String Implements IPIANOnew.sacaTexto
            '' "80-D-400-ST ACERO SIN REVESTIR-54-8-S02-MANUAL-400 - 1375-K-N-S1-4203"
            Dim txCodigo As String = ""
            txCodigo += String.Format("{0}{1}", busTexto("MODELO", l.Modelo), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("EJECUCION", l.Ejecucion), " | ")
            txCodigo += String.Format("{0} {1}{2}", "NW", l.NW, " | ")
            txCodigo += String.Format("{0}{1}", busTexto("MATERIAL", l.Material), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("AIRE", l.Aire), " | ")
            txCodigo += String.Format("{0}{1}", _MotoresService.sacaMotor(l.Motor).Texto, " | ")

            txCodigo += String.Format("{0}{1}", busTexto("MODO", l.Modo), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l.rVZUmin, l.rVZUmax)), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("COMPUERTA", l.Compuerta), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("FDS", l.FDS), " | ")
            txCodigo += String.Format("{0}", busTexto("BATERIA", l.Bateria))
            Return txCodigo
        End Function
        ''' <summary>
        ''' Reads "texto" from the current language table for a variable and option pair, returning
        ''' Nothing unless exactly one row matches. String.Format renders a Nothing argument as
        ''' empty text.
        ''' </summary>
        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "--") As String
            Dim sqlTEXTO As String = String.Format("var ='{0}' AND opc='{1}'", var, opc)
            Dim rowTEXTO() As DataRow = _textos.Select(sqlTEXTO)
            If rowTEXTO.Length = 1 Then
                Return rowTEXTO(0)("texto")
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' The pattern table holds only the size columns needed to evaluate a candidate.
        ''' </summary>
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .Columns.Add("B", GetType(Integer))
                .Columns.Add("H", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Result schema with main and "_bis" columns for every noise and water value. Values
        ''' written to Integer columns, such as VZU and AP, are converted to whole numbers when
        ''' stored.
        ''' </summary>
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String)) 'ok
                .Columns.Add("AIRE", GetType(String)) 'ok
                .Columns.Add("NW", GetType(Integer)) 'ok
                .Columns.Add("AREA", GetType(Double)) 'ok
                .Columns.Add("B", GetType(Integer)) 'ok
                .Columns.Add("H", GetType(Integer)) 'ok
                .Columns.Add("VZU", GetType(Integer)) 'ok
                .Columns.Add("VZU_bis", GetType(Integer)) 'ok
                .Columns.Add("AP", GetType(Integer)) 'ok
                .Columns.Add("VK", GetType(Double)) 'ok
                .Columns.Add("VK_bis", GetType(Double)) 'ok
                .Columns.Add("VZUmin", GetType(Integer)) 'ok
                .Columns.Add("VZUmax", GetType(Integer)) 'ok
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
                .Columns.Add("LWAab", GetType(Integer)) 'ok
                .Columns.Add("F63ab_bis", GetType(Integer))
                .Columns.Add("F125ab_bis", GetType(Integer))
                .Columns.Add("F250ab_bis", GetType(Integer))
                .Columns.Add("F500ab_bis", GetType(Integer))
                .Columns.Add("F1000ab_bis", GetType(Integer))
                .Columns.Add("F2000ab_bis", GetType(Integer))
                .Columns.Add("F4000ab_bis", GetType(Integer))
                .Columns.Add("F8000ab_bis", GetType(Integer))
                .Columns.Add("LWAab_bis", GetType(Integer)) 'ok
                .Columns.Add("LPst", GetType(Integer)) 'ok
                .Columns.Add("LPst_bis", GetType(Integer))
                .Columns.Add("LPab", GetType(Integer)) 'ok
                .Columns.Add("LPab_bis", GetType(Integer))
                .Columns.Add("IL63", GetType(Integer))
                .Columns.Add("IL125", GetType(Integer))
                .Columns.Add("IL250", GetType(Integer))
                .Columns.Add("IL500", GetType(Integer))
                .Columns.Add("IL1000", GetType(Integer))
                .Columns.Add("IL2000", GetType(Integer))
                .Columns.Add("IL4000", GetType(Integer))
                .Columns.Add("IL8000", GetType(Integer))
                .Columns.Add("CODIGO", GetType(String)) 'ok
                .Columns.Add("TEXTO", GetType(String)) 'ok
                .Columns.Add("PRECIO", GetType(Double))
                .Columns.Add("PG", GetType(String))
                .Columns.Add("DLLVERSION", GetType(String))
                .Columns.Add("FDS", GetType(String)) 'ok
                .Columns.Add("MODO", GetType(String)) 'ok
                .Columns.Add("COMPUERTA", GetType(String)) 'ok
                .Columns.Add("EJECUCION", GetType(String)) 'ok
                .Columns.Add("MATERIAL", GetType(String)) 'ok
                .Columns.Add("BATERIA", GetType(String)) 'ok
                .Columns.Add("MOTOR", GetType(String)) 'ok
                .Columns.Add("MOTORTEXTO", GetType(String))
                .Columns.Add("MOTORAJUSTEMINIMO", GetType(String))
                .Columns.Add("Altitud", GetType(Integer)) 'ok
                .Columns.Add("Traum", GetType(Double)) 'ok
                .Columns.Add("Tew", GetType(Double)) 'ok
                .Columns.Add("Tsw", GetType(Double)) 'ok
                .Columns.Add("Atw", GetType(Double)) 'ok
                .Columns.Add("Vw", GetType(Integer)) 'ok
                .Columns.Add("Qk", GetType(Double)) 'ok
                .Columns.Add("Apw", GetType(Double)) 'ok
                .Columns.Add("Apl", GetType(Double)) 'ok
                .Columns.Add("Atw_bis", GetType(Double)) 'ok
                .Columns.Add("Vw_bis", GetType(Integer)) 'ok
                .Columns.Add("Qk_bis", GetType(Double)) 'ok
                .Columns.Add("Apw_bis", GetType(Double)) 'ok
                .Columns.Add("Apl_bis", GetType(Double)) 'ok
                .Columns.Add("rVZUnom", GetType(Integer)) 'ok
                .Columns.Add("rVZUmin", GetType(Integer)) 'ok
                .Columns.Add("rVZUmax", GetType(Integer)) 'ok
                .Columns.Add("rTPmin", GetType(Integer)) 'ok
                .Columns.Add("rTPmax", GetType(Integer)) 'ok
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' Creates a detached row with every column filled: the user inputs copied from the fields
        ''' and every computed value set to 0 or empty. The calculations can then read any column,
        ''' and RowToObject never meets DBNull.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim nf As DataRow = dtModelos.NewRow
            nf("MODELO") = miModelo
            nf("EJECUCION") = miEjecucion
            nf("Aire") = miAire
            nf("NW") = 0
            nf("AREA") = 0
            nf("B") = 0
            nf("H") = 0
            nf("VZU") = 0
            nf("VZU_bis") = 0
            nf("VK") = 0
            nf("VK_bis") = 0
            nf("AP") = 0
            nf("VZUmin") = 0
            nf("VZUmax") = 0
            nf("F63str") = 0
            nf("F125str") = 0
            nf("F250str") = 0
            nf("F500str") = 0
            nf("F1000str") = 0
            nf("F2000str") = 0
            nf("F4000str") = 0
            nf("F8000str") = 0
            nf("LWAst") = 0
            nf("F63str_bis") = 0
            nf("F125str_bis") = 0
            nf("F250str_bis") = 0
            nf("F500str_bis") = 0
            nf("F1000str_bis") = 0
            nf("F2000str_bis") = 0
            nf("F4000str_bis") = 0
            nf("F8000str_bis") = 0
            nf("LWAst_bis") = 0
            nf("F63ab") = 0
            nf("F125ab") = 0
            nf("F250ab") = 0
            nf("F500ab") = 0
            nf("F1000ab") = 0
            nf("F2000ab") = 0
            nf("F4000ab") = 0
            nf("F8000ab") = 0
            nf("LWAab") = 0
            nf("F63ab_bis") = 0
            nf("F125ab_bis") = 0
            nf("F250ab_bis") = 0
            nf("F500ab_bis") = 0
            nf("F1000ab_bis") = 0
            nf("F2000ab_bis") = 0
            nf("F4000ab_bis") = 0
            nf("F8000ab_bis") = 0
            nf("LWAab_bis") = 0
            nf("LPst") = 0
            nf("LPst_bis") = 0
            nf("LPab") = 0
            nf("LPab_bis") = 0
            nf("IL63") = 0
            nf("IL125") = 0
            nf("IL250") = 0
            nf("IL500") = 0
            nf("IL1000") = 0
            nf("IL2000") = 0
            nf("IL4000") = 0
            nf("IL8000") = 0
            nf("CODIGO") = ""
            nf("TEXTO") = ""
            nf("FDS") = miFDS
            nf("COMPUERTA") = miCompuerta
            nf("MODO") = miModo
            nf("MATERIAL") = miMaterial
            nf("BATERIA") = miBateria
            nf("MOTOR") = miMotor
            nf("MOTORTEXTO") = miMotorTexto
            ' The motor service is asked for the selected motor again for each new row to get its
            ' AjusteMin.
            nf("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
            nf("Altitud") = miAltitud
            nf("Traum") = miTraum
            nf("Tew") = miTew
            nf("Tsw") = miTsw
            nf("Vw") = miVw
            nf("Atw") = 0
            nf("Qk") = 0
            nf("Apw") = 0
            nf("Apl") = 0
            ' Both water-flow columns start from the input Vw; calculoATW replaces them, and
            ' calculoVW leaves them unchanged.
            nf("Vw_bis") = miVw
            nf("Atw_bis") = 0
            nf("Qk_bis") = 0
            nf("Apw_bis") = 0
            nf("Apl_bis") = 0
            nf("PRECIO") = 0
            nf("PG") = ""
            nf("rVZUnom") = 0
            nf("rVZUmin") = 0
            nf("rVZUmax") = 0
            nf("rTPmin") = 0
            nf("rTPmax") = 0
            ' Stamps each row with the version of the assembly containing this class.
            nf("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            Return nf
        End Function

        ''' <summary>
        ''' Any failed conversion is passed on to the caller, so that row is not added to dtModelos
        ''' without a matching object in the list.
        ''' </summary>
        Private Sub RowToObject(ByVal l As DataRow)
            Try
                Dim nuevoPiano As New Reguladores.objPIANOnew
                'pasamos los valores del DR
                nuevoPiano.MODELO = l("MODELO")
                nuevoPiano.NW = If(IsDBNull(l("NW")), 0, l("NW"))
                nuevoPiano.AREA = l("AREA")
                nuevoPiano.B = l("B")
                nuevoPiano.H = l("H")
                nuevoPiano.VZU = l("VZU")
                nuevoPiano.VZU_bis = l("VZU_bis")
                nuevoPiano.AP = l("AP")
                nuevoPiano.VK = l("VK")
                nuevoPiano.VK_bis = l("VK_bis")
                nuevoPiano.VZUmin = l("VZUmin")
                nuevoPiano.VZUmax = l("VZUmax")
                nuevoPiano.F63str = l("F63str")
                nuevoPiano.F125str = l("F125str")
                nuevoPiano.F250str = l("F250str")
                nuevoPiano.F500str = l("F500str")
                nuevoPiano.F1000str = l("F1000str")
                nuevoPiano.F2000str = l("F2000str")
                nuevoPiano.F4000str = l("F4000str")
                nuevoPiano.F8000str = l("F8000str")
                nuevoPiano.LWAst = l("LWAst")
                nuevoPiano.F63str_bis = l("F63str_bis")
                nuevoPiano.F125str_bis = l("F125str_bis")
                nuevoPiano.F250str_bis = l("F250str_bis")
                nuevoPiano.F500str_bis = l("F500str_bis")
                nuevoPiano.F1000str_bis = l("F1000str_bis")
                nuevoPiano.F2000str_bis = l("F2000str_bis")
                nuevoPiano.F4000str_bis = l("F4000str_bis")
                nuevoPiano.F8000str_bis = l("F8000str_bis")
                nuevoPiano.LWAst_bis = l("LWAst_bis")
                nuevoPiano.F63ab = l("F63ab")
                nuevoPiano.F125ab = l("F125ab")
                nuevoPiano.F250ab = l("F250ab")
                nuevoPiano.F500ab = l("F500ab")
                nuevoPiano.F1000ab = l("F1000ab")
                nuevoPiano.F2000ab = l("F2000ab")
                nuevoPiano.F4000ab = l("F4000ab")
                nuevoPiano.F8000ab = l("F8000ab")
                nuevoPiano.LWAab = l("LWAab")
                nuevoPiano.F63ab_bis = l("F63ab_bis")
                nuevoPiano.F125ab_bis = l("F125ab_bis")
                nuevoPiano.F250ab_bis = l("F250ab_bis")
                nuevoPiano.F500ab_bis = l("F500ab_bis")
                nuevoPiano.F1000ab_bis = l("F1000ab_bis")
                nuevoPiano.F2000ab_bis = l("F2000ab_bis")
                nuevoPiano.F4000ab_bis = l("F4000ab_bis")
                nuevoPiano.F8000ab_bis = l("F8000ab_bis")
                nuevoPiano.LWAab_bis = l("LWAab_bis")
                nuevoPiano.LPst = l("LPst")
                nuevoPiano.LPab = l("LPab")
                nuevoPiano.LPst_bis = l("LPst_bis")
                nuevoPiano.LPab_bis = l("LPab_bis")
                nuevoPiano.IL63 = l("IL63")
                nuevoPiano.IL125 = l("IL125")
                nuevoPiano.IL250 = l("IL250")
                nuevoPiano.IL500 = l("IL500")
                nuevoPiano.IL1000 = l("IL1000")
                nuevoPiano.IL2000 = l("IL2000")
                nuevoPiano.IL4000 = l("IL4000")
                nuevoPiano.IL8000 = l("IL8000")
                nuevoPiano.Altitud = l("Altitud")
                nuevoPiano.Traum = l("Traum")
                nuevoPiano.Tew = l("Tew")
                nuevoPiano.Tsw = l("Tsw")
                nuevoPiano.Vw = l("Vw")
                nuevoPiano.Atw = l("Atw")
                nuevoPiano.Qk = l("Qk")
                nuevoPiano.Apw = l("Apw")
                nuevoPiano.Apl = l("Apl")
                nuevoPiano.Vw_bis = l("Vw_bis")
                nuevoPiano.Atw_bis = l("Atw_bis")
                nuevoPiano.Qk_bis = l("Qk_bis")
                nuevoPiano.Apw_bis = l("Apw_bis")
                nuevoPiano.Apl_bis = l("Apl_bis")
                nuevoPiano.CODIGO = l("CODIGO")
                nuevoPiano.TEXTO = l("TEXTO")
                nuevoPiano.PRECIO = l("PRECIO")
                nuevoPiano.PG = l("PG")
                nuevoPiano.DLLVERSION = l("DLLVERSION")
                nuevoPiano.AIRE = l("AIRE")
                nuevoPiano.FDS = l("FDS")
                nuevoPiano.MODO = l("MODO")
                nuevoPiano.COMPUERTA = l("COMPUERTA")
                nuevoPiano.EJECUCION = l("EJECUCION")
                nuevoPiano.MATERIAL = l("MATERIAL")
                nuevoPiano.BATERIA = l("BATERIA")
                nuevoPiano.MOTOR = l("MOTOR")
                nuevoPiano.MOTORTEXTO = l("MOTORTEXTO")
                nuevoPiano.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")
                nuevoPiano.rVZUnom = l("rVZUnom")
                nuevoPiano.rVZUmin = l("rVZUmin")
                nuevoPiano.rVZUmax = l("rVZUmax")
                nuevoPiano.rTPmin = l("rTPmin")
                nuevoPiano.rTPmax = l("rTPmax")
                _listPIANOnew.Add(nuevoPiano)
            Catch ex As Exception
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' 351.5 divided by the room temperature in kelvin: Traum 20 gives 351.5/293.15 ≈ 1.199.
        ''' </summary>
        Public Function DL(ByRef l As DataRow) As Double
            Return 351.5 / (l("Traum") + 273.15)
        End Function
        ''' <summary>
        ''' Cubic in Tew, scaled by 1000: Tew 60 gives about 4181.7.
        ''' </summary>
        Public Function cpw(ByRef l As DataRow) As Double
            Return (-0.00000017871 * (l("Tew") ^ 3) + 0.000038298 * (l("Tew") ^ 2) - 0.0020963 * (l("Tew")) + 4.2082) * 1000
        End Function
        ''' <summary>
        ''' Quadratic in Tew, scaled by 1000: Tew 60 gives about 983.2.
        ''' </summary>
        Public Function DW1(ByRef l As DataRow) As Double
            Return (-0.0000025909 * l("Tew") ^ 2 - 0.00019862 * l("Tew") + 1.0044732) * 1000
        End Function
        ''' <summary>
        ''' Same formula as DW1 but evaluated at Tsw.
        ''' </summary>
        Public Function DW2(ByRef l As DataRow) As Double
            Return (-0.0000025909 * l("Tsw") ^ 2 - 0.00019862 * l("Tsw") + 1.0044732) * 1000
        End Function
        ''' <summary>
        ''' Barometric pressure from altitude: 101.325 at 0 m and about 89.87 at 1000 m.
        ''' </summary>
        Public Function P(ByRef l As DataRow) As Double
            Return 101.325 * (1 - 0.0000225692 * l("Altitud")) ^ 5.2561
        End Function
        ''' <summary>
        ''' Divides Q by 0.03 + 0.97·(101.325/P)^0.8, which is 1 at sea level. At 1000 m the divisor
        ''' is about 1.098, so Q drops by roughly 9 %.
        ''' </summary>
        Public Function corQAlt(ByVal Q As Double, ByRef la As DataRow) As Double
            Return Q / (0.03 + 0.97 * (101.325 / P(la)) ^ 0.8)
        End Function
        ''' <summary>
        ''' Fixed-point solve of the coil output for a given inlet and outlet water temperature. It
        ''' guesses the output with a unit water term, derives the water mass flow from the heat
        ''' balance, re-evaluates the fit and repeats until two results differ by at most 0.1 %.
        ''' </summary>
        Private Sub calculoATW(ByRef la As DataRow, ByVal k As DataRow, Optional ByVal bis As Boolean = False)
            ' Mean water temperature minus room temperature: Tew 60, Tsw 50 and Traum 20 give 35.
            Dim Dta As Double = (la("Tew") + la("Tsw")) / 2 - la("Traum") 'diferencia de temperaturas ausa-T entrada/temper agua salida
            Dim Vzu As Double = If(bis, la("VZU_BIS"), la("VZU"))
            ' The air flow is weighted by DL and divided by 3600, turning the hourly figure into a
            ' per-second one.
            Vzu = Vzu * DL(la) / 3600
            Dim Vk As Double = 1
            ' With Vk = 1 every term holding Log(Vk) is zero, so the first estimate depends only
            ' on Dta and the air flow.
            Dim Qk00 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Vk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Vk) * Math.Log(Vk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Vk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Vk) * Math.Log(Vzu) * k("C1M1")), la)
            ' Water mass flow from the heat balance: output 2 with cpw 4181.7 and a 10 K drop
            ' gives 2000/41817 ≈ 0.0478.
            Dim DTk0 As Double = 1000 * Qk00 / (cpw(la) * (la("Tew") - la("Tsw")))
            Dim Qk0 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(DTk0) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(DTk0) * Math.Log(DTk0) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(DTk0) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(DTk0) * Math.Log(Vzu) * k("C1M1")), la)
            While True
                ' A NaN, such as the log of a nonpositive Dta or of a negative flow when Tsw
                ' exceeds Tew, ends the method without writing results.
                If Double.IsNaN(Qk00) OrElse Double.IsNaN(Qk0) OrElse Double.IsNaN(DTk0) Then
                    Exit Sub
                End If
                ' Stops when the relative change between successive outputs is at most 0.1 %; this
                ' loop has no iteration cap.
                If Math.Abs((Qk00 - Qk0) / Qk0 * 100) <= 0.1 Then
                    Exit While
                Else
                    Qk00 = Qk0
                    DTk0 = 1000 * Qk00 / (cpw(la) * (la("Tew") - la("Tsw")))
                    Qk0 = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(DTk0) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(DTk0) * Math.Log(DTk0) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(DTk0) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(DTk0) * Math.Log(Vzu) * k("C1M1")), la)
                End If

            End While
            ' The bis flag only picks which set of columns receives the results.
            If bis Then
                ' Mass flow back to an hourly volume: DTk0 0.1 with DW1 983.2 gives
                ' 3600000·0.1/983.2 ≈ 366.2, stored as 366.
                la("Vw_bis") = Math.Round(3600000 * DTk0 / DW1(la), 0)
                la("Qk_bis") = Math.Round(Qk0, 1)
                la("Atw_bis") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Apw_bis") = Math.Round(Math.Exp(k("WB0") + Math.Log(DTk0) * k("WC1")), 1)
                la("Apl_bis") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            Else
                la("Vw") = Math.Round(3600000 * DTk0 / DW1(la), 0)
                la("Qk") = Math.Round(Qk0, 1)
                la("Atw") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Apw") = Math.Round(Math.Exp(k("WB0") + Math.Log(DTk0) * k("WC1")), 1)
                la("Apl") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            End If
        End Sub
        ''' <summary>
        ''' Fixed-point solve of the coil output and outlet temperature for a given water flow. It
        ''' uses the same fit and the same 0.1 % stop rule as calculoATW but is capped at 20
        ''' iterations, and it writes results after the cap even if not converged.
        ''' </summary>
        Private Sub calculoVW(ByRef la As DataRow, ByVal k As DataRow, Optional ByVal bis As Boolean = False)
            ' Volume flow to mass flow: Vw 360 with DW1 983.2 gives 360·983.2/3600/1000 ≈ 0.0983.
            Dim Dtk As Double = la("Vw") * DW1(la) / 3600 / 1000 'calculo caudal másico de agua
            Dim Vzu As Double = If(bis, la("VZU_BIS"), la("VZU"))
            Vzu = Vzu * DL(la) / 3600
            ' Stands in for the temperature-difference term in the first estimate only; later
            ' passes use the Dta derived from Tsw0.
            Dim Vk As Double = 30
            Dim Qk00 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Vk) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Vk) * Math.Log(Vk) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Vk) * Math.Log(Dtk) * k("N1C1") + Math.Log(Vk) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
            ' The outlet temperature follows from the heat balance: Tew 60, output 2, cpw 4181.7
            ' and mass flow 0.0983 give about 60 − 4.87 = 55.1.
            Dim Tsw0 As Double = la("Tew") - Qk00 * 1000 / (cpw(la) * Dtk)
            Dim Dta As Double = ((la("Tew") + Tsw0) / 2 - la("Traum"))
            Dim Qk0 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Dtk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
            Dim cont As Integer = 0
            ' Each pass recomputes the outlet temperature, the mean-temperature difference and the
            ' output; a NaN in any of them ends the method without writing results.
            While cont < 20
                If Not (Double.IsNaN(Qk00) OrElse Double.IsNaN(Qk0) OrElse Double.IsNaN(Tsw0) OrElse Double.IsNaN(Dta)) Then
                    If Math.Abs((Qk00 - Qk0) / Qk0 * 100) <= 0.1 Then Exit While
                    Qk00 = Qk0
                    Tsw0 = la("Tew") - Qk00 * 1000 / (cpw(la) * Dtk)
                    Dta = ((la("Tew") + Tsw0) / 2 - la("Traum"))
                    Qk0 = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Dtk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
                Else
                    Exit Sub
                End If
                cont += 1
            End While
            If bis Then
                ' Both branches overwrite the row's Tsw, and the temperature drop is then taken
                ' from this rounded value.
                la("Tsw") = Math.Round(Tsw0, 1)
                la("Atw_bis") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Qk_bis") = Math.Round(Qk0, 1)
                la("Apw_bis") = Math.Round(Math.Exp(k("WB0") + Math.Log(Dtk) * k("WC1")), 1)
                la("Apl_bis") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            Else
                la("Tsw") = Math.Round(Tsw0, 1)
                la("Atw") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Qk") = Math.Round(Qk0, 1)
                la("Apw") = Math.Round(Math.Exp(k("WB0") + Math.Log(Dtk) * k("WC1")), 1)
                la("Apl") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing unless exactly one battery row matches the row's NW and BATERIA.
        ''' </summary>
        Private Function buscaCoeBat(ByVal linACT As System.Data.DataRow) As System.Data.DataRow
            'función que busca los coeficientes para calcular los datos de VW y ATW
            Dim sqlBateria = String.Format("NW = {0} AND BATERIA = '{1}'", linACT("NW"), linACT("BATERIA"))
            Dim rowsBateria() As DataRow = baterias.Tables(1).Select(sqlBateria)
            If rowsBateria.Length = 1 Then
                Return rowsBateria(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' True when Vw lies in the battery's VWMIN…VWMAX and Atw in AtwLim, with the same checks
        ''' on the "_bis" values when bis is set. Both bounds are inclusive.
        ''' </summary>
        Private Function lineaValidaAgua(ByVal l As DataRow, Optional ByVal bis As Boolean = False) As Boolean
            Dim vwMin As Double = buscaCoeBat(l)("VWMIN")
            Dim vwMax As Double = buscaCoeBat(l)("VWMAX")
            If l("Vw") < vwMin Or l("Vw") > vwMax Then
                Return False
            ElseIf l("Atw") < AtwLim(0) Or l("Atw") > AtwLim(1) Then
                Return False
            Else
                ' The lower-end values are checked only after the main values pass, so a failure
                ' at either end rejects the row.
                If bis Then
                    If l("Vw_bis") < vwMin Or l("Vw_bis") > vwMax Then
                        Return False
                    ElseIf l("Atw_bis") < AtwLim(0) Or l("Atw_bis") > AtwLim(1) Then
                        Return False
                    End If
                End If
                Return True
            End If
        End Function

    End Class
End Namespace
