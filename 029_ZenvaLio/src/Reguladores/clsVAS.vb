Imports ZenvaLio.calculo
Imports ZenvaLio.datos

Namespace Reguladores
    ''' <summary>
    ''' Selection engine for the VAS family (plenum box with regulator, coil and transition piece).
    ''' It reads the model, flow noise, radiated noise, coil, pressure and text tables of
    ''' clsDatosVAS once, and the insertion losses through VASRuidosService. Iniciame picks the
    ''' sizes of the model; llenaModelos keeps those that pass the airflow, minimum pressure, noise
    ''' and, when a coil is asked for, water checks, and fills both dtModelos and the objVAS list.
    ''' </summary>
    Public Class clsVAS
        Implements IVAS
        ''' <summary>
        ''' Every VVarea call here receives the catalogue AREA multiplied by 1,000,000.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' All catalogue DataSets and the texts are read from it, the catalogues once in the
        ''' constructor.
        ''' </summary>
        Protected SLdata As New datos.clsDatosVAS

        ''' <summary>
        ''' Gives the correction subtracted from LWAst to get LPst, from the hydraulic diameter and
        ''' the speed.
        ''' </summary>
        Protected _klp As Reguladores.kLP.Services.IkLPService
        ''' <summary>
        ''' Supplies the insertion losses per size, air and execution. When it returns Nothing, the
        ''' IL columns keep 0.
        ''' </summary>
        Protected _ruidosVAS As RuidosVAS.Services.IVASRuidosService
        ''' <summary>
        ''' Filled in step with dtModelos: each accepted size becomes one objVAS here and one row
        ''' there, in the same order.
        ''' </summary>
        Dim _listVAS As New List(Of Reguladores.objVAS)
        ''' <summary>
        ''' Result table. Its columns come from creaModelos, its rows only from unaVAS, and Iniciame
        ''' empties it.
        ''' </summary>
        Dim dtModelos As New DataTable
        ''' <summary>
        ''' Sizes of the current model that passed the NW and REGLER filters, sorted by NW.
        ''' llenaModelos works through these rows.
        ''' </summary>
        Dim dtPatron As New DataTable
        Dim _textos As New DataTable
        ''' <summary>
        ''' Of this and each other catalogue DataSet, only the table at index 1 is read.
        ''' </summary>
        Dim dsReguladores As New DataSet
        ''' <summary>
        ''' Flow-noise table read by buscaRuido for the ST columns.
        ''' </summary>
        Dim ruidoflujo As New DataSet
        ''' <summary>
        ''' Radiated-noise table, keyed also on FDS.
        ''' </summary>
        Dim ruidoradiado As New DataSet
        ''' <summary>
        ''' Coil table with VWMIN, VWMAX and the solver coefficients. buscaCoeBat needs one row per
        ''' NW and BATERIA.
        ''' </summary>
        Dim baterias As New DataSet
        ''' <summary>
        ''' Pressure coefficients B0 for ApMin, one row per model-air key and NW.
        ''' </summary>
        Dim presiones As New DataSet
        ''' <summary>
        ''' Rows accepted since the last Iniciame.
        ''' </summary>
        Dim miConteo As Integer
        ''' <summary>
        ''' Candidate sizes found by llenaPatron, whether or not they pass.
        ''' </summary>
        Dim miTotal As Integer
        Dim miMensaje As String
        ''' <summary>
        ''' Selects the catalogue rows and is written into MODELO of every row.
        ''' </summary>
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
        Dim miJunta As String
        Dim miUnion As String
        ''' <summary>
        ''' NW is the size filter (0 for none), and NWX is the operator code that calGen.xOper turns
        ''' into a comparison.
        ''' </summary>
        Dim miNW As Integer
        Dim miNWX As Integer
        ''' <summary>
        ''' Upper operating point as flow and speed. When one of them is 0, unaVAS derives it from
        ''' the other.
        ''' </summary>
        Dim miVzu As Integer
        ''' <summary>
        ''' Lower operating point. If either bis value is non-zero, every size is calculated in
        ''' range mode.
        ''' </summary>
        Dim miVzuBis As Integer
        Dim miVs As Double
        Dim miVsBis As Double
        ''' <summary>
        ''' Available pressure. A size whose ApMin at either point exceeds it is rejected.
        ''' </summary>
        Dim miAP As Double
        ''' <summary>
        ''' Ceilings for the LWA of radiated (AB) and flow (ST) noise.
        ''' </summary>
        Dim miLwaAB As Double
        Dim miLwaST As Double
        ''' <summary>
        ''' Velocity band for VK (the form sends the motor's vsMin/vsMax), low first.
        ''' </summary>
        Dim limVs As Integer() = {1, 7}
        ''' <summary>
        ''' Room temperature, water inlet and outlet temperatures, water flow and altitude for the
        ''' coil calculation.
        ''' </summary>
        Dim miTraum As Double
        Dim miTew As Double
        Dim miTsw As Double
        Dim miVw As Integer
        Dim miAltitud As Integer
        ''' <summary>
        ''' The languages Idioma accepts. Anything else falls back to the first, DE.
        ''' </summary>
        Protected lengList As New List(Of String)(New String() {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
        Dim _lengua As String = lengList.First
        ''' <summary>
        ''' Cleared by Iniciame and raised by unaVAS.
        ''' </summary>
        Protected psMin As Boolean = False
        ''' <summary>
        ''' sacaMotor gives the REGLER used by llenaPatron and the motor text used by sacaTexto.
        ''' </summary>
        Protected _MotoresService As IMotoresVAS = New MotoresVAS
        Private _TraumLim As Double()
        Private _TewLim As Double()
        Private _TswLim As Double()
        Private _AtwLim As Double()
        Private _AltitudLim As Double()
        ''' <summary>
        ''' Column suffixes used by pasaRuido. Index i matches element i of a noise array.
        ''' </summary>
        Protected bandas As String() = {"63", "125", "250", "500", "1000", "2000", "4000", "8000"}

        Sub New()
            'constructor vacío para el DI
            TraumLim = New Double() {10, 25}
            ' Loads every catalogue and text table and builds the empty PATRON and REGULADORES
            ' tables, so Iniciame can run on a fresh instance.
            TewLim = New Double() {35, 80}
            TswLim = New Double() {30, 75}
            AtwLim = New Double() {5, 20}
            AltitudLim = New Double() {0, 3500}
            _klp = New Reguladores.kLP.Services.kLPService
            _ruidosVAS = New RuidosVAS.Services.VASRuidosService
            dsReguladores = SLdata.sacaModelos()
            ruidoflujo = SLdata.sacaRuidoFlujo()
            ruidoradiado = SLdata.sacaRuidoRadiado()
            baterias = SLdata.sacaBaterias()
            presiones = SLdata.sacaPresiones()
            ' At this point _lengua is still DE, the default, and Idioma reloads the texts.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            creaPatron()
            creaModelos()
        End Sub

        WriteOnly Property Idioma As String Implements IVAS.Idioma
            Set(ByVal value As String)
                ' An unknown code such as "XX" becomes DE, not EN. EN is then used only if DE has
                ' no texts.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property
        ''' <summary>
        ''' Set when a size fails the minimum-pressure check.
        ''' </summary>
        Public ReadOnly Property PresionMinima() As Boolean
            Get
                ' Only tells that at least one size failed the pressure check since Iniciame.
                ' Other sizes may still have been accepted.
                Return psMin
            End Get
        End Property
        Public ReadOnly Property Mensaje As String Implements IVAS.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador As Integer Implements IVAS.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total As Integer Implements IVAS.Total
            Get
                Return miTotal
            End Get
        End Property
        ''' <summary>
        ''' Exposes the motor service, so callers see the same motors that llenaPatron and sacaTexto
        ''' use.
        ''' </summary>
        ReadOnly Property MotoresNew() As MotoresVAS Implements IVAS.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property
        ''' <summary>
        ''' Must be set before Iniciame, since llenaPatron filters on it and nuevalinea copies it
        ''' into every row.
        ''' </summary>
        WriteOnly Property Modelo() As String Implements IVAS.Modelo
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property
        WriteOnly Property Aire() As String Implements IVAS.Aire
            Set(ByVal value As String)
                miAire = value
            End Set
        End Property
        ''' <summary>
        ''' Must be set before Iniciame, since llenaPatron reads this motor's REGLER.
        ''' </summary>
        WriteOnly Property Motor() As String Implements IVAS.Motor
            Set(ByVal value As String)
                miMotor = value
            End Set
        End Property
        WriteOnly Property MotorTexto() As String Implements IVAS.MotorTexto
            Set(ByVal value As String)
                miMotorTexto = value
            End Set
        End Property
        WriteOnly Property FDS() As String Implements IVAS.FDS
            Set(ByVal value As String)
                miFDS = value
            End Set
        End Property
        ''' <summary>
        ''' Coil code. It keys buscaCoeBat and goes into CODIGO and TEXTO.
        ''' </summary>
        WriteOnly Property Bateria() As String Implements IVAS.Bateria
            Set(ByVal value As String)
                miBateria = value
            End Set
        End Property
        WriteOnly Property Material() As String Implements IVAS.Material
            Set(ByVal value As String)
                miMaterial = value
            End Set
        End Property
        WriteOnly Property Junta() As String Implements IVAS.Junta
            Set(ByVal value As String)
                miJunta = value
            End Set
        End Property
        WriteOnly Property Modo() As String Implements IVAS.Modo
            Set(ByVal value As String)
                miModo = value
            End Set
        End Property
        WriteOnly Property Ejecucion() As String Implements IVAS.Ejecucion
            Set(ByVal value As String)
                miEjecucion = value
            End Set
        End Property
        WriteOnly Property Compuerta() As String Implements IVAS.Compuerta
            Set(ByVal value As String)
                miCompuerta = value
            End Set
        End Property
        WriteOnly Property Union() As String Implements IVAS.Union
            Set(ByVal value As String)
                miUnion = value
            End Set
        End Property
        ''' <summary>
        ''' Operator code for the NW filter. It has effect only when NW is not 0.
        ''' </summary>
        WriteOnly Property NWX() As Integer Implements IVAS.NWX
            Set(ByVal value As Integer)
                miNWX = value
            End Set
        End Property
        WriteOnly Property NW() As Integer Implements IVAS.NW
            Set(ByVal value As Integer)
                miNW = value
            End Set
        End Property
        ''' <summary>
        ''' Upper flow. A value of 0 lets unaVAS derive it from VS.
        ''' </summary>
        WriteOnly Property VZU() As Integer Implements IVAS.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property
        ''' <summary>
        ''' When this and VSbis are both 0, the calculation stays in single-point mode.
        ''' </summary>
        WriteOnly Property VZUbis() As Integer Implements IVAS.VZUbis
            Set(ByVal value As Integer)
                miVzuBis = value
            End Set
        End Property
        WriteOnly Property VS() As Double Implements IVAS.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property
        WriteOnly Property VSbis() As Double Implements IVAS.VSbis
            Set(ByVal value As Double)
                miVsBis = value
            End Set
        End Property
        ''' <summary>
        ''' Replaces the default band of 1 to 7. It needs two elements, low first, since unaVAS
        ''' reads indexes 0 and 1.
        ''' </summary>
        WriteOnly Property limitesVS() As Integer() Implements IVAS.limitesVS
            Set(ByVal value As Integer())
                limVs = value
            End Set
        End Property
        WriteOnly Property AP() As Double Implements IVAS.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property
        WriteOnly Property LwaAB() As Double Implements IVAS.LwaAB
            Set(ByVal value As Double)
                miLwaAB = value
            End Set
        End Property
        WriteOnly Property LwaST() As Double Implements IVAS.LwaST
            Set(ByVal value As Double)
                miLwaST = value
            End Set
        End Property
        ''' <summary>
        ''' Altitude for the P and corQAlt correction of coil output.
        ''' </summary>
        WriteOnly Property Altitud() As Integer Implements IVAS.Altitud
            Set(ByVal value As Integer)
                miAltitud = value
            End Set
        End Property
        WriteOnly Property Traum() As Double Implements IVAS.Traum
            Set(ByVal value As Double)
                miTraum = value
            End Set
        End Property
        WriteOnly Property Tew() As Double Implements IVAS.Tew
            Set(ByVal value As Double)
                miTew = value
            End Set
        End Property
        ''' <summary>
        ''' Outlet temperature. When it is non-zero and Vw is 0, it drives calculoATW.
        ''' </summary>
        WriteOnly Property Tsw() As Double Implements IVAS.Tsw
            Set(ByVal value As Double)
                miTsw = value
            End Set
        End Property
        ''' <summary>
        ''' Water flow. When it is non-zero and Tsw is 0, it drives calculoVW.
        ''' </summary>
        WriteOnly Property Vw() As Integer Implements IVAS.Vw
            Set(ByVal value As Integer)
                miVw = value
            End Set
        End Property
        ''' <summary>
        ''' The defaults are set in the constructor. lineaValidaAgua checks Atw against AtwLim.
        ''' </summary>
        Property TraumLim() As Double() Implements IVAS.TraumLim
            Get
                Return _TraumLim
            End Get
            Set(ByVal value As Double())
                _TraumLim = value
            End Set
        End Property
        Property TewLim() As Double() Implements IVAS.TewLim
            Get
                Return _TewLim
            End Get
            Set(ByVal value As Double())
                _TewLim = value
            End Set
        End Property
        Property TswLim() As Double() Implements IVAS.TswLim
            Get
                Return _TswLim
            End Get
            Set(ByVal value As Double())
                _TswLim = value
            End Set
        End Property
        Property AtwLim() As Double() Implements IVAS.AtwLim
            Get
                Return _AtwLim
            End Get
            Set(ByVal value As Double())
                _AtwLim = value
            End Set
        End Property
        Property AltitudLim() As Double() Implements IVAS.AltitudLim
            Get
                Return _AltitudLim
            End Get
            Set(ByVal value As Double())
                _AltitudLim = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the live table, so rows a caller changes or removes are changed in this instance
        ''' too.
        ''' </summary>
        Function getModelos() As DataTable Implements IVAS.getModelos
            Return dtModelos
        End Function
        ''' <summary>
        ''' The live list, which Iniciame clears.
        ''' </summary>
        ReadOnly Property GetVAS() As List(Of objVAS) Implements IVAS.GetVAS
            Get
                Return _listVAS
            End Get
        End Property

        ''' <summary>
        ''' Call after the inputs are set and before llenaModelos.
        ''' </summary>
        Public Sub Iniciame() Implements IVAS.Iniciame
            ' The tables must be emptied first because llenaPatron and unaVAS only append.
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVAS.Clear()
            psMin = False
            ' Reads miModelo, miNW, miNWX and miMotor, so these inputs must already be set.
            llenaPatron()
            miConteo = 0
        End Sub
        Private Sub llenaPatron()
            ' A REGLER of 99 from the motor means no REGLER filter is added.
            Dim miREGLER As Integer = _MotoresService.sacaMotor(miMotor).Regler
            Dim sqlModelo = String.Format("MODELO = '{0}'", miModelo)
            ' NW = 0 means no size filter.
            If miNW <> 0 Then sqlModelo = sqlModelo & String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            ' Example: a motor with REGLER 2 adds " AND REGLER = 2".
            If Not miREGLER = 99 Then sqlModelo = sqlModelo & String.Format(" AND REGLER = {0}", miREGLER)
            ' Sorting on NW makes both dtPatron and the results run from the smallest size up.
            For Each r In dsReguladores.Tables(1).Select(sqlModelo, "NW")
                dtPatron.ImportRow(r)
            Next
            ' Counts candidates before any check, so Total can exceed Contador.
            miTotal = dtPatron.Rows.Count
        End Sub
        Sub llenaModelos() Implements IVAS.llenaModelos
            ' Each size is tried on its own, and one failing size does not stop the rest.
            For Each rPatron As DataRow In dtPatron.Rows
                ' Range mode when either lower bound is given: VZU/VS are then the upper point and
                ' the bis values the lower one.
                unaVAS(rPatron, miVzuBis <> 0 Or miVsBis <> 0)
            Next
        End Sub
        ''' <summary>
        ''' Builds one candidate row for a size and adds it only if flow, pressure, noise and water
        ''' checks all pass. In range mode both points are checked.
        ''' </summary>
        Private Sub unaVAS(ByVal linea As DataRow, ByVal bis As Boolean)
            ' The new row already holds the inputs and zeros. It becomes part of dtModelos only at
            ' the end of this method.
            Dim nuevaFila As DataRow = nuevalinea(dtModelos)
            nuevaFila("NW") = linea("NW")
            nuevaFila("AREA") = linea("AREA")
            nuevaFila("B") = linea("B")
            nuevaFila("H") = linea("H")
            nuevaFila("AP") = miAP
            ' Example: AREA 0.1 and VS 3 give 100,000 / 1000 × 3 × 3.6 = 1080.
            nuevaFila("VZU") = If(miVzu = 0, calGen.VVarea(nuevaFila("AREA") * 1000000, miVs, 0), miVzu)
            ' The reverse: VZU 1080 on the same area gives 1080 × 1000 / (100,000 × 3.6) = 3.0.
            nuevaFila("VK") = If(miVs = 0, calGen.VVarea(nuevaFila("AREA") * 1000000, miVzu, 1), miVs)
            If bis Then
                nuevaFila("VZU_bis") = If(miVzuBis = 0, calGen.VVarea(nuevaFila("AREA") * 1000000, miVsBis, 0), miVzuBis)
                nuevaFila("VK_bis") = If(miVsBis = 0, calGen.VVarea(nuevaFila("AREA") * 1000000, miVzuBis, 1), miVsBis)
            End If
            ' With the default band of 1 to 7 and AREA 0.1, this gives 360 and 2520.
            nuevaFila("VZUmin") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(0), 0)
            nuevaFila("VZUmax") = calGen.VVarea(nuevaFila("AREA") * 1000000, limVs(1), 0)
            ' Rounding only now keeps the flows above computed from the full area.
            nuevaFila("AREA") = Math.Round(CDbl(linea("AREA")), 3)
            ' The lower point of a range is the bis one; with a single point both are VZU/VK.
            Dim vzuBajo As Integer = If(bis, nuevaFila("VZU_bis"), nuevaFila("VZU"))
            Dim vkBajo As Double = If(bis, nuevaFila("VK_bis"), nuevaFila("VK"))
            ' Example: B0 0.0002 and VZU 1000 need 200, so an AP of 150 fails. The size is dropped
            ' and psMin is raised.
            If nuevaFila("AP") < ApMin(nuevaFila("VZU"), sKpa(nuevaFila)) Or nuevaFila("AP") < ApMin(vzuBajo, sKpa(nuevaFila)) Then
                psMin = True
                Exit Sub
            End If
            ' With VZUmin 360 and VZUmax 2520, a range of 300 to 2000 fails on its lower end.
            If vzuBajo < nuevaFila("VZUmin") Or nuevaFila("VZU") > nuevaFila("VZUmax") Then Exit Sub
            ' Speeds are checked against limVs itself, which can reject a size that the rounded
            ' flows let through.
            If vkBajo < limVs(0) Or nuevaFila("VK") > limVs(1) Then Exit Sub

            ' Flow noise is keyed on model, size and air. Radiated noise is also keyed on FDS.
            Dim filtroST As String = String.Format("modelo = '{0}' AND NW = {1} AND AIRE = '{2}'", nuevaFila("MODELO"), nuevaFila("NW"), nuevaFila("AIRE"))
            Dim filtroAB As String = filtroST & String.Format(" AND FDS = '{0}'", nuevaFila("FDS"))
            ' Noise is read at the available pressure and the upper speed. Element 8 is the LWA
            ' compared with the ceiling.
            Dim RuidoST As Double() = buscaRuido(ruidoflujo.Tables(1), filtroST, nuevaFila("AP"), nuevaFila("VK"))
            If RuidoST Is Nothing OrElse RuidoST(8) > miLwaST Then Exit Sub
            Dim RuidoAB As Double() = buscaRuido(ruidoradiado.Tables(1), filtroAB, nuevaFila("AP"), nuevaFila("VK"))
            If RuidoAB Is Nothing OrElse RuidoAB(8) > miLwaAB Then Exit Sub
            Dim RuidoST_bis As Double() = Nothing
            Dim RuidoAB_bis As Double() = Nothing
            ' In range mode, the lower speed must meet the same ceilings.
            If bis Then
                RuidoST_bis = buscaRuido(ruidoflujo.Tables(1), filtroST, nuevaFila("AP"), nuevaFila("VK_bis"))
                If RuidoST_bis Is Nothing OrElse RuidoST_bis(8) > miLwaST Then Exit Sub
                RuidoAB_bis = buscaRuido(ruidoradiado.Tables(1), filtroAB, nuevaFila("AP"), nuevaFila("VK_bis"))
                If RuidoAB_bis Is Nothing OrElse RuidoAB_bis(8) > miLwaAB Then Exit Sub
            End If

            ' Hydraulic diameter 2BH/(B+H) for the room correction.
            Dim DR As Integer = (2 * CDbl(nuevaFila("B")) * CDbl(nuevaFila("H"))) / (CDbl(nuevaFila("B")) + CDbl(nuevaFila("H")))
            ' For DR above, B 600 and H 300 give 2 × 600 × 300 / 900 = 400.
            pasaRuido(nuevaFila, "str", "LWAst", RuidoST)
            ' LPst is taken from the LWA before the floor of 15 below. An LWAst of 10 thus gives
            ' LPst = 10 − kLP (at least 0), while LWAst itself becomes 15.
            nuevaFila("LPst") = Math.Max(0, nuevaFila("LWAst") - _klp.kLPst(DR, CInt(nuevaFila("VK"))))
            nuevaFila("LWAst") = Math.Max(15, nuevaFila("LWAst"))
            calGen.fijaSTR(nuevaFila, 15)
            pasaRuido(nuevaFila, "ab", "LWAab", RuidoAB)
            ' The radiated pressure level is LWAab less 8, and never below 0.
            nuevaFila("LPab") = Math.Max(0, nuevaFila("LWAab") - 8)
            nuevaFila("LWAab") = Math.Max(15, nuevaFila("LWAab"))
            calGen.fijaAB(nuevaFila, 15)
            ' The lower point gets the same treatment in its _bis columns.
            If bis Then
                pasaRuido(nuevaFila, "str_bis", "LWAst_bis", RuidoST_bis)
                nuevaFila("LPst_bis") = Math.Max(0, nuevaFila("LWAst_bis") - _klp.kLPst(DR, CInt(nuevaFila("VK_bis"))))
                nuevaFila("LWAst_bis") = Math.Max(15, nuevaFila("LWAst_bis"))
                calGen.fijarGen(nuevaFila, "STR_BIS", 15)
                pasaRuido(nuevaFila, "ab_bis", "LWAab_bis", RuidoAB_bis)
                nuevaFila("LPab_bis") = Math.Max(0, nuevaFila("LWAab_bis") - 8)
                nuevaFila("LWAab_bis") = Math.Max(15, nuevaFila("LWAab_bis"))
                calGen.fijarGen(nuevaFila, "AB_BIS", 15)
            End If

            'perdidas por inserción
            Dim perInsercion As RuidosVAS.PerdidaInsercionVasDTO = _ruidosVAS.PerdidaInsercion(nuevaFila("NW"), nuevaFila("AIRE"), nuevaFila("EJECUCION"))
            ' Looked up by size, air and execution only, so the losses do not depend on flow.
            If perInsercion IsNot Nothing Then
                nuevaFila("IL63") = perInsercion.IL63
                nuevaFila("IL125") = perInsercion.IL125
                nuevaFila("IL250") = perInsercion.IL250
                nuevaFila("IL500") = perInsercion.IL500
                nuevaFila("IL1000") = perInsercion.IL1000
                nuevaFila("IL2000") = perInsercion.IL2000
                nuevaFila("IL4000") = perInsercion.IL4000
                nuevaFila("IL8000") = perInsercion.IL8000
            End If

            'Sólo proceso si hay batería y se pide caudal o temperatura de agua
            If miVw <> 0 Or miTsw <> 0 Then
                ' With both Vw and Tsw at 0, none of the coil steps below run.
                Dim linBateria As DataRow = buscaCoeBat(nuevaFila)
                ' Without exactly one coil row for this NW and BATERIA, the size is dropped.
                If linBateria Is Nothing Then Exit Sub
                ' Vw drives the calculation only when Tsw is 0 and Vw lies in the coil's range.
                ' Outside that range nothing is computed, and lineaValidaAgua rejects the size on
                ' Vw.
                If miVw <> 0 And miTsw = 0 And (miVw >= linBateria("VWMIN") And miVw <= linBateria("VWMAX")) Then
                    calculoVW(nuevaFila, linBateria)
                    If bis Then calculoVW(nuevaFila, linBateria, True)
                End If
                ' Tsw drives the calculation only when Vw is 0. With both given, neither runs and
                ' Atw stays 0, so under the default AtwLim of 5 to 20 the size is rejected.
                If miTsw <> 0 And miVw = 0 Then
                    calculoATW(nuevaFila, linBateria)
                    If bis Then calculoATW(nuevaFila, linBateria, True)
                End If
                If Not lineaValidaAgua(nuevaFila, bis) Then Exit Sub
            End If

            ' regulacion must come before creaCodigo and sacaTexto, which read its rVZUmin and
            ' rVZUmax.
            regulacion(nuevaFila)
            nuevaFila("CODIGO") = creaCodigo(nuevaFila)
            nuevaFila("TEXTO") = sacaTexto(nuevaFila)
            ' The object is built from the finished row before the row joins the table, so the
            ' list and the table hold the same values.
            RowToObject(nuevaFila)
            dtModelos.Rows.Add(nuevaFila)
            ' Contador counts only sizes that reached this point.
            miConteo += 1
        End Sub
        ''' <summary>
        ''' Copies the eight bands and the LWA of one noise result into the columns F63{sufijo} ...
        ''' F8000{sufijo} and colLWA.
        ''' </summary>
        Private Sub pasaRuido(ByVal l As DataRow, ByVal sufijo As String, ByVal colLWA As String, ByVal ruido As Double())
            ' ruido must have nine elements: the eight bands, then the LWA at index 8.
            For i As Integer = 0 To 7
                l("F" & bandas(i) & sufijo) = ruido(i)
            Next
            l(colLWA) = ruido(8)
        End Sub
        ''' <summary>
        ''' Noise of one size (the rows of filtro) at pressure p and velocity v: the eight bands and
        ''' the LWA, from the tabulated point or interpolated, linear in the logarithm, between the
        ''' tabulated velocities and then between the tabulated pressures around it. Nothing when
        ''' p or v lies outside the table.
        ''' </summary>
        Private Function buscaRuido(ByVal tabla As DataTable, ByVal filtro As String, ByVal p As Double, ByVal v As Double) As Double()
            ' filtro selects every tabulated point of one size.
            Dim filas As DataRow() = tabla.Select(filtro)
            If filas.Length = 0 Then Return Nothing
            ' The distinct pressures and speeds over all those rows form the grid the point is
            ' placed on.
            Dim ps = filas.Select(Function(r) CDbl(r("p"))).Distinct().ToList()
            Dim vs = filas.Select(Function(r) CDbl(r("v"))).Distinct().ToList()
            ' Gives Nothing outside the grid, so there is no extrapolation.
            If p < ps.Min Or p > ps.Max Or v < vs.Min Or v > vs.Max Then Return Nothing
            ' pInf and pSup bracket p and are equal when p is tabulated. Example: with pressures
            ' 100, 200 and 400 and p 250, they are 200 and 400.
            Dim pInf As Double = ps.Where(Function(x) x <= p).Max
            Dim pSup As Double = ps.Where(Function(x) x >= p).Min
            Dim ruidoInf As Double() = ruidoEnV(filas, pInf, v, vs)
            Dim ruidoSup As Double() = ruidoEnV(filas, pSup, v, vs)
            ' A grid point with no row makes the whole lookup Nothing.
            If ruidoInf Is Nothing Or ruidoSup Is Nothing Then Return Nothing
            If pInf = pSup Then Return ruidoInf
            ' Pressure is interpolated last, between the two results already interpolated in
            ' speed.
            Return interRuido(p, pInf, pSup, ruidoInf, ruidoSup)
        End Function
        Private Function ruidoEnV(ByVal filas As DataRow(), ByVal p As Double, ByVal v As Double, ByVal vs As List(Of Double)) As Double()
            ' The speed grid comes from all rows of the size, not only those at p, so a missing
            ' combination ends as Nothing.
            Dim vInf As Double = vs.Where(Function(x) x <= v).Max
            Dim vSup As Double = vs.Where(Function(x) x >= v).Min
            Dim ruidoInf As Double() = unRuido(filas, p, vInf)
            Dim ruidoSup As Double() = unRuido(filas, p, vSup)
            If ruidoInf Is Nothing Or ruidoSup Is Nothing Then Return Nothing
            If vInf = vSup Then Return ruidoInf
            Return interRuido(v, vInf, vSup, ruidoInf, ruidoSup)
        End Function
        Private Function unRuido(ByVal filas As DataRow(), ByVal p As Double, ByVal v As Double) As Double()
            ' Exact equality on both values, so p and v must be grid values.
            Dim fila As DataRow = filas.FirstOrDefault(Function(r) CDbl(r("p")) = p And CDbl(r("v")) = v)
            If fila Is Nothing Then Return Nothing
            ' Band order 63 to 8000, then LWA, matching bandas and index 8.
            Return {fila("O63"), fila("O125"), fila("O250"), fila("O500"), fila("O1000"), fila("O2000"), fila("O4000"), fila("O8000"), fila("LWA")}
        End Function
        Private Function interRuido(ByVal x As Double, ByVal x1 As Double, ByVal x2 As Double, ByVal r1 As Double(), ByVal r2 As Double()) As Double()
            ' Example: x 4 between 2 and 8, with values 40 and 50, lies midway on the log scale
            ' and gives 45.0. x, x1 and x2 must be above 0, and the callers pass x1 ≠ x2.
            Dim r(8) As Double
            For i As Integer = 0 To 8
                r(i) = calGen.interpolar(Math.Log(x), Math.Log(x1), Math.Log(x2), r1(i), r2(i), 1)
            Next
            Return r
        End Function
        ''' <summary>
        ''' Minimum pressure grows with the square of airflow: B0 0.0002 and Vz 1000 give 200.
        ''' </summary>
        Private Function ApMin(ByVal Vz As Double, ByVal k As DataRow) As Double
            ' CInt rounds to the nearest whole number, with halves to even.
            Return CInt(k("B0") * Vz ^ 2)
        End Function
        ''' <summary>
        ''' Pressure coefficient keyed on MODELO-AIRE and NW.
        ''' </summary>
        Private Function sKpa(ByVal l As DataRow) As System.Data.DataRow
            ' The model key of the coefficient row is MODELO and AIRE joined with "-".
            Dim sqlExpr As String = String.Format("modelo ='{0}' AND NW = '{1}'", l("MODELO") & "-" & l("AIRE"), l("NW"))
            Dim rows() As DataRow = presiones.Tables(1).Select(sqlExpr)
            ' Any count other than one gives Nothing.
            If rows.Length = 1 Then
                Return rows(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Overall airflow band over all VAS sizes (or those that pass the NW filter): the smallest
        ''' area at VsMin and the largest at VsMax. cD is the form's "=", "&lt;" or "&gt;".
        ''' </summary>
        Function SacaVzuVAS(ByVal VsMin As Double, ByVal VsMax As Double, ByVal D As Integer, Optional ByVal cD As String = "") As Integer() Implements IVAS.SacaVzuVAS
            Dim sVzu(1) As Integer
            ' "<" becomes "<=", ">" becomes ">=" and "" becomes "=". The result is joined to D, so
            ' ">" and 200 give "NW >=200".
            If Not cD = "=" Then cD += "="
            ' A D of 0 drops the filter, so every row of the catalogue table counts.
            Dim sqlTodos = If(Not D = 0, String.Format("NW {0}{1}", cD, D), "")
            ' No MODELO filter is applied, so the areas of every model in the table count.
            Dim Smin As Double = dsReguladores.Tables(1).Compute("min(area)", sqlTodos)
            Dim Smax As Double = dsReguladores.Tables(1).Compute("max(area)", sqlTodos)
            ' Example: Smin 0.05 at VsMin 1 gives 180, and Smax 0.5 at VsMax 7 gives 12,600.
            sVzu(0) = calGen.VVarea(Smin * 1000000, VsMin, 0)
            sVzu(1) = calGen.VVarea(Smax * 1000000, VsMax, 0)
            Return sVzu
        End Function
        ''' <summary>
        ''' Water-flow range of a coil, over all sizes when NW is 0; {0, 0} when nothing matches.
        ''' </summary>
        Function VwLim(ByVal modelo As String, ByVal bateria As String, ByVal NW As Integer) As Integer() Implements IVAS.VwLim
            ' When nothing matches, Compute gives DBNull and converting it to Integer throws. The
            ' Catch then returns a new {0, 0}.
            Try
                Dim sVw(1) As Integer
                Dim SqlBat As String = String.Format("BATERIA = '{0}'", bateria)
                ' NW 0 drops the size filter.
                SqlBat += If(Not NW = 0, String.Format(" AND NW = {0}", NW), "")
                sVw(0) = baterias.Tables(1).Compute("min(VWMIN)", SqlBat)
                sVw(1) = baterias.Tables(1).Compute("max(VWMAX)", SqlBat)
                Return sVw
            Catch ex As Exception
                Dim n(1) As Integer
                Return n
            End Try
        End Function

        ''' <summary>
        ''' Single point: the range runs from VZU up to the size maximum. Range mode: from VZU_bis
        ''' to VZU. The nominal flow is VZUmax.
        ''' </summary>
        Public Sub regulacion(ByVal l As System.Data.DataRow) Implements IVAS.regulacion
            ' A VZU_bis of 0 means a single point.
            If l("VZU_bis") = 0 Then
                l("rVZUmin") = l("VZU")
                l("rVZUmax") = l("VZUmax")
            Else
                l("rVZUmin") = l("VZU_bis")
                l("rVZUmax") = l("VZU")
            End If
            ' VZUmax serves as the nominal flow in both cases.
            l("rVZUnom") = l("VZUmax")
            l("rTPmin") = tpRel(CInt(l("rVZUmin")), CInt(l("rVZUnom")))
            l("rTPmax") = tpRel(CInt(l("rVZUmax")), CInt(l("rVZUnom")))
        End Sub
        Public Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer
            ' Example: 500 of a nominal 2000 gives 25. Qnenn must not be 0.
            tpRel = Math.Round((Vzu * 100) / Qnenn, 0)
        End Function
        ''' <summary>
        ''' The field order is the order code; flows are zero-padded to four digits.
        ''' </summary>
        Public Function creaCodigo(ByVal l As System.Data.DataRow) As String Implements IVAS.creaCodigo
            ' Fourteen parts in a fixed order. The flows are trimmed and padded (360 becomes
            ' 0360), while NW is not padded.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}-{13}", l("MODELO"), l("EJECUCION"), l("NW"), l("MATERIAL"), l("AIRE"), l("MOTOR"), l("MODO"),
                                 l("rVZUmin").ToString.Trim.PadLeft(4, "0"c), l("rVZUmax").ToString.Trim.PadLeft(4, "0"c), l("COMPUERTA"), l("FDS"), l("UNION"), l("JUNTA"), l("BATERIA"))
        End Function
        Public Function sacaTexto(ByVal l As System.Data.DataRow) As String Implements IVAS.sacaTexto
            Dim txCodigo As String = ""
            ' A lookup that finds nothing yields Nothing, which String.Format prints as an empty
            ' part.
            txCodigo += String.Format("{0}{1}", busTexto("MODELO", l("MODELO")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("EJECUCION", l("EJECUCION")), " | ")
            ' NW is written literally, not looked up.
            txCodigo += String.Format("{0} {1}{2}", "NW", l("NW"), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("MATERIAL", l("MATERIAL")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("AIRE", l("AIRE")), " | ")
            ' The motor text comes from the motor service, not from the text table.
            txCodigo += String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ")
            txCodigo += String.Format("{0}{1}", busTexto("MODO", l("MODO")), " | ")
            ' The regulation text has no option of its own and takes "--". Its [V] becomes
            ' "rVZUmin - rVZUmax", e.g. "360 - 2000".
            txCodigo += String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("COMPUERTA", l("COMPUERTA")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("FDS", l("FDS")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("UNION", l("UNION")), " | ")
            txCodigo += String.Format("{0}{1}", busTexto("JUNTA", l("JUNTA")), " | ")
            ' The last part has no trailing separator.
            txCodigo += String.Format("{0}", busTexto("BATERIA", l("BATERIA")))
            Return txCodigo
        End Function
        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "--") As String
            ' opc defaults to "--" for entries that have no option.
            Dim sqlTEXTO As String = String.Format("var ='{0}' AND opc='{1}'", var, opc)
            Dim rowTEXTO() As DataRow = _textos.Select(sqlTEXTO)
            ' Needs exactly one entry, so a duplicate counts as missing.
            If rowTEXTO.Length = 1 Then
                Return rowTEXTO(0)("texto")
            Else
                Return Nothing
            End If
        End Function
        Private Sub creaPatron()
            ' ImportRow in llenaPatron matches columns by name, so only these five survive from
            ' the catalogue row.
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
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                ' Every column here must also be set in nuevalinea and copied in RowToObject and
                ' ObjectToRow.
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("AIRE", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .Columns.Add("B", GetType(Integer))
                .Columns.Add("H", GetType(Integer))
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("VZU_bis", GetType(Integer))
                ' AP is an Integer column, so a fractional pressure is stored as a whole number.
                ' Speeds are Double, and flows are Integer.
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
                .Columns.Add("IL63", GetType(Integer))
                .Columns.Add("IL125", GetType(Integer))
                .Columns.Add("IL250", GetType(Integer))
                .Columns.Add("IL500", GetType(Integer))
                .Columns.Add("IL1000", GetType(Integer))
                .Columns.Add("IL2000", GetType(Integer))
                .Columns.Add("IL4000", GetType(Integer))
                .Columns.Add("IL8000", GetType(Integer))
                .Columns.Add("CODIGO", GetType(String))
                .Columns.Add("TEXTO", GetType(String))
                .Columns.Add("PRECIO", GetType(Double))
                .Columns.Add("PG", GetType(String))
                .Columns.Add("DLLVERSION", GetType(String))
                .Columns.Add("FDS", GetType(String))
                .Columns.Add("MODO", GetType(String))
                .Columns.Add("COMPUERTA", GetType(String))
                .Columns.Add("EJECUCION", GetType(String))
                .Columns.Add("MATERIAL", GetType(String))
                .Columns.Add("BATERIA", GetType(String))
                .Columns.Add("JUNTA", GetType(String))
                .Columns.Add("UNION", GetType(String))
                .Columns.Add("MOTOR", GetType(String))
                .Columns.Add("MOTORTEXTO", GetType(String))
                .Columns.Add("Altitud", GetType(Integer))
                .Columns.Add("Traum", GetType(Double))
                .Columns.Add("Tew", GetType(Double))
                .Columns.Add("Tsw", GetType(Double))
                .Columns.Add("Atw", GetType(Double))
                .Columns.Add("Vw", GetType(Integer))
                .Columns.Add("Qk", GetType(Double))
                .Columns.Add("Apw", GetType(Double))
                .Columns.Add("Apl", GetType(Double))
                .Columns.Add("Atw_bis", GetType(Double))
                .Columns.Add("Vw_bis", GetType(Integer))
                .Columns.Add("Qk_bis", GetType(Double))
                .Columns.Add("Apw_bis", GetType(Double))
                .Columns.Add("Apl_bis", GetType(Double))
                .Columns.Add("rVZUnom", GetType(Integer))
                .Columns.Add("rVZUmin", GetType(Integer))
                .Columns.Add("rVZUmax", GetType(Integer))
                .Columns.Add("rTPmin", GetType(Integer))
                .Columns.Add("rTPmax", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Every column gets a non-null default, since RowToObject converts them directly.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            ' Gives every column a default: the current input where there is one, otherwise 0 or
            ' "".
            Dim nf As DataRow = dtModelos.NewRow
            nf("MODELO") = miModelo
            nf("AIRE") = miAire
            nf("NW") = 0
            nf("AREA") = 0
            nf("B") = 0
            nf("H") = 0
            nf("VZU") = 0
            nf("VZU_bis") = 0
            nf("AP") = 0
            nf("VK") = 0
            nf("VK_bis") = 0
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
            nf("PRECIO") = 0
            nf("PG") = ""
            nf("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            nf("FDS") = miFDS
            nf("MODO") = miModo
            nf("COMPUERTA") = miCompuerta
            nf("EJECUCION") = miEjecucion
            nf("MATERIAL") = miMaterial
            nf("BATERIA") = miBateria
            nf("JUNTA") = miJunta
            nf("UNION") = miUnion
            nf("MOTOR") = miMotor
            nf("MOTORTEXTO") = miMotorTexto
            nf("Altitud") = miAltitud
            nf("Traum") = miTraum
            nf("Tew") = miTew
            nf("Tsw") = miTsw
            ' Atw starts at 0. If no water calculation ran, lineaValidaAgua rejects that whenever
            ' AtwLim(0) is above 0.
            nf("Atw") = 0
            nf("Vw") = miVw
            nf("Qk") = 0
            nf("Apw") = 0
            nf("Apl") = 0
            nf("Atw_bis") = 0
            ' The lower point starts with the same input water flow as the upper one.
            nf("Vw_bis") = miVw
            nf("Qk_bis") = 0
            nf("Apw_bis") = 0
            nf("Apl_bis") = 0
            nf("rVZUnom") = 0
            nf("rVZUmin") = 0
            nf("rVZUmax") = 0
            nf("rTPmin") = 0
            nf("rTPmax") = 0
            Return nf
        End Function
        ''' <summary>
        ''' Converts each column implicitly into the objVAS property. A failed conversion is
        ''' rethrown, and unaVAS then never adds the row.
        ''' </summary>
        Private Sub RowToObject(ByVal l As DataRow)
            Try
                Dim nuevoVAS As New Reguladores.objVAS
                nuevoVAS.MODELO = l("MODELO")
                nuevoVAS.AIRE = l("AIRE")
                nuevoVAS.NW = l("NW")
                nuevoVAS.AREA = l("AREA")
                nuevoVAS.B = l("B")
                nuevoVAS.H = l("H")
                nuevoVAS.VZU = l("VZU")
                nuevoVAS.VZU_bis = l("VZU_bis")
                nuevoVAS.AP = l("AP")
                nuevoVAS.VK = l("VK")
                nuevoVAS.VK_bis = l("VK_bis")
                nuevoVAS.VZUmin = l("VZUmin")
                nuevoVAS.VZUmax = l("VZUmax")
                nuevoVAS.F63str = l("F63str")
                nuevoVAS.F125str = l("F125str")
                nuevoVAS.F250str = l("F250str")
                nuevoVAS.F500str = l("F500str")
                nuevoVAS.F1000str = l("F1000str")
                nuevoVAS.F2000str = l("F2000str")
                nuevoVAS.F4000str = l("F4000str")
                nuevoVAS.F8000str = l("F8000str")
                nuevoVAS.LWAst = l("LWAst")
                nuevoVAS.F63str_bis = l("F63str_bis")
                nuevoVAS.F125str_bis = l("F125str_bis")
                nuevoVAS.F250str_bis = l("F250str_bis")
                nuevoVAS.F500str_bis = l("F500str_bis")
                nuevoVAS.F1000str_bis = l("F1000str_bis")
                nuevoVAS.F2000str_bis = l("F2000str_bis")
                nuevoVAS.F4000str_bis = l("F4000str_bis")
                nuevoVAS.F8000str_bis = l("F8000str_bis")
                nuevoVAS.LWAst_bis = l("LWAst_bis")
                nuevoVAS.F63ab = l("F63ab")
                nuevoVAS.F125ab = l("F125ab")
                nuevoVAS.F250ab = l("F250ab")
                nuevoVAS.F500ab = l("F500ab")
                nuevoVAS.F1000ab = l("F1000ab")
                nuevoVAS.F2000ab = l("F2000ab")
                nuevoVAS.F4000ab = l("F4000ab")
                nuevoVAS.F8000ab = l("F8000ab")
                nuevoVAS.LWAab = l("LWAab")
                nuevoVAS.F63ab_bis = l("F63ab_bis")
                nuevoVAS.F125ab_bis = l("F125ab_bis")
                nuevoVAS.F250ab_bis = l("F250ab_bis")
                nuevoVAS.F500ab_bis = l("F500ab_bis")
                nuevoVAS.F1000ab_bis = l("F1000ab_bis")
                nuevoVAS.F2000ab_bis = l("F2000ab_bis")
                nuevoVAS.F4000ab_bis = l("F4000ab_bis")
                nuevoVAS.F8000ab_bis = l("F8000ab_bis")
                nuevoVAS.LWAab_bis = l("LWAab_bis")
                nuevoVAS.LPst = l("LPst")
                nuevoVAS.LPst_bis = l("LPst_bis")
                nuevoVAS.LPab = l("LPab")
                nuevoVAS.LPab_bis = l("LPab_bis")
                nuevoVAS.IL63 = l("IL63")
                nuevoVAS.IL125 = l("IL125")
                nuevoVAS.IL250 = l("IL250")
                nuevoVAS.IL500 = l("IL500")
                nuevoVAS.IL1000 = l("IL1000")
                nuevoVAS.IL2000 = l("IL2000")
                nuevoVAS.IL4000 = l("IL4000")
                nuevoVAS.IL8000 = l("IL8000")
                nuevoVAS.CODIGO = l("CODIGO")
                nuevoVAS.TEXTO = l("TEXTO")
                nuevoVAS.PRECIO = l("PRECIO")
                nuevoVAS.PG = l("PG")
                nuevoVAS.DLLVERSION = l("DLLVERSION")
                nuevoVAS.FDS = l("FDS")
                nuevoVAS.MODO = l("MODO")
                nuevoVAS.COMPUERTA = l("COMPUERTA")
                nuevoVAS.EJECUCION = l("EJECUCION")
                nuevoVAS.MATERIAL = l("MATERIAL")
                nuevoVAS.BATERIA = l("BATERIA")
                nuevoVAS.JUNTA = l("JUNTA")
                nuevoVAS.UNION = l("UNION")
                nuevoVAS.MOTOR = l("MOTOR")
                nuevoVAS.MOTORTEXTO = l("MOTORTEXTO")
                nuevoVAS.Altitud = l("Altitud")
                nuevoVAS.Traum = l("Traum")
                nuevoVAS.Tew = l("Tew")
                nuevoVAS.Tsw = l("Tsw")
                nuevoVAS.Atw = l("Atw")
                nuevoVAS.Vw = l("Vw")
                nuevoVAS.Qk = l("Qk")
                nuevoVAS.Apw = l("Apw")
                nuevoVAS.Atw_bis = l("Atw_bis")
                nuevoVAS.Vw_bis = l("Vw_bis")
                nuevoVAS.Qk_bis = l("Qk_bis")
                nuevoVAS.Apw_bis = l("Apw_bis")
                nuevoVAS.rVZUnom = l("rVZUnom")
                nuevoVAS.rVZUmin = l("rVZUmin")
                nuevoVAS.rVZUmax = l("rVZUmax")
                nuevoVAS.rTPmin = l("rTPmin")
                nuevoVAS.rTPmax = l("rTPmax")
                ' Added here, before dtModelos.Rows.Add in unaVAS.
                _listVAS.Add(nuevoVAS)
            Catch ex As Exception
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' The reverse of RowToObject: a row of the result table (not added to it) with the
        ''' values of o, for regulacion, creaCodigo and sacaTexto.
        ''' </summary>
        Public Function ObjectToRow(ByVal o As objVAS) As DataRow Implements IVAS.ObjectToRow
            ' Starts from nuevalinea, so any column not assigned below keeps the default taken
            ' from the current inputs.
            Dim nf As DataRow = nuevalinea(dtModelos)
            nf("MODELO") = o.MODELO
            nf("AIRE") = o.AIRE
            nf("NW") = o.NW
            nf("AREA") = o.AREA
            nf("B") = o.B
            nf("H") = o.H
            nf("VZU") = o.VZU
            nf("VZU_bis") = o.VZU_bis
            nf("AP") = o.AP
            nf("VK") = o.VK
            nf("VK_bis") = o.VK_bis
            nf("VZUmin") = o.VZUmin
            nf("VZUmax") = o.VZUmax
            nf("F63str") = o.F63str
            nf("F125str") = o.F125str
            nf("F250str") = o.F250str
            nf("F500str") = o.F500str
            nf("F1000str") = o.F1000str
            nf("F2000str") = o.F2000str
            nf("F4000str") = o.F4000str
            nf("F8000str") = o.F8000str
            nf("LWAst") = o.LWAst
            nf("F63str_bis") = o.F63str_bis
            nf("F125str_bis") = o.F125str_bis
            nf("F250str_bis") = o.F250str_bis
            nf("F500str_bis") = o.F500str_bis
            nf("F1000str_bis") = o.F1000str_bis
            nf("F2000str_bis") = o.F2000str_bis
            nf("F4000str_bis") = o.F4000str_bis
            nf("F8000str_bis") = o.F8000str_bis
            nf("LWAst_bis") = o.LWAst_bis
            nf("F63ab") = o.F63ab
            nf("F125ab") = o.F125ab
            nf("F250ab") = o.F250ab
            nf("F500ab") = o.F500ab
            nf("F1000ab") = o.F1000ab
            nf("F2000ab") = o.F2000ab
            nf("F4000ab") = o.F4000ab
            nf("F8000ab") = o.F8000ab
            nf("LWAab") = o.LWAab
            nf("F63ab_bis") = o.F63ab_bis
            nf("F125ab_bis") = o.F125ab_bis
            nf("F250ab_bis") = o.F250ab_bis
            nf("F500ab_bis") = o.F500ab_bis
            nf("F1000ab_bis") = o.F1000ab_bis
            nf("F2000ab_bis") = o.F2000ab_bis
            nf("F4000ab_bis") = o.F4000ab_bis
            nf("F8000ab_bis") = o.F8000ab_bis
            nf("LWAab_bis") = o.LWAab_bis
            nf("LPst") = o.LPst
            nf("LPst_bis") = o.LPst_bis
            nf("LPab") = o.LPab
            nf("LPab_bis") = o.LPab_bis
            nf("IL63") = o.IL63
            nf("IL125") = o.IL125
            nf("IL250") = o.IL250
            nf("IL500") = o.IL500
            nf("IL1000") = o.IL1000
            nf("IL2000") = o.IL2000
            nf("IL4000") = o.IL4000
            nf("IL8000") = o.IL8000
            nf("CODIGO") = o.CODIGO
            nf("TEXTO") = o.TEXTO
            nf("PRECIO") = o.PRECIO
            nf("PG") = o.PG
            nf("DLLVERSION") = o.DLLVERSION
            nf("FDS") = o.FDS
            nf("MODO") = o.MODO
            nf("COMPUERTA") = o.COMPUERTA
            nf("EJECUCION") = o.EJECUCION
            nf("MATERIAL") = o.MATERIAL
            nf("BATERIA") = o.BATERIA
            nf("JUNTA") = o.JUNTA
            nf("UNION") = o.UNION
            nf("MOTOR") = o.MOTOR
            nf("MOTORTEXTO") = o.MOTORTEXTO
            nf("Altitud") = o.Altitud
            nf("Traum") = o.Traum
            nf("Tew") = o.Tew
            nf("Tsw") = o.Tsw
            nf("Atw") = o.Atw
            nf("Vw") = o.Vw
            nf("Qk") = o.Qk
            nf("Apw") = o.Apw
            nf("Atw_bis") = o.Atw_bis
            nf("Vw_bis") = o.Vw_bis
            nf("Qk_bis") = o.Qk_bis
            nf("Apw_bis") = o.Apw_bis
            nf("rVZUnom") = o.rVZUnom
            nf("rVZUmin") = o.rVZUmin
            nf("rVZUmax") = o.rVZUmax
            nf("rTPmin") = o.rTPmin
            nf("rTPmax") = o.rTPmax
            Return nf
        End Function
        ''' <summary>
        ''' Both coil solvers use it to scale the hourly airflow.
        ''' </summary>
        Public Function DL(ByRef l As DataRow) As Double
            ' 351.5 / (T + 273.15). At 20 °C this gives 351.5 / 293.15 ≈ 1.199.
            Return 351.5 / (l("Traum") + 273.15)
        End Function
        Public Function cpw(ByRef l As DataRow) As Double
            ' Cubic fit in Tew, scaled by 1000; at 70 it gives about 4188.
            Return (-0.00000017871 * (l("Tew") ^ 3) + 0.000038298 * (l("Tew") ^ 2) - 0.0020963 * (l("Tew")) + 4.2082) * 1000
        End Function
        Public Function DW1(ByRef l As DataRow) As Double
            ' Quadratic fit in Tew, scaled by 1000; at 70 it gives about 977.9. DW2 applies the
            ' same fit to Tsw.
            Return (-0.0000025909 * l("Tew") ^ 2 - 0.00019862 * l("Tew") + 1.0044732) * 1000
        End Function
        Public Function DW2(ByRef l As DataRow) As Double
            Return (-0.0000025909 * l("Tsw") ^ 2 - 0.00019862 * l("Tsw") + 1.0044732) * 1000
        End Function
        ''' <summary>
        ''' Used only through corQAlt.
        ''' </summary>
        Public Function P(ByRef l As DataRow) As Double
            ' Gives 101.325 at 0 m and about 89.9 at 1000 m.
            Return 101.325 * (1 - 0.0000225692 * l("Altitud")) ^ 5.2561
        End Function
        ''' <summary>
        ''' Applied to every output estimate in both solvers.
        ''' </summary>
        Public Function corQAlt(ByVal Q As Double, ByRef la As DataRow) As Double
            ' The divisor is 1 at sea level, so no change there. At 1000 m it is about 1.098,
            ' cutting Q by about 9%.
            Return Q / (0.03 + 0.97 * (101.325 / P(la)) ^ 0.8)
        End Function
        ''' <summary>
        ''' Given Tew and Tsw, solves for coil output and water flow by fixed-point iteration: the
        ''' output sets the water mass flow, which feeds back into the output fit. A NaN at any step
        ''' leaves the water columns at 0.
        ''' </summary>
        Private Sub calculoATW(ByRef la As DataRow, ByVal k As DataRow, Optional ByVal bis As Boolean = False)
            ' Mean water temperature minus room temperature: Tew 70, Tsw 50 and Traum 20 give 40.
            ' It must be above 0, since its log is taken.
            Dim Dta As Double = (la("Tew") + la("Tsw")) / 2 - la("Traum") 'diferencia de temperaturas ausa-T entrada/temper agua salida
            ' "VZU_BIS" finds the column VZU_bis because DataRow lookups by name ignore case when
            ' the match is unambiguous.
            Dim Vzu As Double = If(bis, la("VZU_BIS"), la("VZU"))
            ' Hourly airflow scaled by DL to a per-second value: 1000 at 20 °C gives 1000 × 1.199
            ' / 3600 ≈ 0.333.
            Vzu = Vzu * DL(la) / 3600
            Dim Vk As Double = 1
            ' Seeds with 1 in the water-flow slot, so log(1) = 0 and all of its terms drop out.
            Dim Qk00 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Vk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Vk) * Math.Log(Vk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Vk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Vk) * Math.Log(Vzu) * k("C1M1")), la)
            ' Water mass flow from output: 2 kW, a 20 K drop and cpw 4188 give 2000 / (4188 × 20)
            ' ≈ 0.0239. Tew and Tsw must differ, since their difference is the divisor.
            Dim DTk0 As Double = 1000 * Qk00 / (cpw(la) * (la("Tew") - la("Tsw")))
            ' The first estimate that uses a real water-flow term.
            Dim Qk0 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(DTk0) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(DTk0) * Math.Log(DTk0) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(DTk0) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(DTk0) * Math.Log(Vzu) * k("C1M1")), la)
            ' The loop ends only on convergence or NaN.
            While True
                ' A NaN, e.g. from the log of a negative Dta, leaves the water columns at their
                ' defaults for lineaValidaAgua to judge.
                If Double.IsNaN(Qk00) OrElse Double.IsNaN(Qk0) OrElse Double.IsNaN(DTk0) Then
                    Exit Sub
                End If
                ' Converged when successive outputs differ by at most 0.1%.
                If Math.Abs((Qk00 - Qk0) / Qk0 * 100) <= 0.1 Then
                    ' Qk0 then holds the converged output used below.
                    Exit While
                Else
                    ' Each pass feeds the last output back into the water flow and recomputes.
                    Qk00 = Qk0
                    DTk0 = 1000 * Qk00 / (cpw(la) * (la("Tew") - la("Tsw")))
                    Qk0 = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(DTk0) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(DTk0) * Math.Log(DTk0) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(DTk0) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(DTk0) * Math.Log(Vzu) * k("C1M1")), la)
                End If

            End While
            If bis Then
                ' Mass flow back to hourly volume: 0.0239 × 3,600,000 / 977.9 ≈ 88.
                la("Vw_bis") = Math.Round(3600000 * DTk0 / DW1(la), 0)
                ' Rounded to one decimal.
                la("Qk_bis") = Math.Round(Qk0, 1)
                ' The temperature drop is simply the input Tew − Tsw.
                la("Atw_bis") = Math.Round(la("Tew") - la("Tsw"), 1)
                ' Water and air pressure drops are power laws of water mass flow and air flow.
                la("Apw_bis") = Math.Round(Math.Exp(k("WB0") + Math.Log(DTk0) * k("WC1")), 1)
                ' The air pressure drop is taken from the scaled airflow Vzu.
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
        ''' Given Vw, solves for output and outlet temperature: the output sets Tsw, which changes
        ''' the mean temperature difference and so the output. It stops after 20 passes even if not
        ''' converged. A NaN leaves the water columns at their defaults.
        ''' </summary>
        Private Sub calculoVW(ByRef la As DataRow, ByVal k As DataRow, Optional ByVal bis As Boolean = False)
            ' Hourly volume to mass per second: 200 at 70 °C gives 200 × 977.9 / 3,600,000 ≈
            ' 0.0543.
            Dim Dtk As Double = la("Vw") * DW1(la) / 3600 / 1000 'calculo caudal másico de agua
            Dim Vzu As Double = If(bis, la("VZU_BIS"), la("VZU"))
            ' Scaled by density as in calculoATW.
            Vzu = Vzu * DL(la) / 3600
            ' A starting mean temperature difference of 30 seeds the first estimate.
            Dim Vk As Double = 30
            Dim Qk00 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Vk) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Vk) * Math.Log(Vk) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Vk) * Math.Log(Dtk) * k("N1C1") + Math.Log(Vk) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
            ' Outlet temperature from output: 2 kW at 0.0543 with cpw 4188 gives 70 − 2000 / 227.4
            ' ≈ 61.2.
            Dim Tsw0 As Double = la("Tew") - Qk00 * 1000 / (cpw(la) * Dtk)
            ' Mean water temperature above room temperature, recomputed each pass as Tsw moves.
            Dim Dta As Double = ((la("Tew") + Tsw0) / 2 - la("Traum"))
            Dim Qk0 As Double = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Dtk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
            ' Counts passes. After 20 passes, the last estimate is kept.
            Dim cont As Integer = 0
            While cont < 20
                ' The same 0.1% test as in calculoATW, with each NaN checked on every pass.
                If Not (Double.IsNaN(Qk00) OrElse Double.IsNaN(Qk0) OrElse Double.IsNaN(Tsw0) OrElse Double.IsNaN(Dta)) Then
                    If Math.Abs((Qk00 - Qk0) / Qk0 * 100) <= 0.1 Then Exit While
                    Qk00 = Qk0
                    Tsw0 = la("Tew") - Qk00 * 1000 / (cpw(la) * Dtk)
                    Dta = ((la("Tew") + Tsw0) / 2 - la("Traum"))
                    Qk0 = corQAlt(Math.Exp(k("B0") + Math.Log(Dta) * k("N1") + Math.Log(Dtk) * k("C1") + Math.Log(Vzu) * k("M1") + Math.Log(Dta) * Math.Log(Dta) * k("N2") + Math.Log(Dtk) * Math.Log(Dtk) * k("C2") + Math.Log(Vzu) * Math.Log(Vzu) * k("M2") + Math.Log(Dta) * Math.Log(Dtk) * k("N1C1") + Math.Log(Dta) * Math.Log(Vzu) * k("N1M1") + Math.Log(Dtk) * Math.Log(Vzu) * k("C1M1")), la)
                Else
                    ' On NaN, Tsw stays as given (0 in this mode) and Atw stays 0, so
                    ' lineaValidaAgua rejects the size under the default AtwLim.
                    Exit Sub
                End If
                cont += 1
            End While
            If bis Then
                ' The lower-point pass also writes Tsw. After both passes, Tsw holds the lower
                ' point's outlet temperature while Atw keeps the upper point's.
                la("Tsw") = Math.Round(Tsw0, 1)
                la("Atw_bis") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Qk_bis") = Math.Round(Qk0, 1)
                ' The water pressure drop depends only on Dtk, which is the same for both points.
                la("Apw_bis") = Math.Round(Math.Exp(k("WB0") + Math.Log(Dtk) * k("WC1")), 1)
                la("Apl_bis") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            Else
                la("Tsw") = Math.Round(Tsw0, 1)
                ' Atw uses the rounded Tsw just stored, so Tew 70 and Tsw 61.2 give Atw 8.8.
                la("Atw") = Math.Round(la("Tew") - la("Tsw"), 1)
                la("Qk") = Math.Round(Qk0, 1)
                la("Apw") = Math.Round(Math.Exp(k("WB0") + Math.Log(Dtk) * k("WC1")), 1)
                la("Apl") = Math.Round(Math.Exp(k("LB0") + Math.Log(Vzu) * k("LM1")), 0)
            End If
        End Sub

        ''' <summary>
        ''' Expects exactly one row per NW and BATERIA; any other count gives Nothing.
        Private Function buscaCoeBat(ByVal linACT As System.Data.DataRow) As System.Data.DataRow
            'función que busca los coeficientes para calcular los datos de VW y ATW
            Dim sqlBateria = String.Format("NW = {0} AND BATERIA = '{1}'", linACT("NW"), linACT("BATERIA"))
            ' Selects by size and coil code only.
            Dim rowsBateria() As DataRow = baterias.Tables(1).Select(sqlBateria)
            If rowsBateria.Length = 1 Then
                Return rowsBateria(0)
            Else
                Return Nothing
            End If
        End Function
        ''' <summary>
        ''' Rejects the row when the water flow is outside the coil's range or the temperature drop
        ''' is outside AtwLim (5 to 20 by default). With Tew 70, a Tsw of 55 passes and a Tsw of 45
        ''' does not. buscaCoeBat must find a row.
        ''' </summary>
        Private Function lineaValidaAgua(ByVal l As DataRow, Optional ByVal bis As Boolean = False) As Boolean
            ' buscaCoeBat runs again here. unaVAS has already made sure it finds a row.
            Dim vwMin As Double = buscaCoeBat(l)("VWMIN")
            Dim vwMax As Double = buscaCoeBat(l)("VWMAX")
            ' Example: a coil range of 100 to 400 rejects a computed Vw of 88.
            If l("Vw") < vwMin Or l("Vw") > vwMax Then
                Return False
            ElseIf l("Atw") < AtwLim(0) Or l("Atw") > AtwLim(1) Then
                Return False
            Else
                ' In range mode, the lower point must meet the same limits.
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
