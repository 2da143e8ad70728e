' Searches a table of VARS regulator entries for those that fit a requested flow or velocity, and
' builds one result row per fitting entry with octave-band sound levels, LWA and LP values, a
' product code and a description text. Callers set the inputs through the write-only properties,
' call Iniciame to select candidate rows into dtPatron, then call llenaModelos, which sends each
' candidate through UnaVARS or UnaVARSbis. A candidate that passes the flow-range check and the
' minimum-pressure check against pNominal is finished by regulacion, creaCodigo and sacaTexto,
' copied into the GetVARS list and added to dtModelos. A candidate below the pressure minimum
' raises PresionMinima, an accepted row whose top regulation percent is under the motor minimum
' raises RegulaOut, and both flags hold until the next Iniciame.
Imports System.Globalization
Imports ZenvaLio.datos
Imports ZenvaLio.calculo

Imports ZenvaLio.Reguladores.Electrico.ClsMotor
Imports ZenvaLio.Reguladores.kLP.Services
Imports ZenvaLio.Reguladores.Ruidos
Imports ZenvaLio.Reguladores.Ruidos.DTOs

Namespace Reguladores
    ''' <summary>
    ''' All search state lives in instance fields, so one instance runs one search at a time, and
    ''' each Iniciame discards the results of the previous search.
    ''' </summary>
    Public Class ClsVARS
        Implements IVARS

        ''' <summary>
        ''' calGen supplies the helpers (VVarea, interpolar, xOper and the band-fixing calls) whose
        ''' results feed most computed columns.
        ''' </summary>
        Protected calGen As New clsGeneral
        ''' <summary>
        ''' SLdata is read only in the constructor and in the Idioma setter, to load the model
        ''' table, the nominal minimum-pressure table and the texts.
        ''' </summary>
        Protected SLdata As New clsDatosVARS
        ''' <summary>
        ''' _klp supplies the value subtracted from LWAst to get LPst, from the row's NW and VK.
        ''' </summary>
        Protected _klp As IkLPService

#Region "DATATABLE"
        ''' <summary>
        ''' dtPatron holds the candidate rows (MODELO, NW, LONGITUD) chosen by llenaPatron;
        ''' dtModelos holds accepted results, with the schema built in creaModelos.
        ''' </summary>
        Private dtPatron As DataTable
        Private dtModelos As DataTable
#End Region
        ''' <summary>
        ''' _textos holds text rows with var, opc and texto columns that bTexto searches; the Idioma
        ''' setter replaces the whole table.
        ''' </summary>
        Dim _textos As New DataTable
        ''' <summary>
        ''' Only the second table (index 1) of reguladores is read: llenaPatron filters it for
        ''' candidates and SacaVzuVARS aggregates NW from it.
        ''' </summary>
        Private reguladores As New DataSet
        ''' <summary>
        ''' The second table of pNominal is what buscaVKps searches, by MODELO, NW and VK, for its
        ''' APTMIN value.
        ''' </summary>
        Private pNominal As New DataSet

        ''' <summary>
        ''' Number of rows accepted since the last Iniciame; it rises only after a row has been
        ''' converted and added.
        ''' </summary>
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String

        Private _miRegula As Boolean = False

        ''' <summary>
        ''' The inputs from here to miLwaST are copied into each new row by Nuevalinea or read by
        ''' UnaVARS and UnaVARSbis, so they must be set before llenaModelos runs; a nonzero miVzuBis
        ''' or miVsBis selects the two-point path.
        ''' </summary>
        Private miModelo As String
        Private miMotor As String = ""
        Private miMotorTexto As String = ""
        Private miModo As String
        Private miConexion As String
        Private miCompuerta As String
        Private miMaterial As String
        Private miDS As String
        Private miNW As Integer
        Private miNWX As Integer
        Private miVzu As Integer
        Private miVzuBis As Integer
        Private miVs As Double
        Private miVsBis As Double
        Private miAP As Double
        Private miLwaAB As Double
        Private miLwaST As Double

        ''' <summary>
        ''' The two velocity bounds, lower at index 0 and upper at index 1, passed to VVarea to get
        ''' each row's VZUmin and VZUmax; an array set through limitesVS needs at least two entries
        ''' or those lines throw.
        ''' </summary>
        Private limVs() As Integer = {2, 12}


        ''' <summary>
        ''' Filled by RowToObject just before each row is added to dtModelos, so the list and the
        ''' table keep the same order and count.
        ''' </summary>
        Private _listVARS As List(Of objVARS)

        ''' <summary>
        ''' Accepted language codes; the first one, "DE", is the default and the fallback for
        ''' unknown codes.
        ''' </summary>
        Protected lengList As New List(Of String) From {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}
        Private _lengua As String = lengList.First

        ''' <summary>
        ''' Set to True by UnaVARS or UnaVARSbis when a candidate's AP is below the minimum from
        ''' pNominal; cleared only in Iniciame.
        ''' </summary>
        Protected psMin As Boolean = False

        'Motores
        Protected _Motores As List(Of Motor)
        ''' <summary>
        ''' The motor service is looked up by motor key for AjusteMin and for the description text;
        ''' Nuevalinea and the accept step call sacaMotor with miMotor for every row, so Motor
        ''' should be set before a search.
        ''' </summary>
        Protected _MotoresService As IMotoresVARS = New MotoresVARS

        ''' <summary>
        ''' Services and data sets are loaded before creaPatron and creaModelos define the table
        ''' schemas; dtPatron is still empty afterwards, so Iniciame must run before llenaModelos
        ''' gives any result.
        ''' </summary>
        Public Sub New()

            _klp = New kLPService

            _listVARS = New List(Of objVARS)


            Me.dtModelos = New DataTable
            Me.dtPatron = New DataTable

            reguladores = SLdata.sacaModelos()
            pNominal = SLdata.sacaAPTmin()

            ' If the default language returns zero text rows, the English set is used instead;
            ' sacaTextos may run twice here, once for the count and once for the value.
            _textos = If((SLdata.sacaTextos(_lengua).Rows.Count = 0), SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))

            creaPatron()
            creaModelos()

        End Sub

        Public WriteOnly Property Idioma As String Implements IVARS.Idioma
            Set(value As String)

                ' List.Contains compares case-sensitively, so "ES" is kept while "es" or "XX"
                ' becomes "DE"; the text table then falls back to "EN" when the chosen language
                ' has no rows.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If((SLdata.sacaTextos(_lengua).Rows.Count = 0), SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property
        Public ReadOnly Property PresionMinima As Boolean Implements IVARS.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVARS.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements IVARS.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVARS.Total
            Get
                Return miTotal
            End Get
        End Property
        Public WriteOnly Property Modelo As String Implements IVARS.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the same service instance this class uses for its own motor lookups.
        ''' </summary>
        Public ReadOnly Property MotoresNew As MotoresVARS Implements IVARS.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property
        Public WriteOnly Property Motor As String Implements IVARS.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property
        Public WriteOnly Property MotorTexto As String Implements IVARS.MotorTexto
            Set(value As String)
                miMotorTexto = value
            End Set
        End Property

        Public WriteOnly Property DS As String Implements IVARS.DS
            Set(value As String)
                miDS = value
            End Set
        End Property
        Public WriteOnly Property Material As String Implements IVARS.Material
            Set(value As String)
                miMaterial = value
            End Set
        End Property
        Public WriteOnly Property Modo As String Implements IVARS.Modo
            Set(value As String)
                miModo = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IVARS.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property
        Public WriteOnly Property Compuerta As String Implements IVARS.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property
        Public WriteOnly Property NWX As Integer Implements IVARS.NWX
            Set(value As Integer)
                miNWX = value
            End Set
        End Property
        Public WriteOnly Property NW As Integer Implements IVARS.NW
            Set(value As Integer)
                miNW = value

            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IVARS.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        Public WriteOnly Property VZUbis As Integer Implements IVARS.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property
        Public WriteOnly Property VS As Double Implements IVARS.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property VSbis As Double Implements IVARS.VSbis
            Set(value As Double)
                miVsBis = value
            End Set
        End Property
        ''' <summary>
        ''' The new array replaces the bounds for later llenaModelos calls only; rows already built
        ''' keep the VZUmin and VZUmax they got.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IVARS.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property

        Public WriteOnly Property AP As Double Implements IVARS.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property
        Public WriteOnly Property LwaAB As Double Implements IVARS.LwaAB
            Set(value As Double)
                miLwaAB = value
            End Set
        End Property
        Public WriteOnly Property LwaST As Double Implements IVARS.LwaST
            Set(value As Double)
                miLwaST = value

            End Set
        End Property
        ''' <summary>
        ''' Returns the live table, which the next Iniciame clears, so callers that keep results
        ''' should copy them first.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVARS.getModelos
            Return dtModelos
        End Function

        ''' <summary>
        ''' Returns the live list, which the next Iniciame empties.
        ''' </summary>
        Public ReadOnly Property GetVARS As List(Of objVARS) Implements IVARS.GetVARS
            Get
                Return _listVARS
            End Get
        End Property
        Public ReadOnly Property RegulaOut As Boolean Implements IVARS.RegulaOut
            Get
                Return _miRegula
            End Get
        End Property
        ''' <summary>
        ''' dtPatron, dtModelos, the GetVARS list, the counter and the psMin and RegulaOut flags
        ''' start afresh here, so rows and flags from earlier searches do not stay.
        ''' </summary>
        Public Sub Iniciame() Implements IVARS.Iniciame
            ' llenaPatron reads miModelo, miNW and miNWX, so Modelo, NW and NWX must be set before
            ' this call for the candidate selection to use them.
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVARS.Clear()
            psMin = False
            _miRegula = False
            Call llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Schema of the candidate table; llenaPatron imports rows into it and UnaVARS and
        ''' UnaVARSbis read exactly these three columns.
        ''' </summary>
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                .Columns.Add("MODELO", GetType(System.String))
                .Columns.Add("NW", GetType(System.Int32))
                .Columns.Add("LONGITUD", GetType(System.Int32))
                .AcceptChanges()
            End With
        End Sub

        Private Sub llenaPatron()

            ' With miModelo "VARS" and miNW 200 the filter becomes "MODELO = 'VARS' AND NW <op>
            ' 200", where <op> is the text xOper returns for miNWX; with miNW 0 only the model is
            ' filtered.
            Dim consulta As String = String.Format("MODELO = '{0}'", miModelo)
            If Not miNW = 0 Then consulta += String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            For Each l In reguladores.Tables(1).Select(consulta)
                dtPatron.ImportRow(l)
            Next

        End Sub
        ''' <summary>
        ''' Needs Iniciame first to fill dtPatron; it only appends, so calling it twice without
        ''' Iniciame adds and counts the same results again.
        ''' </summary>
        Public Sub llenaModelos() Implements IVARS.llenaModelos
            For Each l As DataRow In dtPatron.Rows
                ' Either bis value being nonzero selects the two-point path; for example VZU 1200
                ' with VZUbis 400 goes to UnaVARSbis, while VZU 1200 alone goes to UnaVARS.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    ' The bis values go in as the lower end (minVzu, minVs) and the plain values
                    ' as the upper end (maxVzu, maxVs).
                    Me.UnaVARSbis(l, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    Me.UnaVARS(l, miVzu, miVs)
                End If

            Next

        End Sub

        ''' <summary>
        ''' Builds the result for one candidate at a single working point: derive VZU or VK, check
        ''' the flow range, fill sound levels from calLWA, derive LP values, floor everything at 15,
        ''' then accept the row or mark the pressure minimum.
        ''' </summary>
        Private Sub UnaVARS(lPat As DataRow, esteVzu As Integer, esteVs As Double)
            ' The new row is detached; when the candidate is rejected it is simply dropped and
            ' never reaches dtModelos or the list.
            Dim l As DataRow = Nuevalinea(dtModelos)

            l.Item("MODELO") = lPat.Item("MODELO")
            l.Item("NW") = lPat.Item("NW")
            l.Item("LONGITUD") = lPat.Item("LONGITUD")
            l.Item("AP") = miAP
            ' The area in m² comes from a diameter of NW minus 3: for NW 200, π·197²/4 ≈ 30480
            ' mm², divided by 1,000,000 and rounded to three places gives 0.030.
            l.Item("AREA") = Math.Round(((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4) / 1000000, 3)

            ' A zero VZU is derived from VS through VVarea on the area in mm²; a zero VS is
            ' derived from the given VZU; when both are given both are kept, and when both are
            ' zero both are derived from zero.
            If esteVzu = 0 Then
                l.Item("VZU") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, esteVs, 0)
            Else
                l.Item("VZU") = esteVzu
            End If
            If esteVs = 0 Then
                l.Item("VK") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, esteVzu, 1)
            Else
                l.Item("VK") = esteVs
            End If

            ' With the default limVs {2, 12}, VZUmin and VZUmax are what VVarea gives for this
            ' area at 2 and at 12; the bounds change per NW because the area does.
            l.Item("VZUmin") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, limVs(0), 0)
            l.Item("VZUmax") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, limVs(1), 0)

            ' An out-of-range flow leaves without psMin being set, so PresionMinima reports only
            ' pressure rejections.
            If l.Item("VZU") < l.Item("VZUmin") Or l.Item("VZU") > l.Item("VZUmax") Then
                GoTo limpiasal
            End If

            'Cargar datos posibles
            Dim ex_lwas = calLWA("VRAR", l.Item("AREA"), l.Item("NW") - 2, l.Item("LONGITUD"), l.Item("VK"), l.Item("AP"))
            ' The band and LWA columns are Int32, so any fractional level from the sound service
            ' is rounded when it is stored.
            l.Item("F63str") = ex_lwas.Item(0).F63
            l.Item("F125str") = ex_lwas.Item(0).F125
            l.Item("F250str") = ex_lwas.Item(0).F250
            l.Item("F500str") = ex_lwas.Item(0).F500
            l.Item("F1000str") = ex_lwas.Item(0).F1000
            l.Item("F2000str") = ex_lwas.Item(0).F2000
            l.Item("F4000str") = ex_lwas.Item(0).F4000
            l.Item("F8000str") = ex_lwas.Item(0).F8000
            l.Item("LWAst") = ex_lwas.Item(0).Lwa
            If miDS <> "DS0" Then
                l.Item("F63ab") = ex_lwas.Item(2).F63
                l.Item("F125ab") = ex_lwas.Item(2).F125
                l.Item("F250ab") = ex_lwas.Item(2).F250
                l.Item("F500ab") = ex_lwas.Item(2).F500
                l.Item("F1000ab") = ex_lwas.Item(2).F1000
                l.Item("F2000ab") = ex_lwas.Item(2).F2000
                l.Item("F4000ab") = ex_lwas.Item(2).F4000
                l.Item("F8000ab") = ex_lwas.Item(2).F8000
                l.Item("LWAab") = ex_lwas.Item(2).Lwa
            Else
                l.Item("F63ab") = ex_lwas.Item(1).F63
                l.Item("F125ab") = ex_lwas.Item(1).F125
                l.Item("F250ab") = ex_lwas.Item(1).F250
                l.Item("F500ab") = ex_lwas.Item(1).F500
                l.Item("F1000ab") = ex_lwas.Item(1).F1000
                l.Item("F2000ab") = ex_lwas.Item(1).F2000
                l.Item("F4000ab") = ex_lwas.Item(1).F4000
                l.Item("F8000ab") = ex_lwas.Item(1).F8000
                l.Item("LWAab") = ex_lwas.Item(1).Lwa
            End If


            ' LP values are derived from LWA before LWA is floored below: LWAst 9 with a kLPst of
            ' 20 gives LPst -11, which the next step raises to 15, and LWAst itself later becomes
            ' 15.
            l.Item("LPst") = l.Item("LWAst") - _klp.kLPst(l.Item("NW"), l.Item("VK"))
            l.Item("LPab") = l.Item("LWAab") - 8

            ' 15 is the lowest value any LP, LWA or band value keeps from here on.
            l.Item("LPst") = If(l.Item("LPst") < 15, 15, l.Item("LPst"))
            l.Item("LPab") = If(l.Item("LPab") < 15, 15, l.Item("LPab"))

            ' The band columns are handed to calGen with the same floor value 15 before each LWA
            ' total is floored.
            Call calGen.fijaSTR(l, 15)
            l.Item("LWAst") = If(l.Item("LWAst") < 15, 15, l.Item("LWAst"))
            Call calGen.fijaAB(l, 15)
            l.Item("LWAab") = If(l.Item("LWAab") < 15, 15, l.Item("LWAab"))


            ' ApMin looks up the minimum pressure for this row's VK; when VK lies outside the
            ' table range it returns 0, so any non-negative AP passes.
            If l.Item("AP") >= ApMin(l) Then
                regulacion(l)

                ' _miRegula behaves the same way and stays True until the next Iniciame. It is
                ' raised when the top of the regulation range, as a percent of nominal, is below
                ' the motor's minimum adjustment.
                If l.Item("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                ' The code and text are built after regulacion because both read rVZUmin and
                ' rVZUmax.
                l.Item("CODIGO") = creaCodigo(l)
                l.Item("TEXTO") = sacaTexto(l)
                ' RowToObject passes its errors on before the row is added, so a row that fails to
                ' convert is neither added to dtModelos nor counted.
                RowToObject(l)
                dtModelos.Rows.Add(l)

                miConteo += 1
                ' Leaving here skips the psMin line below, so only a failed pressure check reaches
                ' it.
                Exit Sub


            End If

            ' Reached only when AP is below the table minimum; out-of-range flows leave through
            ' limpiasal and skip this line. psMin is set back to False only by Iniciame, so it
            ' stays True for the rest of the current search.
            psMin = True
limpiasal:
        End Sub

        ''' <summary>
        ''' Builds the result for one candidate at two working points: the lower end lands in the
        ''' _bis columns and the upper end in the plain ones, and sound and LP values are computed
        ''' for each, with the same range and pressure checks as UnaVARS.
        ''' </summary>
        Private Sub UnaVARSbis(lPat As DataRow, minVzu As Integer, maxVzu As Integer, minVs As Double, maxVs As Double)
            Dim l As DataRow = Nuevalinea(dtModelos)

            l.Item("MODELO") = lPat.Item("MODELO")
            l.Item("NW") = lPat.Item("NW")
            l.Item("LONGITUD") = lPat.Item("LONGITUD")
            l.Item("AP") = miAP
            l.Item("AREA") = Math.Round(((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4) / 1000000, 3)


            ' Each end is derived on its own: a zero lower VZU comes from minVs, a zero upper VZU
            ' from maxVs, and a zero VK at either end from the VZU passed for that end, so with
            ' minVzu 0 and minVs 3, VZU_bis comes from VVarea(area, 3, 0).
            If minVzu = 0 Then
                l.Item("VZU_bis") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, minVs, 0)
            Else
                l.Item("VZU_bis") = minVzu
            End If
            If maxVzu = 0 Then
                l.Item("VZU") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, maxVs, 0)
            Else
                l.Item("VZU") = maxVzu
            End If


            If minVs = 0 Then
                l.Item("VK_bis") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, minVzu, 1)
            Else
                l.Item("VK_bis") = minVs
            End If

            If maxVs = 0 Then
                l.Item("VK") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, maxVzu, 1)
            Else
                l.Item("VK") = maxVs

            End If

            l.Item("VZUmin") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, limVs(0), 0)
            l.Item("VZUmax") = calGen.VVarea((Math.PI * Math.Pow((l.Item("NW") - 3), 2)) / 4, limVs(1), 0)

            ' Only the lower flow is checked against VZUmin and only the upper flow against
            ' VZUmax.
            If l.Item("VZU_bis") < l.Item("VZUmin") Or l.Item("VZU") > l.Item("VZUmax") Then
                GoTo limpiasal
            End If

            'Cargar datos posibles VZU
            Dim ex_lwas = calLWA("VRAR", l.Item("AREA"), l.Item("NW") - 2, l.Item("LONGITUD"), l.Item("VK"), l.Item("AP"))
            l.Item("F63str") = ex_lwas.Item(0).F63
            l.Item("F125str") = ex_lwas.Item(0).F125
            l.Item("F250str") = ex_lwas.Item(0).F250
            l.Item("F500str") = ex_lwas.Item(0).F500
            l.Item("F1000str") = ex_lwas.Item(0).F1000
            l.Item("F2000str") = ex_lwas.Item(0).F2000
            l.Item("F4000str") = ex_lwas.Item(0).F4000
            l.Item("F8000str") = ex_lwas.Item(0).F8000
            l.Item("LWAst") = ex_lwas.Item(0).Lwa
            If miDS <> "DS0" Then
                l.Item("F63ab") = ex_lwas.Item(2).F63
                l.Item("F125ab") = ex_lwas.Item(2).F125
                l.Item("F250ab") = ex_lwas.Item(2).F250
                l.Item("F500ab") = ex_lwas.Item(2).F500
                l.Item("F1000ab") = ex_lwas.Item(2).F1000
                l.Item("F2000ab") = ex_lwas.Item(2).F2000
                l.Item("F4000ab") = ex_lwas.Item(2).F4000
                l.Item("F8000ab") = ex_lwas.Item(2).F8000
                l.Item("LWAab") = ex_lwas.Item(2).Lwa
            Else
                l.Item("F63ab") = ex_lwas.Item(1).F63
                l.Item("F125ab") = ex_lwas.Item(1).F125
                l.Item("F250ab") = ex_lwas.Item(1).F250
                l.Item("F500ab") = ex_lwas.Item(1).F500
                l.Item("F1000ab") = ex_lwas.Item(1).F1000
                l.Item("F2000ab") = ex_lwas.Item(1).F2000
                l.Item("F4000ab") = ex_lwas.Item(1).F4000
                l.Item("F8000ab") = ex_lwas.Item(1).F8000
                l.Item("LWAab") = ex_lwas.Item(1).Lwa
            End If


            'Cargar datos posibles VZU
            Dim ex_lwas_bis = calLWA("VRAR", l.Item("AREA"), l.Item("NW") - 2, l.Item("LONGITUD"), l.Item("VK_BIS"), l.Item("AP"))
            l.Item("F63str_bis") = ex_lwas_bis.Item(0).F63
            l.Item("F125str_bis") = ex_lwas_bis.Item(0).F125
            l.Item("F250str_bis") = ex_lwas_bis.Item(0).F250
            l.Item("F500str_bis") = ex_lwas_bis.Item(0).F500
            l.Item("F1000str_bis") = ex_lwas_bis.Item(0).F1000
            l.Item("F2000str_bis") = ex_lwas_bis.Item(0).F2000
            l.Item("F4000str_bis") = ex_lwas_bis.Item(0).F4000
            l.Item("F8000str_bis") = ex_lwas_bis.Item(0).F8000
            l.Item("LWAst_bis") = ex_lwas_bis.Item(0).Lwa
            If miDS <> "DS0" Then
                l.Item("F63ab_bis") = ex_lwas_bis.Item(2).F63
                l.Item("F125ab_bis") = ex_lwas_bis.Item(2).F125
                l.Item("F250ab_bis") = ex_lwas_bis.Item(2).F250
                l.Item("F500ab_bis") = ex_lwas_bis.Item(2).F500
                l.Item("F1000ab_bis") = ex_lwas_bis.Item(2).F1000
                l.Item("F2000ab_bis") = ex_lwas_bis.Item(2).F2000
                l.Item("F4000ab_bis") = ex_lwas_bis.Item(2).F4000
                l.Item("F8000ab_bis") = ex_lwas_bis.Item(2).F8000
                l.Item("LWAab_bis") = ex_lwas_bis.Item(2).Lwa
            Else
                l.Item("F63ab_bis") = ex_lwas_bis.Item(1).F63
                l.Item("F125ab_bis") = ex_lwas_bis.Item(1).F125
                l.Item("F250ab_bis") = ex_lwas_bis.Item(1).F250
                l.Item("F500ab_bis") = ex_lwas_bis.Item(1).F500
                l.Item("F1000ab_bis") = ex_lwas_bis.Item(1).F1000
                l.Item("F2000ab_bis") = ex_lwas_bis.Item(1).F2000
                l.Item("F4000ab_bis") = ex_lwas_bis.Item(1).F4000
                l.Item("F8000ab_bis") = ex_lwas_bis.Item(1).F8000
                l.Item("LWAab_bis") = ex_lwas_bis.Item(1).Lwa
            End If


            ' The upper-end and lower-end LP values each subtract kLPst at their own VK, while the
            ' ab values subtract 8 at both ends.
            l.Item("LPst") = l.Item("LWAst") - _klp.kLPst(l.Item("NW"), l.Item("VK"))
            l.Item("LPab") = l.Item("LWAab") - 8

            l.Item("LPst_bis") = l.Item("LWAst_bis") - _klp.kLPst(l.Item("NW"), l.Item("VK_bis"))
            l.Item("LPab_bis") = l.Item("LWAab_bis") - 8

            l.Item("LPst") = If(l.Item("LPst") < 15, 15, l.Item("LPst"))
            l.Item("LPab") = If(l.Item("LPab") < 15, 15, l.Item("LPab"))
            l.Item("LPst_bis") = If(l.Item("LPst_bis") < 15, 15, l.Item("LPst_bis"))
            l.Item("LPab_bis") = If(l.Item("LPab_bis") < 15, 15, l.Item("LPab_bis"))

            ' The four calGen.fijarGen calls each apply the floor value 15 to one band group,
            ' identified by the key passed, before the matching LWA total is floored.
            Call calGen.fijarGen(l, "STR", 15)
            l.Item("LWAst") = If(l.Item("LWAst") < 15, 15, l.Item("LWAst"))
            Call calGen.fijarGen(l, "STR_bis", 15)
            l.Item("LWAst_bis") = If(l.Item("LWAst_bis") < 15, 15, l.Item("LWAst_bis"))

            Call calGen.fijarGen(l, "AB", 15)
            l.Item("LWAab") = If(l.Item("LWAab") < 15, 15, l.Item("LWAab"))
            Call calGen.fijarGen(l, "AB_BIS", 15)
            l.Item("LWAab_bis") = If(l.Item("LWAab_bis") < 15, 15, l.Item("LWAab_bis"))


            ' ApMin is called without bis, so the pressure check uses the upper-end VK only.
            If l.Item("AP") >= ApMin(l) Then
                regulacion(l)
                If l.Item("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                l.Item("CODIGO") = creaCodigo(l)
                l.Item("TEXTO") = sacaTexto(l)
                RowToObject(l)
                dtModelos.Rows.Add(l)

                miConteo += 1
                Exit Sub

            End If


            psMin = True
limpiasal:
        End Sub

        ''' <summary>
        ''' A new RuidosService is made for each call; its inputs are set before Lw runs, and the
        ''' returned Lws list is what UnaVARS and UnaVARSbis index as 0, 1 and 2.
        ''' </summary>
        Public Function calLWA(modelo As String, area As Double, d As Double, l As Double, v As Double, Apt As Integer) As List(Of LwaDTO)
            Dim _ruidos As New RuidosService


            _ruidos.Modelo = modelo
            _ruidos.Area = area
            _ruidos.Diametro = d
            _ruidos.Longitud = l
            _ruidos.Vs = v
            _ruidos.Apt = Apt

            CType(_ruidos, IRuidosService).Lw()


            Return CType(_ruidos, IRuidosService).Lws

        End Function
        ''' <summary>
        ''' VK is turned into a string in the current culture, which may use a decimal comma;
        ''' replacing it with a dot makes 4,5 into "4.5", which the DataTable filter in buscaVKps
        ''' and the invariant Double.Parse in brVk both need.
        ''' </summary>
        Private Function ApMin(ByVal l As DataRow, Optional bis As Boolean = False) As Integer
            Dim VK As String

            If bis Then VK = Replace(l.Item("VK_BIS"), ",", ".") Else VK = Replace(l.Item("VK"), ",", ".")
            Return brVk(l, VK)


        End Function
        ''' <summary>
        ''' Returns APTMIN from the row matching VK exactly; otherwise the nearest rows at or below
        ''' and at or above VK go to interpolar, and if either side is missing the result is 0.
        ''' </summary>
        Private Function brVk(l As DataRow, VK As String) As Integer

            Dim miModelo As String = l.Item("MODELO")
            Dim miNW As String = l.Item("NW")


            Dim drVk = buscaVKps(l, VK, "just")
            Dim ApTmin As Integer


            If Not IsNothing(drVk) Then
                ApTmin = drVk.Item("APTMIN")
            Else

                Dim drVkMin = buscaVKps(l, VK, "min")
                If IsNothing(drVkMin) Then
                    ApTmin = 0
                    GoTo salirVk
                End If

                Dim drVkMax = buscaVKps(l, VK, "max")
                If IsNothing(drVkMax) Then
                    ApTmin = 0
                    GoTo salirVk
                End If

                ' For VK "5" with neighbours VK 4 (APTMIN 60) and VK 6 (APTMIN 80), interpolar
                ' receives 5, 4, 6, 60 and 80; the result is stored as Integer.
                ApTmin = calGen.interpolar(Double.Parse(VK, CultureInfo.InvariantCulture), drVkMin.Item("VK"), drVkMax.Item("VK"), drVkMin.Item("APTMIN"), drVkMax.Item("APTMIN"), 0)

            End If
salirVk:
            Return ApTmin

        End Function
        ''' <summary>
        ''' "max" returns the row with the smallest VK at or above vk, "min" the row with the
        ''' largest VK at or below it, and "just" a row whose VK equals vk, always within the same
        ''' MODELO and NW.
        ''' </summary>
        Private Function buscaVKps(linACT As DataRow, vk As String, Optional seek As String = "just") As DataRow

            Dim right_row As DataRow
            Dim filter As String, ordering As String
            Dim find() As DataRow

            Select Case seek

                Case "max"
                    filter = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK >={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    ordering = "VK ASC"

                Case "min"
                    filter = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK <={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    ordering = "VK DESC"

                Case Else
                    filter = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK ={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    ordering = ""

            End Select

            ' The sort order makes find(0) the nearest neighbour for "max" and "min"; vk is
            ' inserted into the filter as text, so it must use a dot as decimal separator.
            find = pNominal.Tables(1).Select(filter, ordering)

            ' "just" needs exactly one match: zero or duplicate rows return Nothing, and brVk then
            ' falls back to the neighbour search.
            If (seek = "just" And find.Length = 1) Or (Not seek = "just" And find.Length > 0) Then right_row = find(0) Else right_row = Nothing

            Return right_row

        End Function

        ''' <summary>
        ''' Returns the flow limits for the VARS rows of the model table: the lower limit from the
        ''' smallest NW at VsMin and the upper from the largest NW at VsMax, each using a diameter
        ''' of NW minus 3.
        ''' </summary>
        Public Function SacaVzuVARS(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer() Implements IVARS.SacaVzuVARS

            Try

                Dim VzuLims(1) As Integer


                ' The operator always ends in "=": "<" becomes "<=", ">" becomes ">=", "" becomes
                ' "=", and "=" stays as it is; with d 0 there is no NW filter at all.
                If Not cd = "=" Then cd += "="
                Dim consulta As String = String.Format("MODELO ='VARS' {0}", If(Not d = 0,
                                                                      String.Format(" AND NW {0}{1}", cd, d),
                                                                      ""))
                ' When no row matches, Compute returns DBNull, the conversion to Double throws,
                ' and the Catch returns Nothing, so callers must check for Nothing.
                Dim dMin As Double = reguladores.Tables(1).Compute("min(NW)", consulta)
                Dim dMax As Double = reguladores.Tables(1).Compute("max(NW)", consulta)


                VzuLims(0) = calGen.VVarea((Math.PI * Math.Pow(dMin - 3, 2)) / 4, VsMin, 0)
                VzuLims(1) = calGen.VVarea((Math.PI * Math.Pow(dMax - 3, 2)) / 4, VsMax, 0)


                Return VzuLims

            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' With VZU_bis 0 (the single-point path) the range runs from VZU up to VZUmax; otherwise
        ''' it runs from VZU_bis up to VZU; the nominal is always VZUmax, which is what both
        ''' percents are measured against.
        ''' </summary>
        Public Sub regulacion(l As DataRow) Implements IVARS.regulacion
            If l.Item("VZU_bis") = 0 Then
                l.Item("rVZUmin") = l.Item("VZU")
                l.Item("rVZUmax") = l.Item("VZUmax")
            Else
                l.Item("rVZUmin") = l.Item("VZU_bis")
                l.Item("rVZUmax") = l.Item("VZU")
            End If


            l.Item("rVZUnom") = l.Item("VZUmax")
            ' With rVZUnom 1200, rVZUmin 500 and rVZUmax 1200, rTPmin is 42 and rTPmax is 100.
            l.Item("rTPmin") = tpRel(l.Item("rVZUmin"), l.Item("rVZUnom"))
            l.Item("rTPmax") = tpRel(l.Item("rVZUmax"), l.Item("rVZUnom"))

        End Sub
        ''' <summary>
        ''' The division is floating point: 500·100/1200 ≈ 41.67 rounds to 42, and Math.Round sends
        ''' exact halves to the even neighbour (37.5 gives 38); a zero nominal gives infinity or
        ''' NaN, which fails the Integer return conversion.
        ''' </summary>
        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
            Dim xtp = Math.Round(Vzu * 100 / Qnenn, 0)
            Return xtp
        End Function
        ''' <summary>
        ''' Ten parts joined by "-", with the two regulation flows left-padded to four digits:
        ''' rVZUmin 450 and rVZUmax 1200 give "...-0450-1200-..."; a value of five digits or more is
        ''' kept at full length.
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVARS.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                                 l.Item("MODELO"), l.Item("NW"), l.Item("MATERIAL"), l.Item("MOTOR"), l.Item("MODO"), l.Item("rVZUmin").ToString.Trim.PadLeft(4, "0"c), l.Item("rVZUmax").ToString.Trim.PadLeft(4, "0"c), l.Item("CONEXION"), l.Item("DS"), l.Item("COMPUERTA"))
        End Function
        ''' <summary>
        ''' Builds a " | "-separated description from texts in the current language; a part with no
        ''' single matching text comes back empty, so its slot stays empty rather than failing.
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IVARS.sacaTexto
            Dim textoNominal As String = ""
            '--------------------------------------------------------------------------------------------------

            textoNominal &= String.Format("{0}{1}", bTexto("VARS", "--", True), " | ")
            ' The NW text carries an "[NW]" placeholder that is replaced by the row's NW value.
            textoNominal &= String.Format("{0}{1}", bTexto("NW", "--", True).Replace("[NW]", l.Item("NW")), " | ")
            textoNominal &= String.Format("{0}{1}", bTexto("MATERIAL", l.Item("MATERIAL"), True), " | ")
            ' The motor part comes from the motor service for the row's MOTOR key, not from the
            ' MOTORTEXTO column.
            textoNominal &= String.Format("{0}{1}", _MotoresService.sacaMotor(l.Item("MOTOR")).Texto, " | ")
            textoNominal &= String.Format("{0}{1}", bTexto("MODO", l.Item("MODO"), True), " | ")
            ' The "[V]" placeholder becomes the regulation range, for example "450 - 1200".
            textoNominal &= String.Format("{0}{1}", bTexto("REGULACION", "--", True).Replace("[V]", String.Format("{0} - {1}", l.Item("rVZUmin"), l.Item("rVZUmax"))), " | ")
            textoNominal &= String.Format("{0}{1}", bTexto("CONEXION", l.Item("CONEXION"), True), " | ")
            textoNominal &= String.Format("{0}{1}", bTexto("DS", l.Item("DS"), True), " | ")
            textoNominal &= String.Format("{0}", bTexto("COMPUERTA", l.Item("COMPUERTA"), True))
            '--------------------------------------------------------------------------------------------


            Return textoNominal
        End Function
        ''' <summary>
        ''' Returns the texto of the single row matching var and opc; zero or several matches give
        ''' "" when sinError is True and throw otherwise.
        ''' </summary>
        Private Function bTexto(var As String, Optional opc As String = "--", Optional sinError As Boolean = True) As String

            Dim texto As String
            Dim drT As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))

            If drT.Length = 1 Then
                texto = drT(0).Item("texto")

            Else
                Select Case sinError
                    Case True : texto = ""
                    Case Else : Throw New Exception
                End Select
            End If
            Return texto

        End Function


        ''' <summary>
        ''' The column names here must match those written in Nuevalinea, UnaVARS, UnaVARSbis,
        ''' RowToObject and ObjectToRow; a new column must be added in each of them.
        ''' </summary>
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(System.String))
                .Columns.Add("NW", GetType(System.Int32))
                .Columns.Add("AREA", GetType(System.Double))
                .Columns.Add("LONGITUD", GetType(System.Double))

                .Columns.Add("VZU", GetType(System.Int32))
                .Columns.Add("VZU_bis", GetType(System.Int32))
                .Columns.Add("AP", GetType(System.Int32))
                .Columns.Add("VK", GetType(System.Double))
                .Columns.Add("VK_bis", GetType(System.Double))
                .Columns.Add("VZUmin", GetType(System.Int32))
                .Columns.Add("VZUmax", GetType(System.Int32))

                .Columns.Add("F63str", GetType(System.Int32))
                .Columns.Add("F125str", GetType(System.Int32))
                .Columns.Add("F250str", GetType(System.Int32))
                .Columns.Add("F500str", GetType(System.Int32))
                .Columns.Add("F1000str", GetType(System.Int32))
                .Columns.Add("F2000str", GetType(System.Int32))
                .Columns.Add("F4000str", GetType(System.Int32))
                .Columns.Add("F8000str", GetType(System.Int32))
                .Columns.Add("LWAst", GetType(System.Int32))

                .Columns.Add("F63str_bis", GetType(System.Int32))
                .Columns.Add("F125str_bis", GetType(System.Int32))
                .Columns.Add("F250str_bis", GetType(System.Int32))
                .Columns.Add("F500str_bis", GetType(System.Int32))
                .Columns.Add("F1000str_bis", GetType(System.Int32))
                .Columns.Add("F2000str_bis", GetType(System.Int32))
                .Columns.Add("F4000str_bis", GetType(System.Int32))
                .Columns.Add("F8000str_bis", GetType(System.Int32))
                .Columns.Add("LWAst_bis", GetType(System.Int32))

                .Columns.Add("F63ab", GetType(System.Int32))
                .Columns.Add("F125ab", GetType(System.Int32))
                .Columns.Add("F250ab", GetType(System.Int32))
                .Columns.Add("F500ab", GetType(System.Int32))
                .Columns.Add("F1000ab", GetType(System.Int32))
                .Columns.Add("F2000ab", GetType(System.Int32))
                .Columns.Add("F4000ab", GetType(System.Int32))
                .Columns.Add("F8000ab", GetType(System.Int32))
                .Columns.Add("LWAab", GetType(System.Int32))

                .Columns.Add("F63ab_bis", GetType(System.Int32))
                .Columns.Add("F125ab_bis", GetType(System.Int32))
                .Columns.Add("F250ab_bis", GetType(System.Int32))
                .Columns.Add("F500ab_bis", GetType(System.Int32))
                .Columns.Add("F1000ab_bis", GetType(System.Int32))
                .Columns.Add("F2000ab_bis", GetType(System.Int32))
                .Columns.Add("F4000ab_bis", GetType(System.Int32))
                .Columns.Add("F8000ab_bis", GetType(System.Int32))
                .Columns.Add("LWAab_bis", GetType(System.Int32))


                .Columns.Add("LPst", GetType(System.Int32))
                .Columns.Add("LPst_bis", GetType(System.Int32))
                .Columns.Add("LPab", GetType(System.Int32))
                .Columns.Add("LPab_bis", GetType(System.Int32))
                .Columns.Add("CODIGO", GetType(System.String))
                .Columns.Add("TEXTO", GetType(System.String))
                .Columns.Add("PRECIO", GetType(System.Double))
                .Columns.Add("PG", GetType(System.String))
                .Columns.Add("DLLVERSION", GetType(System.String))

                .Columns.Add("MATERIAL", GetType(System.String))
                .Columns.Add("DS", GetType(System.String))
                .Columns.Add("MODO", GetType(System.String))
                .Columns.Add("CONEXION", GetType(System.String))
                .Columns.Add("COMPUERTA", GetType(System.String))


                .Columns.Add("MOTOR", GetType(System.String))
                .Columns.Add("MOTORTEXTO", GetType(System.String))
                .Columns.Add("MOTORAJUSTEMINIMO", GetType(System.String))

                .Columns.Add("rVZUnom", GetType(System.Int32))
                .Columns.Add("rVZUmin", GetType(System.Int32))
                .Columns.Add("rVZUmax", GetType(System.Int32))

                .Columns.Add("rTPmin", GetType(System.Int32))
                .Columns.Add("rTPmax", GetType(System.Int32))


                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Every column gets a value here, so the casts in RowToObject meet no DBNull from this
        ''' path; the VZU_bis default of 0 is what makes regulacion choose the single-point branch
        ''' for UnaVARS rows.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim l = dtModelos.NewRow

            l.Item("MODELO") = ""
            l.Item("NW") = 0
            l.Item("AREA") = 0
            l.Item("LONGITUD") = 0
            l.Item("VZU") = 0
            l.Item("VZU_bis") = 0
            l.Item("VZUmin") = 0
            l.Item("VZUmax") = 0
            l.Item("VK") = 0
            l.Item("VK_bis") = 0
            ' Input values are captured when the row is made, so changing a property mid-search
            ' affects only rows created after the change.
            l.Item("AP") = miAP
            l.Item("F63str") = 0
            l.Item("F125str") = 0
            l.Item("F250str") = 0
            l.Item("F500str") = 0
            l.Item("F1000str") = 0
            l.Item("F2000str") = 0
            l.Item("F4000str") = 0
            l.Item("F8000str") = 0
            l.Item("LWAst") = 0

            l.Item("F63str_bis") = 0
            l.Item("F125str_bis") = 0
            l.Item("F250str_bis") = 0
            l.Item("F500str_bis") = 0
            l.Item("F1000str_bis") = 0
            l.Item("F2000str_bis") = 0
            l.Item("F4000str_bis") = 0
            l.Item("F8000str_bis") = 0
            l.Item("LWAst_bis") = 0

            l.Item("F63ab") = 0
            l.Item("F125ab") = 0
            l.Item("F250ab") = 0
            l.Item("F500ab") = 0
            l.Item("F1000ab") = 0
            l.Item("F2000ab") = 0
            l.Item("F4000ab") = 0
            l.Item("F8000ab") = 0
            l.Item("LWAab") = 0

            l.Item("F63ab_bis") = 0
            l.Item("F125ab_bis") = 0
            l.Item("F250ab_bis") = 0
            l.Item("F500ab_bis") = 0
            l.Item("F1000ab_bis") = 0
            l.Item("F2000ab_bis") = 0
            l.Item("F4000ab_bis") = 0
            l.Item("F8000ab_bis") = 0
            l.Item("LWAab_bis") = 0


            l.Item("LPst") = 0
            l.Item("LPst_bis") = 0
            l.Item("LPab") = 0
            l.Item("LPab_bis") = 0
            l.Item("PRECIO") = 0
            l.Item("PG") = ""
            l.Item("CODIGO") = ""
            l.Item("TEXTO") = ""
            l.Item("MATERIAL") = miMaterial
            l.Item("DS") = miDS
            l.Item("MODO") = miModo
            l.Item("CONEXION") = miConexion
            l.Item("COMPUERTA") = miCompuerta
            l.Item("MOTOR") = miMotor
            l.Item("MOTORTEXTO") = miMotorTexto
            l.Item("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
            l.Item("rVZUnom") = 0
            l.Item("rVZUmin") = 0
            l.Item("rVZUmax") = 0

            l.Item("rTPmin") = 0
            l.Item("rTPmax") = 0

            ' Each row records the version of the assembly that holds this class.
            l.Item("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString

            Return l
        End Function

        ''' <summary>
        ''' Copies every column of an accepted row into a new objVARS and appends it to the list; a
        ''' failed cast is passed on unchanged to the caller.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)

            Try

                Dim this As New objVARS


                this.MODELO = l.Item("MODELO")
                ' NW is the only column checked for DBNull; it falls back to 0.
                this.NW = If(IsDBNull(l.Item("NW")), 0, l.Item("NW"))

                this.AREA = l.Item("AREA")
                this.LONGITUD = l.Item("LONGITUD")

                this.VZU = l.Item("VZU")
                this.VZU_bis = l.Item("VZU_bis")
                this.AP = l.Item("AP")

                this.VK = l.Item("VK")
                this.VK_bis = l.Item("VK_bis")
                this.VZUmin = l.Item("VZUmin")
                this.VZUmax = l.Item("VZUmax")

                this.F63str = l.Item("F63str")
                this.F125str = l.Item("F125str")
                this.F250str = l.Item("F250str")
                this.F500str = l.Item("F500str")
                this.F1000str = l.Item("F1000str")
                this.F2000str = l.Item("F2000str")
                this.F4000str = l.Item("F4000str")
                this.F8000str = l.Item("F8000str")
                this.LWAst = l.Item("LWAst")

                this.F63str_bis = l.Item("F63str_bis")
                this.F125str_bis = l.Item("F125str_bis")
                this.F250str_bis = l.Item("F250str_bis")
                this.F500str_bis = l.Item("F500str_bis")
                this.F1000str_bis = l.Item("F1000str_bis")
                this.F2000str_bis = l.Item("F2000str_bis")
                this.F4000str_bis = l.Item("F4000str_bis")
                this.F8000str_bis = l.Item("F8000str_bis")
                this.LWAst_bis = l.Item("LWAst_bis")

                this.F63ab = l.Item("F63ab")
                this.F125ab = l.Item("F125ab")
                this.F250ab = l.Item("F250ab")
                this.F500ab = l.Item("F500ab")
                this.F1000ab = l.Item("F1000ab")
                this.F2000ab = l.Item("F2000ab")
                this.F4000ab = l.Item("F4000ab")
                this.F8000ab = l.Item("F8000ab")
                this.LWAab = l.Item("LWAab")

                this.F63ab_bis = l.Item("F63ab_bis")
                this.F125ab_bis = l.Item("F125ab_bis")
                this.F250ab_bis = l.Item("F250ab_bis")
                this.F500ab_bis = l.Item("F500ab_bis")
                this.F1000ab_bis = l.Item("F1000ab_bis")
                this.F2000ab_bis = l.Item("F2000ab_bis")
                this.F4000ab_bis = l.Item("F4000ab_bis")
                this.F8000ab_bis = l.Item("F8000ab_bis")
                this.LWAab_bis = l.Item("LWAab_bis")

                this.LPst = l.Item("LPst")
                this.LPab = l.Item("LPab")

                this.LPst_bis = l.Item("LPst_bis")
                this.LPab_bis = l.Item("LPab_bis")

                this.CODIGO = l.Item("CODIGO")
                this.TEXTO = l.Item("TEXTO")

                this.PRECIO = l.Item("PRECIO")
                this.PG = l.Item("PG")
                this.DLLVERSION = l.Item("DLLVERSION")
                this.CONEXION = l.Item("CONEXION")

                this.MATERIAL = l.Item("MATERIAL")
                this.DS = l.Item("DS")

                this.MODO = l.Item("MODO")
                this.COMPUERTA = l.Item("COMPUERTA")

                this.MOTOR = l.Item("MOTOR")
                this.MOTORTEXTO = l.Item("MOTORTEXTO")
                this.MOTORAJUSTEMINIMO = l.Item("MOTORAJUSTEMINIMO")

                this.rVZUnom = l.Item("rVZUnom")
                this.rVZUmin = l.Item("rVZUmin")
                this.rVZUmax = l.Item("rVZUmax")

                this.rTPmin = l.Item("rTPmin")
                this.rTPmax = l.Item("rTPmax")

                _listVARS.Add(this)

            Catch ex As Exception
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Builds a row with the dtModelos schema from an objVARS; the row is detached and not
        ''' added to the table, so the caller must add it if needed, and no value is recomputed.
        ''' </summary>
        Public Function ObjectToRow(o As objVARS) As DataRow Implements IVARS.ObjectToRow

            Dim dr As DataRow = Me.dtModelos.NewRow

            dr.Item("MODELO") = o.MODELO
            dr.Item("NW") = o.NW

            dr.Item("AREA") = o.AREA

            dr.Item("LONGITUD") = o.LONGITUD

            dr.Item("VZU") = o.VZU
            dr.Item("VZU_bis") = o.VZU_bis
            dr.Item("VZUmin") = o.VZUmin
            dr.Item("VZUmax") = o.VZUmax

            dr.Item("VK") = o.VK
            dr.Item("VK_bis") = o.VK_bis
            dr.Item("AP") = o.AP


            dr.Item("F63str") = o.F63str
            dr.Item("F125str") = o.F125str
            dr.Item("F250str") = o.F250str
            dr.Item("F500str") = o.F500str
            dr.Item("F1000str") = o.F1000str
            dr.Item("F2000str") = o.F2000str
            dr.Item("F4000str") = o.F4000str
            dr.Item("F8000str") = o.F8000str
            dr.Item("LWAst") = o.LWAst

            dr.Item("F63str_bis") = o.F63str_bis
            dr.Item("F125str_bis") = o.F125str_bis
            dr.Item("F250str_bis") = o.F250str_bis
            dr.Item("F500str_bis") = o.F500str_bis
            dr.Item("F1000str_bis") = o.F1000str_bis
            dr.Item("F2000str_bis") = o.F2000str_bis
            dr.Item("F4000str_bis") = o.F4000str_bis
            dr.Item("F8000str_bis") = o.F8000str_bis
            dr.Item("LWAst_bis") = o.LWAst_bis

            dr.Item("F63ab") = o.F63ab
            dr.Item("F125ab") = o.F125ab
            dr.Item("F250ab") = o.F250ab
            dr.Item("F500ab") = o.F500ab
            dr.Item("F1000ab") = o.F1000ab
            dr.Item("F2000ab") = o.F2000ab
            dr.Item("F4000ab") = o.F4000ab
            dr.Item("F8000ab") = o.F8000ab
            dr.Item("LWAab") = o.LWAab

            dr.Item("F63ab_bis") = o.F63ab_bis
            dr.Item("F125ab_bis") = o.F125ab_bis
            dr.Item("F250ab_bis") = o.F250ab_bis
            dr.Item("F500ab_bis") = o.F500ab_bis
            dr.Item("F1000ab_bis") = o.F1000ab_bis
            dr.Item("F2000ab_bis") = o.F2000ab_bis
            dr.Item("F4000ab_bis") = o.F4000ab_bis
            dr.Item("F8000ab_bis") = o.F8000ab_bis
            dr.Item("LWAab_bis") = o.LWAab_bis

            dr.Item("LPst") = o.LPst
            dr.Item("LPst_bis") = o.LPst_bis

            dr.Item("LPab") = o.LPab
            dr.Item("LPab_bis") = o.LPab_bis


            dr.Item("PRECIO") = o.PRECIO

            dr.Item("PG") = o.PG

            dr.Item("CODIGO") = o.CODIGO
            dr.Item("TEXTO") = o.TEXTO

            dr.Item("MATERIAL") = o.MATERIAL

            dr.Item("DS") = o.DS
            dr.Item("MODO") = o.MODO
            dr.Item("CONEXION") = o.CONEXION
            dr.Item("COMPUERTA") = o.COMPUERTA

            dr.Item("MOTOR") = o.MOTOR
            dr.Item("MOTORTEXTO") = o.MOTORTEXTO
            dr.Item("MOTORAJUSTEMINIMO") = o.MOTORAJUSTEMINIMO

            dr.Item("rVZUnom") = o.rVZUnom
            dr.Item("rVZUmin") = o.rVZUmin
            dr.Item("rVZUmax") = o.rVZUmax

            dr.Item("rTPmin") = o.rTPmin
            dr.Item("rTPmax") = o.rTPmax

            dr.Item("DLLVERSION") = o.DLLVERSION


            Return dr

        End Function

    End Class
End Namespace
