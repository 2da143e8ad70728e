' Selects VRAQ controller sizes for one set of options and computes values for each size: flow
' range, sound power per octave band, sound pressure, regulation percentages, an order code and a
' localized description. Callers set the write-only properties, then call Iniciame, which filters
' the size catalogue into dtPatron. They then call llenaModelos, which turns every matching size
' into a row of dtModelos and a matching objVRAQ in _listVRAQ. UnaVRAQ handles a single flow and
' UnaVRAQbis a min/max pair, and both run the same steps in the same order: fill defaults, derive
' velocities, check limits, compute noise, floor at 15, regulate, then build the code and text.
' The catalogue, exception and text tables are loaded once in the constructor, and Iniciame clears
' rows but keeps the schemas built there.
Imports BELVOVIA.Calculators.Extensions.Services
Imports ZenvaLio.calculo
Imports ZenvaLio.datos
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.dto
Imports ZenvaLio.Reguladores.kLP
Imports ZenvaLio.Reguladores.kLP.Services
Imports ZenvaLio.Reguladores.Motor
Imports ZenvaLio.Reguladores.Ruidos
Imports ZenvaLio.Reguladores.Ruidos.DTOs
Imports ZenvaLio.Reguladores.Ruidos.services
Imports ZenvaLio.Reguladores.VRAQ
Imports ZenvaLio_EF6.Database

Namespace Reguladores
    ''' <summary>
    ''' Most properties are write-only inputs stored in the mi* fields. Regulacion, creaCodigo and
    ''' sacaTexto each come as a pair of overloads, one taking a result DataRow and one taking an
    ''' objVRAQ.
    ''' </summary>
    Public Class ClsVRAQ : Implements IVRAQ
        ''' <summary>
        ''' calGen supplies VVarea, used for every flow and velocity conversion, and the helpers
        ''' that floor the band columns in both per-size paths.
        ''' </summary>
        Protected calGen As New clsGeneral
        Protected datosModelos As New clsDatos
        ''' <summary>
        ''' SLdata is the source of the size catalogue (reguladores), the double-regulation table
        ''' (excepciones) and the text table read by bTexto.
        ''' </summary>
        Protected SLdata As New clsDatosVRAQ
        Protected _klp As IkLPService
        ''' <summary>
        ''' dtPatron holds the catalogue rows matching the current options. Iniciame refills it and
        ''' llenaModelos iterates it, and ImportRow keeps only the columns that creaPatron defines.
        ''' </summary>
        Private dtPatron As New DataTable
        ''' <summary>
        ''' dtModelos is the result table. Its schema comes from creaModelos, and each accepted size
        ''' adds one row.
        ''' </summary>
        Private dtModelos As New DataTable
        Private _textos As New DataTable
        ''' <summary>
        ''' Both DataSets are read through Tables(1) for size lookups.
        ''' </summary>
        Private reguladores As New DataSet
        Private excepciones As New DataSet
        Protected _ModelosVRAQ As New List(Of ModelosVRAQDTO)

        ''' <summary>
        ''' miConteo counts the rows added since the last Iniciame. miTotal is only exposed through
        ''' Total here.
        ''' </summary>
        Private miConteo, miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set by the per-size paths when a size's rTPmax is under the actuator's AjusteMin.
        ''' </summary>
        Private _miRegula As Boolean = False
        Private miModelo As String
        Private miMotor As String = ""
        Private miMotorTexto As String = ""
        Private miModo, miEjecucion, miCompuerta, miMaterial, miDS, miZsq As String
        ''' <summary>
        ''' Each X companion picks the comparison used in the catalogue filter: 0 gives "=", 1 gives
        ''' "&lt;=", and any other value gives "&gt;=". A Base or Altura of 0 leaves that dimension
        ''' unfiltered.
        ''' </summary>
        Private miBase, miAltura, miBaseX, miAlturaX, miVzu, miVzuBis As Integer
        ''' <summary>
        ''' miVzu and miVs give the single flow or velocity. When either Bis value is non-zero,
        ''' llenaModelos switches to the min/max path and uses the Bis values as the minimum.
        ''' </summary>
        Private miVs, miVsBis As Double
        Private miAP, miLwaAB, miLwaST As Double
        ''' <summary>
        ''' Lower and upper velocity bounds at indices 0 and 1, turned into VZUmin and VZUmax for
        ''' each size. limitesVS swaps the whole array, so any replacement must keep two entries.
        ''' </summary>
        Private limVs() As Integer = {2, 12}

        Private _listVRAQ As New List(Of objVRAQ)
        ''' <summary>
        ''' The first entry, "DE", is the default language and the fallback for unknown codes.
        ''' </summary>
        Protected lengList As New List(Of String)(New String() {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
        Private _lengua As String = lengList.First
        Public WriteOnly Property Idioma As String Implements IVRAQ.Idioma
            Set(ByVal value As String)
                ' Example: "PT" is not in the list, so _lengua becomes "DE".
                _lengua = If(lengList.Contains(value), value, lengList.First)
                ' If the text table has no rows for the chosen language, English texts are loaded
                ' instead. sacaTextos is queried once for the row count and again for the table it
                ' returns.
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        Protected psMin As Boolean = False
        ''' <summary>
        ''' Nothing in this class assigns psMin after its initializer.
        ''' </summary>
        Public ReadOnly Property PresionMinima As Boolean Implements IVRAQ.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVRAQ.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        ''' <summary>
        ''' Number of sizes accepted since the last Iniciame. Sizes rejected by the velocity check
        ''' are not counted.
        ''' </summary>
        Public ReadOnly Property Contador As Integer Implements IVRAQ.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVRAQ.Total
            Get
                Return miTotal
            End Get
        End Property

        Protected _Motores As List(Of Motor)

        Public ReadOnly Property Motores As List(Of Motor) Implements IVRAQ.Motores
            Get
                Return _Motores
            End Get
        End Property

        ''' <summary>
        ''' Actuator lookup keyed by motor code. sacaMotor supplies Regler for filtering, AjusteMin
        ''' for the regulation flag and Texto for descriptions.
        ''' </summary>
        Protected _MotoresService As IMotoresVRAQ = New MotoresVRAQ

        Public ReadOnly Property MotoresNew As MotoresVRAQ Implements IVRAQ.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property

        Protected _ExcepcionesService As IExcepcionesVRAQ = New ExcepcionesVRAQ

        Public ReadOnly Property ExcepcionesNew As ExcepcionesVRAQ Implements IVRAQ.ExcepcionesNew
            Get
                Return _ExcepcionesService
            End Get
        End Property

        ''' <summary>
        ''' Model list loaded once in the constructor through datosModelos. Iniciame does not touch
        ''' it.
        ''' </summary>
        Public ReadOnly Property Modelos As List(Of ModelosVRAQDTO) Implements IVRAQ.Modelos
            Get
                Return _ModelosVRAQ
            End Get
        End Property

        ''' <summary>
        ''' Modelo, Motor and the dimension setters only store values. They take effect at the next
        ''' Iniciame, which rebuilds dtPatron from them.
        ''' </summary>
        Public WriteOnly Property Modelo As String Implements IVRAQ.Modelo
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property

        Public WriteOnly Property Motor As String Implements IVRAQ.Motor
            Set(ByVal value As String)
                miMotor = value
            End Set
        End Property

        Public WriteOnly Property MotorTexto As String Implements IVRAQ.MotorTexto
            Set(ByVal value As String)
                miMotorTexto = value
            End Set
        End Property

        Public WriteOnly Property ZSQ As String Implements IVRAQ.ZSQ
            Set(ByVal value As String)
                miZsq = value
            End Set
        End Property

        Public WriteOnly Property DS As String Implements IVRAQ.DS
            Set(ByVal value As String)
                miDS = value
            End Set
        End Property

        Public WriteOnly Property Material As String Implements IVRAQ.Material
            Set(ByVal value As String)
                miMaterial = value
            End Set
        End Property

        Public WriteOnly Property Modo As String Implements IVRAQ.Modo
            Set(ByVal value As String)
                miModo = value
            End Set
        End Property

        Public WriteOnly Property Ejecucion As String Implements IVRAQ.Ejecucion
            Set(ByVal value As String)
                miEjecucion = value
            End Set
        End Property

        Public WriteOnly Property Compuerta As String Implements IVRAQ.Compuerta
            Set(ByVal value As String)
                miCompuerta = value
            End Set
        End Property

        Public WriteOnly Property BaseX As Integer Implements IVRAQ.BaseX
            Set(ByVal value As Integer)
                miBaseX = value
            End Set
        End Property

        Public WriteOnly Property AlturaX As Integer Implements IVRAQ.AlturaX
            Set(ByVal value As Integer)
                miAlturaX = value
            End Set
        End Property

        Public WriteOnly Property Base As Integer Implements IVRAQ.Base
            Set(ByVal value As Integer)
                miBase = value
            End Set
        End Property

        Public WriteOnly Property Altura As Integer Implements IVRAQ.Altura
            Set(ByVal value As Integer)
                miAltura = value
            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IVRAQ.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property

        Public WriteOnly Property VZUbis As Integer Implements IVRAQ.VZUbis
            Set(ByVal value As Integer)
                miVzuBis = value
            End Set
        End Property

        Public WriteOnly Property VS As Double Implements IVRAQ.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property

        Public WriteOnly Property VSbis As Double Implements IVRAQ.VSbis
            Set(ByVal value As Double)
                miVsBis = value
            End Set
        End Property

        ''' <summary>
        ''' Replaces the bound array by reference. Later calls read indices 0 and 1 of the new
        ''' array.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IVRAQ.limitesVS
            Set(ByVal value As Integer())
                limVs = value
            End Set
        End Property

        Public WriteOnly Property AP As Double Implements IVRAQ.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property

        Public WriteOnly Property LwaAB As Double Implements IVRAQ.LwaAB
            Set(ByVal value As Double)
                miLwaAB = value
            End Set
        End Property

        Public WriteOnly Property LwaST As Double Implements IVRAQ.LwaST
            Set(ByVal value As Double)
                miLwaST = value
            End Set
        End Property


        ''' <summary>
        ''' Returns the live result table, not a copy, and the next Iniciame empties it.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVRAQ.getModelos
            Return dtModelos
        End Function

        ''' <summary>
        ''' Holds one objVRAQ per row of dtModelos, in the same order, because RowToObject runs just
        ''' before each row is added.
        ''' </summary>
        Public ReadOnly Property GetVRAQ As List(Of objVRAQ) Implements IVRAQ.GetVRAQ
            Get
                Return _listVRAQ
            End Get
        End Property
        ''' <summary>
        ''' True once any accepted size of the current run has an rTPmax below the actuator's
        ''' AjusteMin.
        ''' </summary>
        Public ReadOnly Property RegulaOut As Boolean Implements IVRAQ.RegulaOut
            Get
                Return _miRegula
            End Get
        End Property


        ''' <summary>
        ''' Loads the catalogue, exceptions, model list and texts before building the schemas, so
        ''' Iniciame can later filter reguladores without loading again. Texts use the default
        ''' language until Idioma is set.
        ''' </summary>
        Public Sub New()
            _klp = New kLPService
            reguladores = SLdata.sacaModelos
            excepciones = SLdata.sacaExcepciones
            _ModelosVRAQ = datosModelos.sacaModelos(Of ModelosVRAQDTO, List(Of ModelosVRAQDTO))()
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            ' creaPatron and creaModelos only add columns, and adding a column name twice throws.
            ' That is why Iniciame clears rows instead of calling them again.
            creaPatron()
            creaModelos()
        End Sub

        ''' <summary>
        ''' Must run after the selection properties are set and before llenaModelos. Ejecucion in
        ''' particular must not be Nothing, because llenaPatron calls Contains on it.
        ''' </summary>
        Public Sub Iniciame() Implements IVRAQ.Iniciame
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVRAQ.Clear()
            ' Clearing the flag here is its only reset, so RegulaOut describes a single selection
            ' run.
            _miRegula = False
            ' The counter is reset here because llenaPatron does not touch miConteo.
            llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Schema of the filtered catalogue rows; only these six columns survive ImportRow.
        ''' </summary>
        Private Sub creaPatron()
            dtPatron.TableName = "PATRON"
            With dtPatron.Columns
                .Add("MODELO", GetType(String))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("REGLER_H", GetType(Integer))
                .Add("REGLER_J", GetType(Integer))
            End With
            dtPatron.AcceptChanges()
        End Sub

        Private Sub llenaPatron()
            ' A Regler of 99 leaves the actuator column out of the filter. Any other value must
            ' match REGLER_H or REGLER_J, depending on the execution.
            Dim refMotor As Integer = _MotoresService.sacaMotor(miMotor).Regler
            Dim eScript As String
            ' Example: Modelo "VRAQ", Altura 300 with AlturaX 1, Base 0, Regler 5 and Ejecucion
            ' "H" give "modelo = 'VRAQ' AND H <= 300 AND REGLER_H = 5". A "J" execution uses
            ' REGLER_J instead and adds B >= 201 and H >= 201.
            eScript = "modelo = '" & miModelo & "'" & IIf(miAltura = 0, "", " AND H " & IIf(miAlturaX = 0, "=", IIf(miAlturaX = 1, "<=", ">=")) & " " & miAltura & " ") & IIf(miBase = 0, "", " AND B " & IIf(miBaseX = 0, "=", IIf(miBaseX = 1, "<=", ">=")) & " " & miBase & " ") & IIf(refMotor.Equals(99), "", If(miEjecucion.Contains("H"), " AND REGLER_H = " & refMotor, " AND REGLER_J = " & refMotor)) & IIf(miEjecucion.Contains("J"), " AND B >=201 ", "") & IIf(miEjecucion.Contains("J"), " AND h >=201 ", "")
            ' Select returns the matching rows of Tables(1) without changing the catalogue.
            Dim ArrDrPat() As DataRow = reguladores.Tables(1).Select(eScript)
            For Each dr As DataRow In ArrDrPat
                ' For J executions, rows with H equal to 318 are dropped even though they pass the
                ' filter.
                If Not (miEjecucion.Contains("J") AndAlso dr("H") = 318) Then
                    dtPatron.ImportRow(dr)
                End If
            Next
            'modelos doble regulacion
            If dtPatron.Rows.Count = 0 AndAlso "A003,A004,A005,A106,A107".Contains(miMotor) Then
                ' Fallback for the listed actuators when the main catalogue gives no row. The
                ' exception table is filtered by model, exact motor and a TIPO of 'H' or 'J'
                ' instead of the Regler columns, with the same dimension and J limits.
                eScript = "MODELO = '" & miModelo & "' AND MOTOR = '" & miMotor & "' " & IIf(miAltura = 0, "", " AND H " & IIf(miAlturaX = 0, "=", IIf(miAlturaX = 1, "<=", ">=")) & " " & miAltura & " ") & IIf(miBase = 0, "", " AND B " & IIf(miBaseX = 0, "=", IIf(miBaseX = 1, "<=", ">=")) & " " & miBase & " ") & " AND TIPO = " & IIf(miEjecucion.Contains("H"), "'H'", "'J'") & IIf(miEjecucion.Contains("J"), " AND B >=201 ", "") & IIf(miEjecucion.Contains("J"), " AND h >=201 ", "")
                ' These rows go into the same dtPatron, so llenaModelos treats them like catalogue
                ' rows.
                Dim ArrDrPatMB() As DataRow = excepciones.Tables(1).Select(eScript)
                For Each dr As DataRow In ArrDrPatMB
                    If Not (miEjecucion.Contains("J") AndAlso dr("H") = 318) Then
                        dtPatron.ImportRow(dr)
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Each row of dtPatron becomes at most one result.
        ''' </summary>
        Public Sub llenaModelos() Implements IVRAQ.llenaModelos
            For Each drPatron As DataRow In dtPatron.Rows
                ' Or evaluates both sides, and one non-zero Bis value is enough to choose the
                ' min/max path. If the other Bis value is 0, UnaVRAQbis derives it from its
                ' partner.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    UnaVRAQbis(drPatron, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    UnaVRAQ(drPatron, miVzu, miVs)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Builds one result row for a single operating point. esteVzu or esteVs may be 0, and the
        ''' missing one is then derived from the other through VVarea on B*H.
        ''' </summary>
        Private Sub UnaVRAQ(ByVal lPat As DataRow, ByVal esteVzu As Integer, ByVal esteVs As Double)
            ' Nuevalinea prefills every column, so later arithmetic and RowToObject never meet
            ' DBNull.
            Dim lin As DataRow = Nuevalinea(dtModelos)
            lin("MODELO") = lPat("MODELO")
            lin("B") = lPat("B")
            lin("H") = lPat("H")
            lin("AP") = miAP
            lin("AREA") = lPat("AREA")
            'Velocidades
            If esteVzu = 0 Then
                ' VVarea is called with mode 0 to fill the VZU column from a velocity, and with
                ' mode 1 below to fill VK from a VZU.
                lin("VZU") = calGen.VVarea(lin("B") * lin("H"), esteVs, 0)
            Else
                lin("VZU") = esteVzu
            End If
            If esteVs = 0 Then
                lin("VK") = calGen.VVarea(lin("B") * lin("H"), esteVzu, 1)
            Else
                lin("VK") = esteVs
            End If
            ' The velocity bounds in limVs become flow bounds for this size, so the accepted range
            ' scales with the cross-section.
            lin("VZUmin") = calGen.VVarea(lin("B") * lin("H"), limVs(0), 0)
            lin("VZUmax") = calGen.VVarea(lin("B") * lin("H"), limVs(1), 0)
            ' Sizes whose flow lies outside VZUmin to VZUmax are skipped entirely: no row, no
            ' objVRAQ and no count.
            If Not (lin("VZU") < lin("VZUmin") Or lin("VZU") > lin("VZUmax")) Then
                'RUIDO
                Dim miLW = calLWA("VRAQ", lin("AREA"), lin("VK"), lin("AP"))
                ' The ZSQ option lowers only the entry-0 bands, each by the value atenuaZSQ finds
                ' for this width. A width not in its table subtracts 0.
                If miZsq = "ZSQ" Then
                    miLW(0).F63 -= atenuaZSQ(lin("B"), 1)
                    miLW(0).F125 -= atenuaZSQ(lin("B"), 2)
                    miLW(0).F250 -= atenuaZSQ(lin("B"), 3)
                    miLW(0).F500 -= atenuaZSQ(lin("B"), 4)
                    miLW(0).F1000 -= atenuaZSQ(lin("B"), 5)
                    miLW(0).F2000 -= atenuaZSQ(lin("B"), 6)
                    miLW(0).F4000 -= atenuaZSQ(lin("B"), 7)
                    miLW(0).F8000 -= atenuaZSQ(lin("B"), 8)
                End If
                lin("F63str") = miLW(0).F63
                lin("F125str") = miLW(0).F125
                lin("F250str") = miLW(0).F250
                lin("F500str") = miLW(0).F500
                lin("F1000str") = miLW(0).F1000
                lin("F2000str") = miLW(0).F2000
                lin("F4000str") = miLW(0).F4000
                lin("F8000str") = miLW(0).F8000
                lin("LWAst") = miLW(0).Lwa
                ' A DS value containing "DS4" takes the "ab" spectrum from entry 2 instead of
                ' entry 1.
                If miDS.Contains("DS4") Then
                    lin("F63ab") = miLW(2).F63
                    lin("F125ab") = miLW(2).F125
                    lin("F250ab") = miLW(2).F250
                    lin("F500ab") = miLW(2).F500
                    lin("F1000ab") = miLW(2).F1000
                    lin("F2000ab") = miLW(2).F2000
                    lin("F4000ab") = miLW(2).F4000
                    lin("F8000ab") = miLW(2).F8000
                    lin("LWAab") = miLW(2).Lwa
                Else
                    lin("F63ab") = miLW(1).F63
                    lin("F125ab") = miLW(1).F125
                    lin("F250ab") = miLW(1).F250
                    lin("F500ab") = miLW(1).F500
                    lin("F1000ab") = miLW(1).F1000
                    lin("F2000ab") = miLW(1).F2000
                    lin("F4000ab") = miLW(1).F4000
                    lin("F8000ab") = miLW(1).F8000
                    lin("LWAab") = miLW(1).Lwa
                End If
                'KLP
                Dim hidr As Integer = 2 * lin("B") * lin("H") / (lin("B") + lin("H"))
                ' The "str" pressure subtracts a correction from _klp that depends on hidr and
                ' velocity, while the "ab" pressure subtracts a flat 8.
                lin("LPst") = lin("LWAst") - _klp.kLPst(hidr, lin("VK"))
                lin("LPab") = lin("LWAab") - 8
                'Red ST L>15
                lin("LPst") = IIf(lin("LPst") < 15, 15, lin("LPst"))
                lin("LPab") = IIf(lin("LPab") < 15, 15, lin("LPab"))
                calGen.fijaSTR(lin, 15)
                lin("LWAst") = IIf(lin("LWAst") < 15, 15, lin("LWAst"))
                calGen.fijaAB(lin, 15)
                lin("LWAab") = IIf(lin("LWAab") < 15, 15, lin("LWAab"))
                'regulacion
                Regulacion(lin)
                ' Only Iniciame sets _miRegula back to False, so once one size falls below the
                ' actuator's AjusteMin the flag stays set for every later size of that selection.
                If lin("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                ' Regulacion has already filled rVZUmin and rVZUmax, which both the code and the
                ' text read, so it must come before these two calls.
                lin("CODIGO") = creaCodigo(lin)
                lin("TEXTO") = sacaTexto(lin)
                ' RowToObject appends the objVRAQ before the row itself is added, which keeps
                ' _listVRAQ and dtModelos in the same order.
                RowToObject(lin)
                dtModelos.Rows.Add(lin)
                ' Contador rises only here and in UnaVRAQbis, once per accepted size.
                miConteo += 1
            End If
        End Sub

        ''' <summary>
        ''' Min/max variant: the "min" parameters fill the _bis columns and the "max" parameters
        ''' fill the plain columns, each derived from its partner when 0. Noise is computed twice,
        ''' once per velocity, with the same ZSQ and DS rules.
        ''' </summary>
        Private Sub UnaVRAQbis(ByVal lPat As DataRow, ByVal minVzu As Integer, ByVal maxVzu As Integer, ByVal minVs As Double, ByVal maxVs As Double)
            Dim lin As DataRow = Nuevalinea(dtModelos)
            lin("MODELO") = lPat("MODELO")
            lin("B") = lPat("B")
            lin("H") = lPat("H")
            lin("AP") = miAP
            lin("AREA") = lPat("AREA")
            'Velocidades
            If minVzu = 0 Then
                lin("VZU_bis") = calGen.VVarea(lin("B") * lin("H"), minVs, 0)
            Else
                lin("VZU_bis") = minVzu
            End If
            If maxVzu = 0 Then
                lin("VZU") = calGen.VVarea(lin("B") * lin("H"), maxVs, 0)
            Else
                lin("VZU") = maxVzu
            End If
            If minVs = 0 Then
                lin("VK_bis") = calGen.VVarea(lin("B") * lin("H"), minVzu, 1)
            Else
                lin("VK_bis") = minVs
            End If
            If maxVs = 0 Then
                lin("VK") = calGen.VVarea(lin("B") * lin("H"), maxVzu, 1)
            Else
                lin("VK") = maxVs
            End If
            lin("VZUmin") = calGen.VVarea(lin("B") * lin("H"), limVs(0), 0)
            lin("VZUmax") = calGen.VVarea(lin("B") * lin("H"), limVs(1), 0)
            ' A size is accepted only if the minimum flow is not below VZUmin and the maximum flow
            ' is not above VZUmax.
            If Not (lin("VZU_bis") < lin("VZUmin") Or lin("VZU") > lin("VZUmax")) Then
                'RUIDO
                'Vmax
                Dim miLW = calLWA("VRAQ", lin("AREA"), lin("VK"), lin("AP"))
                If miZsq = "ZSQ" Then
                    miLW(0).F63 -= atenuaZSQ(lin("B"), 1)
                    miLW(0).F125 -= atenuaZSQ(lin("B"), 2)
                    miLW(0).F250 -= atenuaZSQ(lin("B"), 3)
                    miLW(0).F500 -= atenuaZSQ(lin("B"), 4)
                    miLW(0).F1000 -= atenuaZSQ(lin("B"), 5)
                    miLW(0).F2000 -= atenuaZSQ(lin("B"), 6)
                    miLW(0).F4000 -= atenuaZSQ(lin("B"), 7)
                    miLW(0).F8000 -= atenuaZSQ(lin("B"), 8)
                End If
                lin("F63str") = miLW(0).F63
                lin("F125str") = miLW(0).F125
                lin("F250str") = miLW(0).F250
                lin("F500str") = miLW(0).F500
                lin("F1000str") = miLW(0).F1000
                lin("F2000str") = miLW(0).F2000
                lin("F4000str") = miLW(0).F4000
                lin("F8000str") = miLW(0).F8000
                lin("LWAst") = miLW(0).Lwa
                If miDS.Contains("DS4") Then
                    lin("F63ab") = miLW(2).F63
                    lin("F125ab") = miLW(2).F125
                    lin("F250ab") = miLW(2).F250
                    lin("F500ab") = miLW(2).F500
                    lin("F1000ab") = miLW(2).F1000
                    lin("F2000ab") = miLW(2).F2000
                    lin("F4000ab") = miLW(2).F4000
                    lin("F8000ab") = miLW(2).F8000
                    lin("LWAab") = miLW(2).Lwa
                Else
                    lin("F63ab") = miLW(1).F63
                    lin("F125ab") = miLW(1).F125
                    lin("F250ab") = miLW(1).F250
                    lin("F500ab") = miLW(1).F500
                    lin("F1000ab") = miLW(1).F1000
                    lin("F2000ab") = miLW(1).F2000
                    lin("F4000ab") = miLW(1).F4000
                    lin("F8000ab") = miLW(1).F8000
                    lin("LWAab") = miLW(1).Lwa
                End If
                'Vmin
                Dim miLWbis = calLWA("VRAQ", lin("AREA"), lin("VK_bis"), lin("AP"))
                If miZsq = "ZSQ" Then
                    miLWbis(0).F63 -= atenuaZSQ(lin("B"), 1)
                    miLWbis(0).F125 -= atenuaZSQ(lin("B"), 2)
                    miLWbis(0).F250 -= atenuaZSQ(lin("B"), 3)
                    miLWbis(0).F500 -= atenuaZSQ(lin("B"), 4)
                    miLWbis(0).F1000 -= atenuaZSQ(lin("B"), 5)
                    miLWbis(0).F2000 -= atenuaZSQ(lin("B"), 6)
                    miLWbis(0).F4000 -= atenuaZSQ(lin("B"), 7)
                    miLWbis(0).F8000 -= atenuaZSQ(lin("B"), 8)
                End If
                lin("F63str_bis") = miLWbis(0).F63
                lin("F125str_bis") = miLWbis(0).F125
                lin("F250str_bis") = miLWbis(0).F250
                lin("F500str_bis") = miLWbis(0).F500
                lin("F1000str_bis") = miLWbis(0).F1000
                lin("F2000str_bis") = miLWbis(0).F2000
                lin("F4000str_bis") = miLWbis(0).F4000
                lin("F8000str_bis") = miLWbis(0).F8000
                lin("LWAst_bis") = miLWbis(0).Lwa
                If miDS.Contains("DS4") Then
                    lin("F63ab_bis") = miLWbis(2).F63
                    lin("F125ab_bis") = miLWbis(2).F125
                    lin("F250ab_bis") = miLWbis(2).F250
                    lin("F500ab_bis") = miLWbis(2).F500
                    lin("F1000ab_bis") = miLWbis(2).F1000
                    lin("F2000ab_bis") = miLWbis(2).F2000
                    lin("F4000ab_bis") = miLWbis(2).F4000
                    lin("F8000ab_bis") = miLWbis(2).F8000
                    lin("LWAab_bis") = miLWbis(2).Lwa
                Else
                    lin("F63ab_bis") = miLWbis(1).F63
                    lin("F125ab_bis") = miLWbis(1).F125
                    lin("F250ab_bis") = miLWbis(1).F250
                    lin("F500ab_bis") = miLWbis(1).F500
                    lin("F1000ab_bis") = miLWbis(1).F1000
                    lin("F2000ab_bis") = miLWbis(1).F2000
                    lin("F4000ab_bis") = miLWbis(1).F4000
                    lin("F8000ab_bis") = miLWbis(1).F8000
                    lin("LWAab_bis") = miLWbis(1).Lwa
                End If
                'KLP
                Dim hidr As Integer = 2 * lin("B") * lin("H") / (lin("B") + lin("H"))
                lin("LPst") = lin("LWAst") - _klp.kLPst(hidr, lin("VK"))
                lin("LPab") = lin("LWAab") - 8
                lin("LPst_bis") = lin("LWAst_bis") - _klp.kLPst(hidr, lin("VK_BIS"))
                lin("LPab_bis") = lin("LWAab_bis") - 8
                'Red ST L>15
                lin("LPst") = IIf(lin("LPst") < 15, 15, lin("LPst"))
                lin("LPab") = IIf(lin("LPab") < 15, 15, lin("LPab"))
                lin("LPst_bis") = IIf(lin("LPst_bis") < 15, 15, lin("LPst_bis"))
                lin("LPab_bis") = IIf(lin("LPab_bis") < 15, 15, lin("LPab_bis"))
                ' fijarGen receives the column-group suffix ("STR", "STR_bis", "AB", "AB_BIS") and
                ' the floor 15, covering the four band sets of this path.
                calGen.fijarGen(lin, "STR", 15)
                lin("LWAst") = IIf(lin("LWAst") < 15, 15, lin("LWAst"))
                calGen.fijarGen(lin, "STR_bis", 15)
                lin("LWAst_bis") = IIf(lin("LWAst_bis") < 15, 15, lin("LWAst_bis"))
                calGen.fijarGen(lin, "AB", 15)
                lin("LWAab") = IIf(lin("LWAab") < 15, 15, lin("LWAab"))
                calGen.fijarGen(lin, "AB_BIS", 15)
                lin("LWAab_bis") = IIf(lin("LWAab_bis") < 15, 15, lin("LWAab_bis"))
                'regulacion
                Regulacion(lin)
                ' Same flag rule as in UnaVRAQ. Here rTPmax relates VZU to VZUmax, so a maximum
                ' flow well below the nominal flow can set the flag.
                If lin("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
                lin("CODIGO") = creaCodigo(lin)
                lin("TEXTO") = sacaTexto(lin)
                RowToObject(lin)
                dtModelos.Rows.Add(lin)
                miConteo += 1
            End If
        End Sub

        ''' <summary>
        ''' Wraps RuidosService: sets model, area, velocity and Apt, calls Lw, then returns its Lws
        ''' list. Callers read entries 0 to 2, and Apt is an Integer, so a fractional AP is
        ''' converted when passed in.
        ''' </summary>
        Public Function calLWA(ByVal modelo As String, ByVal area As Double, ByVal v As Double, ByVal Apt As Integer) As List(Of LwaDTO)
            Dim serLwa As New RuidosService() With {
                    .Modelo = modelo,
                    .Area = area,
                    .Vs = v,
                    .Apt = Apt
                }
            DirectCast(serLwa, IRuidosService).Lw()
            Return DirectCast(serLwa, IRuidosService).Lws
        End Function
        Private Function aDS(ByVal fre As Integer) As Integer
            Dim fre2(7) As Integer
            Return fre2(fre)
        End Function

        ''' <summary>
        ''' Looks up the attenuation for an exact width. Column 0 of each row is the width, and
        ''' columns 1 to 8 follow the band order F63 to F8000 that the callers use. Example: base
        ''' 250 with fre 1 returns 1, while a width such as 260 matches no row and returns 0.
        ''' </summary>
        Private Function atenuaZSQ(ByVal base As Integer, ByVal fre As Integer) As Integer
            Dim lista(,) As Integer = {
                {140, 2, 6, 16, 26, 48, 48, 33, 26},
                {150, 2, 6, 16, 26, 48, 48, 33, 26},
                {160, 2, 5, 15, 24, 45, 45, 30, 24},
                {180, 1, 4, 12, 20, 40, 41, 26, 18},
                {200, 1, 3, 9, 18, 36, 37, 22, 13},
                {201, 1, 3, 9, 18, 36, 37, 22, 13},
                {225, 1, 2, 8, 19, 32, 26, 16, 11},
                {250, 1, 2, 7, 16, 26, 24, 14, 8},
                {252, 1, 2, 7, 16, 26, 24, 14, 8},
                {300, 0, 1, 3, 6, 13, 13, 8, 5},
                {318, 0, 1, 3, 6, 13, 13, 8, 5},
                {350, 2, 5, 13, 23, 30, 28, 15, 9},
                {357, 2, 5, 13, 23, 30, 28, 15, 9},
                {400, 1, 4, 11, 19, 25, 20, 11, 7},
                {449, 1, 4, 8, 10, 17, 17, 9, 6},
                {500, 1, 4, 7, 8, 15, 15, 8, 5},
                {503, 1, 4, 7, 8, 15, 15, 8, 5},
                {565, 1, 3, 6, 6, 13, 13, 6, 5},
                {630, 1, 2, 9, 22, 36, 30, 17, 12},
                {634, 1, 2, 9, 22, 36, 30, 17, 12},
                {700, 1, 2, 8, 18, 28, 24, 14, 10},
                {711, 1, 2, 8, 18, 28, 24, 14, 10},
                {797, 1, 4, 11, 19, 25, 20, 11, 7},
                {800, 1, 4, 11, 19, 25, 20, 11, 7},
                {894, 1, 4, 8, 10, 17, 17, 9, 6},
                {900, 1, 4, 8, 10, 17, 17, 9, 6},
                {1000, 1, 4, 7, 8, 15, 15, 8, 5},
                {1003, 1, 4, 7, 8, 15, 15, 8, 5}}
            For i As Integer = 0 To lista.GetUpperBound(0)
                If lista(i, 0) = base Then
                    Return lista(i, fre)
                End If
            Next
            Return 0
        End Function

        ''' <summary>
        ''' Returns the flow range for the VRAQ sizes matching actuator, execution and optional
        ''' dimensions. It finds the smallest and largest AREA and converts them with VsMin and
        ''' VsMax through VVarea. Returns Nothing if anything outside the inner Compute block
        ''' throws.
        ''' </summary>
        Public Function SacaVzuVRAQ(ByVal Motor As String, ByVal Ejecucion As String, ByVal VsMin As Double, ByVal VsMax As Double, ByVal b As Integer, ByVal h As Integer, Optional ByVal bx As String = "", Optional ByVal hx As String = "") As Integer() Implements IVRAQ.SacaVzuVRAQ
            Try
                Dim arrVzu(1) As Integer
                Dim areaMin As Double = 0
                Dim areaMax As Double = 0
                ' Comparison operators are completed with "=": "<" becomes "<=", ">" becomes ">=",
                ' an empty string becomes "=", and "=" stays as it is.
                If bx <> "=" Then bx &= "="
                If hx <> "=" Then hx &= "="
                Dim ref As Integer = _MotoresService.sacaMotor(Motor).Regler
                ' Same filter rules as llenaPatron, but with a fixed model 'VRAQ' and operators
                ' taken from bx and hx.
                Dim eScript As String = "MODELO ='VRAQ' " &
            IIf(b <> 0, " AND B " & bx & b, "") &
            IIf(h <> 0, " AND H " & hx & h, "") &
            IIf(Not ref.Equals(99), If(Ejecucion.Contains("H"), " AND REGLER_H = " & ref, " AND REGLER_J = " & ref), "") &
            IIf(Ejecucion.Contains("J"), " AND B >=201 ", "") &
            IIf(Ejecucion.Contains("J"), " AND h >=201 ", "")
                ' With no matching row, Compute yields DBNull, and converting that to Double
                ' throws. The empty catch leaves both areas at 0, which triggers the fallback
                ' below.
                Try
                    areaMin = reguladores.Tables(1).Compute("min(AREA)", eScript)
                    areaMax = reguladores.Tables(1).Compute("max(AREA)", eScript)
                Catch ex As Exception
                End Try

                ' A sum of 0 means the catalogue had no match. The listed actuators then use the
                ' exception table, filtered by exact motor and TIPO.
                If areaMin + areaMax = 0 AndAlso "A003,A004,A005,A106,A107".Contains(Motor) Then
                    'modelos doble regulacion
                    eScript = "MODELO ='VRAQ' AND MOTOR = '" & Motor & "'" & IIf(b <> 0, " AND B " & bx & b, "") & IIf(h <> 0, " AND H " & hx & h, "") & " AND TIPO=" & IIf(Ejecucion.Contains("H"), "'H'", "'J'") & " " & IIf(Ejecucion.Contains("J"), " AND B >=201 ", "") & IIf(Ejecucion.Contains("J"), " AND h >=201 ", "")
                    areaMin = excepciones.Tables(1).Compute("min(AREA)", eScript)
                    areaMax = excepciones.Tables(1).Compute("max(AREA)", eScript)
                End If

                ' AREA is multiplied by 1000000 before VVarea, whereas the per-size code passes
                ' B*H directly. Example: AREA 0.06 becomes 60000, the same figure as B 200 times H
                ' 300.
                arrVzu(0) = calGen.VVarea(areaMin * 1000000, VsMin, 0)
                arrVzu(1) = calGen.VVarea(areaMax * 1000000, VsMax, 0)
                Return arrVzu
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Reads B and H back from an order code built by creaCodigo, taking fields 2 and 3 of the
        ''' "-" split, and converts Vs (default 12) to a flow. Example: a code starting
        ''' "VRAQ-H-0200-0300" gives b 200 and h 300, so the result is VVarea(60000, 12, 0). A code
        ''' with too few fields or non-numeric sizes returns 0.
        ''' </summary>
        Public Function VzuMax(ByVal codigo As String, Optional ByVal Vs As Double = 12) As Integer Implements IVRAQ.VzuMax
            Try
                Dim b As Integer = codigo.Split("-")(2)
                Dim h As Integer = codigo.Split("-")(3)
                Return calGen.VVarea(b * h, Vs, 0)
            Catch ex As Exception
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Without a bis value the regulation range spans VZU up to VZUmax, and with one it spans
        ''' VZU_bis up to VZU. The nominal flow is always VZUmax, and both ends are expressed as
        ''' percentages of it.
        ''' </summary>
        Public Sub Regulacion(ByVal l As DataRow) Implements IVRAQ.Regulacion
            If l("VZU_bis") = 0 Then
                l("rVZUmin") = l("VZU")
                l("rVZUmax") = l("VZUmax")
            Else
                l("rVZUmin") = l("VZU_bis")
                l("rVZUmax") = l("VZU")
            End If
            l("rVZUnom") = l("VZUmax")
            ' Example without bis: VZU 400 and VZUmax 1000 give rTPmin 40 and rTPmax 100. With
            ' VZU_bis 300 and VZU 800 they give 30 and 80.
            l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
            l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))
        End Sub
        ''' <summary>
        ''' Same rules applied to an objVRAQ, so a listed result can be recomputed without its
        ''' DataRow.
        ''' </summary>
        Public Sub Regulacion(ByVal l As objVRAQ) Implements IVRAQ.Regulacion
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
        ''' Percentage of Qnenn rounded to an integer: Vzu 500 and Qnenn 1200 give 41.67, returned
        ''' as 42. Math.Round with 0 digits rounds an exact .5 to the even neighbour.
        ''' </summary>
        Private Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer
            Dim tp As Integer = Math.Round((Vzu * 100) / Qnenn, 0)
            Return tp
        End Function


        ''' <summary>
        ''' Code fields in order: MODELO, EJECUCION, B and H padded to 4 digits, MATERIAL, MOTOR,
        ''' MODO, rVZUmin and rVZUmax padded to 5 digits, DS and COMPUERTA. Example: B 200 and
        ''' rVZUmin 400 appear as "0200" and "00400". VzuMax relies on B and H staying at positions
        ''' 2 and 3.
        ''' </summary>
        Public Function creaCodigo(ByVal l As DataRow) As String Implements IVRAQ.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", l("MODELO"), l("EJECUCION"), l("B").ToString.Trim.PadLeft(4, "0"), l("H").ToString.Trim.PadLeft(4, "0"), l("MATERIAL"), l("MOTOR"), l("MODO"), l("rVZUmin").ToString.Trim.PadLeft(5, "0"), l("rVZUmax").ToString.Trim.PadLeft(5, "0"), l("DS"), l("COMPUERTA"))
        End Function
        ''' <summary>
        ''' Joins localized pieces with " | ". The placeholders [B], [H] and [V] in the looked-up
        ''' texts are replaced by the row's values, with [V] becoming "min - max" of the regulation
        ''' range. A missing text adds an empty piece rather than an error.
        ''' </summary>
        Public Function sacaTexto(ByVal l As DataRow) As String Implements IVRAQ.sacaTexto
            Return "" _
& String.Format("{0}{1}", bTexto("VRAQ"), " | ") _
& String.Format("{0}{1}", bTexto("MODELO", l("EJECUCION")), " | ") _
& String.Format("{0}{1}", bTexto("B").Replace("[B]", l("B")), " | ") _
& String.Format("{0}{1}", bTexto("H").Replace("[H]", l("H")), " | ") _
& String.Format("{0}{1}", bTexto("MATERIAL", l("MATERIAL")), " | ") _
& String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ") _
& String.Format("{0}{1}", bTexto("MODO", l("MODO")), " | ") _
& String.Format("{0}{1}", bTexto("REGULACION").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ") _
& String.Format("{0}{1}", bTexto("DS", l("DS")), " | ") _
& String.Format("{0}", bTexto("COMPUERTA", l("COMPUERTA")))
        End Function
        ''' <summary>
        ''' Same code layout built from an objVRAQ. Both overloads must stay in step, since VzuMax
        ''' parses this layout.
        ''' </summary>
        Public Function creaCodigo(ByVal l As objVRAQ) As String Implements IVRAQ.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", l.MODELO, l.EJECUCION, l.B.ToString.Trim.PadLeft(4, "0"), l.H.ToString.Trim.PadLeft(4, "0"), l.MATERIAL, l.MOTOR, l.MODO, l.rVZUmin.ToString.Trim.PadLeft(5, "0"), l.rVZUmax.ToString.Trim.PadLeft(5, "0"), l.DS, l.COMPUERTA)
        End Function
        ''' <summary>
        ''' objVRAQ counterpart of the row-based text, with the same piece order and placeholders.
        ''' </summary>
        Public Function sacaTexto(ByVal l As objVRAQ) As String Implements IVRAQ.sacaTexto
            Return "" _
& String.Format("{0}{1}", bTexto("VRAQ"), " | ") _
& String.Format("{0}{1}", bTexto("MODELO", l.EJECUCION), " | ") _
& String.Format("{0}{1}", bTexto("B").Replace("[B]", l.B), " | ") _
& String.Format("{0}{1}", bTexto("H").Replace("[H]", l.H), " | ") _
& String.Format("{0}{1}", bTexto("MATERIAL", l.MATERIAL), " | ") _
& String.Format("{0}{1}", _MotoresService.sacaMotor(l.MOTOR).Texto, " | ") _
& String.Format("{0}{1}", bTexto("MODO", l.MODO), " | ") _
& String.Format("{0}{1}", bTexto("REGULACION").Replace("[V]", String.Format("{0} - {1}", l.rVZUmin, l.rVZUmax)), " | ") _
& String.Format("{0}{1}", bTexto("DS", l.DS), " | ") _
& String.Format("{0}", bTexto("COMPUERTA", l.COMPUERTA))
        End Function
        ''' <summary>
        ''' Finds the text whose var and opc both match, with opc defaulting to "--" for fixed
        ''' labels. Exactly one match is required. No match or several matches return "" while
        ''' sinError is True, and throw otherwise.
        ''' </summary>
        Private Function bTexto(ByVal var As String, Optional ByVal opc As String = "--", Optional ByVal sinError As Boolean = True) As String
            Dim slTx() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If slTx.Length = 1 Then
                Return slTx(0)("texto")
            ElseIf sinError Then
                Return ""
            Else
                Throw New Exception
            End If
        End Function

        'Atributos Modelos
        Private Sub creaModelos()
            ' Result schema. Every column name written by the per-size paths, Nuevalinea and
            ' RowToObject must exist here, or the assignment throws.
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("B", GetType(Integer))
                .Columns.Add("H", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("VZU_bis", GetType(Integer))
                .Columns.Add("AP", GetType(Integer))
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("VK_bis", GetType(Double))
                .Columns.Add("VZUmin", GetType(Integer))
                .Columns.Add("VZUmax", GetType(Integer))
                'Ruido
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
                .Columns.Add("MATERIAL", GetType(String))
                .Columns.Add("DS", GetType(String))
                .Columns.Add("MODO", GetType(String))
                .Columns.Add("EJECUCION", GetType(String))
                .Columns.Add("COMPUERTA", GetType(String))
                .Columns.Add("ZSQ", GetType(String))
                .Columns.Add("MOTOR", GetType(String))
                .Columns.Add("MOTORTEXTO", GetType(String))
                .Columns.Add("MOTORAJUSTEMINIMO", GetType(String))

                ' Regulation columns, filled by Regulacion and read by creaCodigo, sacaTexto and
                ' the RegulaOut check.
                .Columns.Add("rVZUnom", GetType(Integer))
                .Columns.Add("rVZUmin", GetType(Integer))
                .Columns.Add("rVZUmax", GetType(Integer))
                .Columns.Add("rTPmin", GetType(Integer))
                .Columns.Add("rTPmax", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Creates an unattached row with every column set. The per-size paths compute on it and
        ''' simply drop it when the velocity check fails; only an accepted row is added to the
        ''' table.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim lin As DataRow = dtModelos.NewRow
            lin("MODELO") = ""
            lin("B") = 0
            lin("H") = 0
            lin("AREA") = 0
            lin("VZU") = 0
            lin("VZU_bis") = 0
            lin("VZUmin") = 0
            lin("VZUmax") = 0
            'Velocidades
            lin("VK") = 0
            lin("VK_bis") = 0
            lin("AP") = 0
            'Ruido
            lin("F63str") = 0
            lin("F125str") = 0
            lin("F250str") = 0
            lin("F500str") = 0
            lin("F1000str") = 0
            lin("F2000str") = 0
            lin("F4000str") = 0
            lin("F8000str") = 0
            lin("LWAst") = 0
            lin("F63str_bis") = 0
            lin("F125str_bis") = 0
            lin("F250str_bis") = 0
            lin("F500str_bis") = 0
            lin("F1000str_bis") = 0
            lin("F2000str_bis") = 0
            lin("F4000str_bis") = 0
            lin("F8000str_bis") = 0
            lin("LWAst_bis") = 0
            lin("F63ab") = 0
            lin("F125ab") = 0
            lin("F250ab") = 0
            lin("F500ab") = 0
            lin("F1000ab") = 0
            lin("F2000ab") = 0
            lin("F4000ab") = 0
            lin("F8000ab") = 0
            lin("LWAab") = 0
            lin("F63ab_bis") = 0
            lin("F125ab_bis") = 0
            lin("F250ab_bis") = 0
            lin("F500ab_bis") = 0
            lin("F1000ab_bis") = 0
            lin("F2000ab_bis") = 0
            lin("F4000ab_bis") = 0
            lin("F8000ab_bis") = 0
            lin("LWAab_bis") = 0
            lin("LPst") = 0
            lin("LPst_bis") = 0
            lin("LPab") = 0
            lin("LPab_bis") = 0

            lin("PRECIO") = 0
            lin("PG") = ""
            lin("CODIGO") = ""
            lin("TEXTO") = ""
            ' Selection options are copied from the current property values, so each row reflects
            ' the settings in force when llenaModelos ran.
            lin("MATERIAL") = miMaterial
            lin("DS") = miDS
            lin("MODO") = miModo
            lin("EJECUCION") = miEjecucion
            lin("COMPUERTA") = miCompuerta
            lin("ZSQ") = miZsq
            lin("MOTOR") = miMotor
            lin("MOTORTEXTO") = miMotorTexto
            ' sacaMotor is called once per row to store the actuator's minimum adjustment in a
            ' String column.
            lin("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin

            lin("rVZUnom") = 0
            lin("rVZUmin") = 0
            lin("rVZUmax") = 0
            lin("rTPmin") = 0
            lin("rTPmax") = 0
            ' Records the version of the assembly that contains this class.
            lin("DLLVERSION") = Me.GetType().Assembly.GetName.Version.ToString
            Return lin
        End Function

        ''' <summary>
        ''' Copies every column into a new objVRAQ and appends it to _listVRAQ. B, H and ZSQ fall
        ''' back to 0 or "" when DBNull. A conversion error is rethrown and stops the current
        ''' llenaModelos loop, while rows accepted earlier stay in place.
        ''' </summary>
        Private Sub RowToObject(ByVal l As DataRow)
            Try
                Dim v As New objVRAQ
                v.MODELO = l("MODELO")
                v.B = If(IsDBNull(l("B")), 0, l("B"))
                v.H = If(IsDBNull(l("H")), 0, l("H"))
                v.AREA = l("AREA")
                v.VZU = l("VZU")
                v.VZU_bis = l("VZU_bis")
                v.AP = l("AP")
                v.VK = l("VK")
                v.VK_bis = l("VK_bis")
                v.VZUmin = l("VZUmin")
                v.VZUmax = l("VZUmax")
                v.F63str = l("F63str")
                v.F125str = l("F125str")
                v.F250str = l("F250str")
                v.F500str = l("F500str")
                v.F1000str = l("F1000str")
                v.F2000str = l("F2000str")
                v.F4000str = l("F4000str")
                v.F8000str = l("F8000str")
                v.LWAst = l("LWAst")
                v.F63str_bis = l("F63str_bis")
                v.F125str_bis = l("F125str_bis")
                v.F250str_bis = l("F250str_bis")
                v.F500str_bis = l("F500str_bis")
                v.F1000str_bis = l("F1000str_bis")
                v.F2000str_bis = l("F2000str_bis")
                v.F4000str_bis = l("F4000str_bis")
                v.F8000str_bis = l("F8000str_bis")
                v.LWAst_bis = l("LWAst_bis")
                v.F63ab = l("F63ab")
                v.F125ab = l("F125ab")
                v.F250ab = l("F250ab")
                v.F500ab = l("F500ab")
                v.F1000ab = l("F1000ab")
                v.F2000ab = l("F2000ab")
                v.F4000ab = l("F4000ab")
                v.F8000ab = l("F8000ab")
                v.LWAab = l("LWAab")
                v.F63ab_bis = l("F63ab_bis")
                v.F125ab_bis = l("F125ab_bis")
                v.F250ab_bis = l("F250ab_bis")
                v.F500ab_bis = l("F500ab_bis")
                v.F1000ab_bis = l("F1000ab_bis")
                v.F2000ab_bis = l("F2000ab_bis")
                v.F4000ab_bis = l("F4000ab_bis")
                v.F8000ab_bis = l("F8000ab_bis")
                v.LWAab_bis = l("LWAab_bis")
                v.LPst = l("LPst")
                v.LPab = l("LPab")
                v.LPst_bis = l("LPst_bis")
                v.LPab_bis = l("LPab_bis")
                v.CODIGO = l("CODIGO")
                v.TEXTO = l("TEXTO")
                v.PRECIO = l("PRECIO")
                v.PG = l("PG")
                v.DLLVERSION = l("DLLVERSION")
                v.EJECUCION = l("EJECUCION")
                v.MATERIAL = l("MATERIAL")
                v.DS = l("DS")
                v.MODO = l("MODO")
                v.COMPUERTA = l("COMPUERTA")
                v.MOTOR = l("MOTOR")
                v.MOTORTEXTO = l("MOTORTEXTO")
                v.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")
                v.rVZUnom = l("rVZUnom")
                v.rVZUmin = l("rVZUmin")
                v.rVZUmax = l("rVZUmax")
                v.rTPmin = l("rTPmin")
                v.rTPmax = l("rTPmax")
                v.ZSQ = If(IsDBNull(l("ZSQ")), "", l("ZSQ"))
                _listVRAQ.Add(v)
            Catch ex As Exception
                Throw

            End Try

        End Sub

    End Class
End Namespace
