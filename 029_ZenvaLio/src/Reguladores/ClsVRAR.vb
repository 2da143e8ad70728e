' Picks regulator units from a catalogue, works out flows, sound levels and regulation range for
' each one, and returns them both as a DataTable and as a list of objVRAR. The caller sets the
' write-only selection properties, calls Iniciame to reset state and fill dtPatron with the
' matching catalogue rows, then calls llenaModelos, which sends each candidate through UnaVRAR or
' UnaVRARbis. A candidate is kept only if its VZU stays within the VS-derived limits and its AP
' reaches the APTMIN value from pNominal. Each kept row gets Regulacion, a code, a text and an
' objVRAR copy, and miConteo counts it. psMin and _miRegula record outcomes across the whole
' search, and Iniciame clears them again.
Imports BelvoviaCalcExtensions
Imports BelvoviaCalcExtensions.Calculators.Extensions

Namespace Reguladores
    Public Class ClsVRAR
        Implements IVRAR

#Region "Variables"
        ''' <summary>
        ''' Shared calculation helpers: VVarea, xOper, interpolar and the fija* routines that
        ''' post-process the band columns.
        ''' </summary>
        Protected calGen As New ZenvaLio.calculo.clsGeneral
        ''' <summary>
        ''' Data source for the catalogue, the APTMIN table and the language texts, all read in the
        ''' constructor and the Idioma setter.
        ''' </summary>
        Protected SLdata As New ZenvaLio.datos.clsDatosVRAR
        ''' <summary>
        ''' Supplies kLPst(NW, VK), the amount taken off LWAst to give LPst.
        ''' </summary>
        Protected _klp As kLP.Services.IkLPService

        ''' <summary>
        ''' Catalogue rows selected by llenaPatron; llenaModelos turns each into at most one result
        ''' row.
        ''' </summary>
        Private dtPatron As DataTable
        ''' <summary>
        ''' Result table with one row per accepted unit; its schema is built once by creaModelos and
        ''' only its rows are cleared by Iniciame.
        ''' </summary>
        Private dtModelos As DataTable
        ''' <summary>
        ''' Text rows for the current language, with var, opc and texto columns, looked up by
        ''' bTexto.
        ''' </summary>
        Private _textos As New DataTable

        ''' <summary>
        ''' Each name gets its own New DataSet, and the constructor replaces both; only Tables(1) of
        ''' each is read, as the catalogue and the APTMIN table.
        ''' </summary>
        Private reguladores, pNominal As New DataSet

        ''' <summary>
        ''' miConteo counts the rows added to dtModelos since the last Iniciame.
        ''' </summary>
        Private miConteo, miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set to True when an accepted unit's rTPmax falls below the motor's AjusteMin; it is
        ''' never reset to False until the next Iniciame.
        ''' </summary>
        Private _miRegula As Boolean = False

        Private miModelo As String
        Private miMotor As String = ""
        Private miMotorTexto As String = ""

        ''' <summary>
        ''' Selection values copied into every new row by Nuevalinea and used in the code and the
        ''' text; the value "DS0" also changes which sound spectrum is stored.
        ''' </summary>
        Private miModo, miConexion, miCompuerta, miMaterial, miDS As String

        ''' <summary>
        ''' miNW filters the catalogue only when non-zero, with miNWX choosing the comparison; a
        ''' non-zero miVzuBis or miVsBis switches llenaModelos to the two-point calculation.
        ''' </summary>
        Private miNW, miNWX, miVzu, miVzuBis As Integer
        Private miVs, miVsBis As Double

        Private miAP As Double
        Private miLwaAB As Double
        Private miLwaST As Double

        ''' <summary>
        ''' VS bounds, lower first and upper second, from which VZUmin and VZUmax are derived for
        ''' each NW; any array set through limitesVS needs at least two entries.
        ''' </summary>
        Private limVs As Integer() = {2, 12}

        ''' <summary>
        ''' Kept in step with dtModelos: RowToObject adds one object just before each row is added.
        ''' </summary>
        Private _listVRAR As List(Of objVRAR)

        Protected lengList As New List(Of String) From {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}
        ''' <summary>
        ''' The default language is the first list entry, "DE".
        ''' </summary>
        Private _lengua As String = lengList.First

        'para pres min
        Protected psMin As Boolean = False

        Protected _Motores As List(Of Motor)
        ''' <summary>
        ''' sacaMotor(name) supplies the motor's Regler, AjusteMin and Texto; miMotor must name a
        ''' motor it knows before Iniciame or Nuevalinea runs.
        ''' </summary>
        Protected _MotoresService As IMotoresVRAR = New MotoresVRAR
#End Region

        ''' <summary>
        ''' Loads the catalogue, the APTMIN table and the texts, then builds both table schemas;
        ''' later searches reuse these, so the data sets are read only once per instance.
        ''' </summary>
        Public Sub New()

            _klp = New kLP.Services.kLPService

            _listVRAR = New List(Of objVRAR)
            dtModelos = New DataTable
            dtPatron = New DataTable

            reguladores = SLdata.sacaModelos
            pNominal = SLdata.sacaAPTmin

            ' When the chosen language has no text rows, the English ones are used instead.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0,
                            SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))

            'creación grid para devolver valores
            creaPatron()
            ' Schemas are built here once; Iniciame clears rows only, so columns never need
            ' rebuilding.
            creaModelos()

        End Sub

#Region "PROPIEDADES"
        Public WriteOnly Property Idioma As String Implements IVRAR.Idioma
            Set(value As String)
                ' Any code outside lengList falls back to the first entry: "xx" becomes "DE". The
                ' texts are then reloaded with the same English fallback as the constructor.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0,
                    SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property
        ''' <summary>
        ''' True once any candidate in the current search failed the AP ≥ ApMin test.
        ''' </summary>
        Public ReadOnly Property PresionMinima() As Boolean Implements IVRAR.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVRAR.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements IVRAR.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVRAR.Total
            Get
                Return miTotal
            End Get
        End Property

        ''' <summary>
        ''' Exposes the same motor service used for Regler, AjusteMin and the motor text.
        ''' </summary>
        Public ReadOnly Property MotoresNew As MotoresVRAR Implements IVRAR.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property

        Public WriteOnly Property Modelo As String Implements IVRAR.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property

        Public WriteOnly Property Motor As String Implements IVRAR.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property

        Public WriteOnly Property MotorTexto As String Implements IVRAR.MotorTexto
            Set(value As String)
                miMotorTexto = value
            End Set
        End Property

        Public WriteOnly Property DS As String Implements IVRAR.DS
            Set(value As String)
                miDS = value
            End Set
        End Property
        Public WriteOnly Property Material As String Implements IVRAR.Material
            Set(value As String)
                miMaterial = value
            End Set
        End Property


        Public WriteOnly Property Modo As String Implements IVRAR.Modo
            Set(value As String)
                miModo = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IVRAR.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property
        Public WriteOnly Property Compuerta As String Implements IVRAR.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property
        Public WriteOnly Property NWX As Integer Implements IVRAR.NWX
            Set(value As Integer)
                miNWX = value
            End Set
        End Property

        Public WriteOnly Property NW As Integer Implements IVRAR.NW
            Set(value As Integer)
                miNW = value
            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IVRAR.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property

        Public WriteOnly Property VZUbis As Integer Implements IVRAR.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property
        Public WriteOnly Property VS As Double Implements IVRAR.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property

        Public WriteOnly Property VSbis As Double Implements IVRAR.VSbis
            Set(value As Double)
                miVsBis = value
            End Set
        End Property
        ''' <summary>
        ''' Replaces the whole bounds array; the new values take effect on the next llenaModelos.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IVRAR.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property

        Public WriteOnly Property AP As Double Implements IVRAR.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property

        Public WriteOnly Property LwaAB As Double Implements IVRAR.LwaAB
            Set(value As Double)
                miLwaAB = value
            End Set
        End Property

        Public WriteOnly Property LwaST As Double Implements IVRAR.LwaST
            Set(value As Double)
                miLwaST = value
            End Set
        End Property


        ''' <summary>
        ''' Returns the live table rather than a copy, so the next Iniciame empties what the caller
        ''' holds.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVRAR.getModelos
            Return dtModelos
        End Function

        ''' <summary>
        ''' Also the live list, cleared by the next Iniciame.
        ''' </summary>
        Public ReadOnly Property GetVRAR As List(Of objVRAR) Implements IVRAR.GetVRAR
            Get
                Return _listVRAR
            End Get
        End Property
        ''' <summary>
        ''' Reports _miRegula for the latest search.
        ''' </summary>
        Public ReadOnly Property RegulaOut() As Boolean _
            Implements IVRAR.RegulaOut
            Get
                Return _miRegula
            End Get
        End Property

#End Region

#Region "METODOS"

        ''' <summary>
        ''' dtPatron, dtModelos, _listVRAR, miConteo, psMin and _miRegula start afresh here.
        ''' </summary>
        Public Sub Iniciame() Implements IVRAR.Iniciame

            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVRAR.Clear()
            psMin = False
            _miRegula = False
            ' llenaPatron reads miModelo, miNW, miNWX and miMotor, so those properties must be set
            ' before Iniciame is called.
            llenaPatron()
            miConteo = 0

        End Sub

        ''' <summary>
        ''' Defines the candidate columns; llenaModelos reads MODELO, NW and LONGITUD from them.
        ''' </summary>
        Private Sub creaPatron()

            With dtPatron
                .TableName = "PATRON"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("LONGITUD", GetType(Integer))
                .Columns.Add("REGLER_HK", GetType(Integer))
                .Columns.Add("REGLER_JK", GetType(Integer))
                .AcceptChanges()
            End With

        End Sub

        ''' <summary>
        ''' Builds a DataTable filter such as "MODELO = 'VRAR' AND NW &lt;op&gt; 200 AND REGLER = 1
        ''' " and copies each matching catalogue row into dtPatron.
        ''' </summary>
        Private Sub llenaPatron()
            Dim selct As String
            ' A Regler value of 3 leaves the REGLER condition out, so every regler type matches.
            Dim iRg As Integer = _MotoresService.sacaMotor(miMotor).Regler
            ' The NW condition is added only for a non-zero miNW, with the operator taken from
            ' calGen.xOper(miNWX, False).
            selct = String.Format("{0}{1}{2} ",
                String.Format("MODELO = '{0}'", miModelo),
                If(miNW <> 0, String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW), ""),
                If(iRg <> 3, String.Format(" AND REGLER = {0}", iRg), ""))
            For Each linea As DataRow In reguladores.Tables(1).Select(selct)
                dtPatron.ImportRow(linea)
            Next

        End Sub


        ''' <summary>
        ''' Run after Iniciame; each dtPatron row yields at most one dtModelos row, and rejected
        ''' rows are skipped silently.
        ''' </summary>
        Public Sub llenaModelos() Implements IVRAR.llenaModelos

            For Each linact As DataRow In dtPatron.Rows
                ' A non-zero value in either bis field selects the two-point path, with the bis
                ' values as the lower point and miVzu/miVs as the upper one.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    UnaVRARbis(linact, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    UnaVRAR(linact, miVzu, miVs)
                End If

            Next

        End Sub

        ''' <summary>
        ''' Single-point calculation: a missing VZU or VS is derived from the other through the free
        ''' area, then range, sound, LP, APTMIN and regulation steps follow.
        ''' </summary>
        Private Sub UnaVRAR(lPat As DataRow, esteVzu As Integer, esteVs As Double)
            Dim linact As DataRow = Nuevalinea(dtModelos)
            linact("MODELO") = lPat("MODELO")
            linact("NW") = lPat("NW")
            linact("LONGITUD") = lPat("LONGITUD")
            linact("AP") = miAP
            ' Free area from diameter NW less 3, scaled down by 1,000,000 and rounded to 3
            ' decimals: NW 200 gives π·197²/4 ≈ 30480.5, which becomes 0.030.
            linact("AREA") = Math.Round((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4 / 1000000, 3)

            'VZU
            If esteVzu = 0 Then
                ' With no VZU given, VVarea derives it from the free area and the VS, with mode 0.
                linact("VZU") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, esteVs, 0)
            Else
                linact("VZU") = esteVzu
            End If
            'VS
            If esteVs = 0 Then
                ' With no VS given, VK is derived from the area and the VZU, with mode 1; if both
                ' were zero, both come from zeros.
                linact("VK") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, esteVzu, 1)
            Else
                linact("VK") = esteVs
            End If

            ' The limits use the limVs bounds in place of the unit's VS, so with the defaults
            ' VZUmin and VZUmax are the mode-0 values for VS 2 and VS 12.
            linact("VZUmin") = calGen.VVarea((Math.PI * (CInt(linact("NW") - 3)) ^ 2) / 4, limVs(0), 0)
            linact("VZUmax") = calGen.VVarea((Math.PI * (CInt(linact("NW") - 3)) ^ 2) / 4, limVs(1), 0)

            'control por rangos VZU y VS
            If linact("VZU") < linact("VZUmin") Or linact("VZU") > linact("VZUmax") Then Exit Sub

            ' Only units whose VZU lies within VZUmin..VZUmax get here; the rest leave without
            ' being added, counted or touching psMin. calLWA gets NW less 2 as diameter, and entry
            ' 0 of its result fills the str columns.
            Dim lisLWA As List(Of Ruidos.DTOs.LwaDTO) = calLWA("VRAR", linact("AREA"), linact("NW") - 2, linact("LONGITUD"), linact("VK"), linact("AP"))

            'asignación Str
            linact("F63str") = lisLWA(0).F63
            linact("F125str") = lisLWA(0).F125
            linact("F250str") = lisLWA(0).F250
            linact("F500str") = lisLWA(0).F500
            linact("F1000str") = lisLWA(0).F1000
            linact("F2000str") = lisLWA(0).F2000
            linact("F4000str") = lisLWA(0).F4000
            linact("F8000str") = lisLWA(0).F8000
            linact("LWAst") = lisLWA(0).Lwa

            'asignación Ab
            If miDS <> "DS0" Then
                ' Any DS other than "DS0" takes the third spectrum and "DS0" takes the second, so
                ' calLWA must return at least three entries.
                linact("F63ab") = lisLWA(2).F63
                linact("F125ab") = lisLWA(2).F125
                linact("F250ab") = lisLWA(2).F250
                linact("F500ab") = lisLWA(2).F500
                linact("F1000ab") = lisLWA(2).F1000
                linact("F2000ab") = lisLWA(2).F2000
                linact("F4000ab") = lisLWA(2).F4000
                linact("F8000ab") = lisLWA(2).F8000
                linact("LWAab") = lisLWA(2).Lwa
            Else
                linact("F63ab") = lisLWA(1).F63
                linact("F125ab") = lisLWA(1).F125
                linact("F250ab") = lisLWA(1).F250
                linact("F500ab") = lisLWA(1).F500
                linact("F1000ab") = lisLWA(1).F1000
                linact("F2000ab") = lisLWA(1).F2000
                linact("F4000ab") = lisLWA(1).F4000
                linact("F8000ab") = lisLWA(1).F8000
                linact("LWAab") = lisLWA(1).Lwa
            End If

            'LP
            linact("LPst") = linact("LWAst") - _klp.kLPst(linact("NW"), linact("VK"))
            ' The str side subtracts a correction from _klp based on NW and VK, while the ab side
            ' always subtracts 8: LWAab 40 gives LPab 32.
            linact("LPab") = linact("LWAab") - 8

            'control valores min
            linact("LPst") = If(linact("LPst") < 15, 15, linact("LPst"))
            ' Both LP values are floored at 15, so LWAab 20 gives 12, which is raised to 15; they
            ' come from the LWA values before those are floored below.
            linact("LPab") = If(linact("LPab") < 15, 15, linact("LPab"))
            'tratamiento ruidos
            calGen.fijaSTR(linact, 15)
            linact("LWAst") = If(linact("LWAst") < 15, 15, linact("LWAst"))

            ' fijaSTR and fijaAB receive the row and the 15 floor; the total LWA of each side is
            ' then floored separately.
            calGen.fijaAB(linact, 15)
            linact("LWAab") = If(linact("LWAab") < 15, 15, linact("LWAab"))

            ' ApMin returns 0 when VK lies outside the table data, so any non-negative AP passes
            ' then. A unit that fails is not added, and psMin stays True for the rest of the
            ' search.
            If linact("AP") >= ApMin(linact) Then

                'aqui va el CALL del calculo de regulacion
                Regulacion(linact)

                'aqui hay q ver si hay regulacion < motor.ajsuteMin
                If linact("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True

                'codigo
                linact("CODIGO") = creaCodigo(linact)
                'texto
                linact("TEXTO") = sacaTexto(linact)
                ' RowToObject passes its errors on before the row is added to dtModelos.
                RowToObject(linact)
                ' Adding and counting only after RowToObject succeeds keeps dtModelos, _listVRAR
                ' and miConteo the same length.
                dtModelos.Rows.Add(linact)
                miConteo += 1
            Else
                psMin = True
            End If

        End Sub


        ''' <summary>
        ''' Two-point version: the lower point is stored in VZU_bis/VK_bis and the upper in VZU/VK.
        ''' Each missing value is derived from its partner, and sound is calculated for both
        ''' velocities.
        ''' </summary>
        Private Sub UnaVRARbis(lPat As DataRow, minVzu As Integer, maxVzu As Integer, minVs As Double, ByVal maxVs As Double)
            Dim linact As DataRow = Nuevalinea(dtModelos)
            linact("MODELO") = lPat("MODELO")
            linact("NW") = lPat("NW")
            linact("LONGITUD") = lPat("LONGITUD")
            linact("AP") = miAP
            linact("AREA") = Math.Round((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4 / 1000000, 3)

            'VZU_bis
            If minVzu = 0 Then
                ' A missing lower VZU is derived from the lower VS, and a missing upper one from
                ' the upper VS.
                linact("VZU_bis") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, minVs, 0)
            Else
                linact("VZU_bis") = minVzu
            End If

            'VZU
            If maxVzu = 0 Then
                linact("VZU") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, maxVs, 0)
            Else
                linact("VZU") = maxVzu
            End If

            'VS_bis
            If minVs = 0 Then
                ' A missing lower VS is derived from the lower VZU, and the upper one likewise
                ' below.
                linact("VK_bis") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, minVzu, 1)
            Else
                linact("VK_bis") = minVs
            End If
            'VS
            If maxVs = 0 Then
                linact("VK") = calGen.VVarea((Math.PI * (CInt(linact("NW")) - 3) ^ 2) / 4, maxVzu, 1)
            Else
                linact("VK") = maxVs
            End If

            ' Same limits as in UnaVRAR; the lower point is checked against VZUmin and the upper
            ' point against VZUmax, so neither point is checked against the other bound.
            linact("VZUmin") = calGen.VVarea((Math.PI * (CInt(linact("NW") - 3)) ^ 2) / 4, limVs(0), 0)
            linact("VZUmax") = calGen.VVarea((Math.PI * (CInt(linact("NW") - 3)) ^ 2) / 4, limVs(1), 0)

            'control por rangos VZU y VS
            If linact("VZU_bis") < linact("VZUmin") Or linact("VZU") > linact("VZUmax") Then Exit Sub

            ' This first spectrum uses the upper VK; a second calLWA call with VK_bis fills the
            ' _bis columns with the same entry choices.
            Dim lisLWA As List(Of Ruidos.DTOs.LwaDTO) = calLWA("VRAR", linact("AREA"), linact("NW") - 2, linact("LONGITUD"), linact("VK"), linact("AP"))

            'asignación Str
            linact("F63str") = lisLWA(0).F63
            linact("F125str") = lisLWA(0).F125
            linact("F250str") = lisLWA(0).F250
            linact("F500str") = lisLWA(0).F500
            linact("F1000str") = lisLWA(0).F1000
            linact("F2000str") = lisLWA(0).F2000
            linact("F4000str") = lisLWA(0).F4000
            linact("F8000str") = lisLWA(0).F8000
            linact("LWAst") = lisLWA(0).Lwa

            'asignación Ab
            If miDS <> "DS0" Then
                linact("F63ab") = lisLWA(2).F63
                linact("F125ab") = lisLWA(2).F125
                linact("F250ab") = lisLWA(2).F250
                linact("F500ab") = lisLWA(2).F500
                linact("F1000ab") = lisLWA(2).F1000
                linact("F2000ab") = lisLWA(2).F2000
                linact("F4000ab") = lisLWA(2).F4000
                linact("F8000ab") = lisLWA(2).F8000
                linact("LWAab") = lisLWA(2).Lwa
            Else
                linact("F63ab") = lisLWA(1).F63
                linact("F125ab") = lisLWA(1).F125
                linact("F250ab") = lisLWA(1).F250
                linact("F500ab") = lisLWA(1).F500
                linact("F1000ab") = lisLWA(1).F1000
                linact("F2000ab") = lisLWA(1).F2000
                linact("F4000ab") = lisLWA(1).F4000
                linact("F8000ab") = lisLWA(1).F8000
                linact("LWAab") = lisLWA(1).Lwa
            End If

            'bis
            'VS
            Dim lisLWA_bis As List(Of Ruidos.DTOs.LwaDTO) = calLWA("VRAR", linact("AREA"), linact("NW") - 2, linact("LONGITUD"), linact("VK_BIS"), linact("AP"))

            'asignación Str
            linact("F63str_bis") = lisLWA_bis(0).F63
            linact("F125str_bis") = lisLWA_bis(0).F125
            linact("F250str_bis") = lisLWA_bis(0).F250
            linact("F500str_bis") = lisLWA_bis(0).F500
            linact("F1000str_bis") = lisLWA_bis(0).F1000
            linact("F2000str_bis") = lisLWA_bis(0).F2000
            linact("F4000str_bis") = lisLWA_bis(0).F4000
            linact("F8000str_bis") = lisLWA_bis(0).F8000
            linact("LWAst_bis") = lisLWA_bis(0).Lwa

            'asignación Ab
            If miDS <> "DS0" Then
                ' Same DS rule as for the upper point: "DS0" takes the second entry and any other
                ' value the third.
                linact("F63ab_bis") = lisLWA_bis(2).F63
                linact("F125ab_bis") = lisLWA_bis(2).F125
                linact("F250ab_bis") = lisLWA_bis(2).F250
                linact("F500ab_bis") = lisLWA_bis(2).F500
                linact("F1000ab_bis") = lisLWA_bis(2).F1000
                linact("F2000ab_bis") = lisLWA_bis(2).F2000
                linact("F4000ab_bis") = lisLWA_bis(2).F4000
                linact("F8000ab_bis") = lisLWA_bis(2).F8000
                linact("LWAab_bis") = lisLWA_bis(2).Lwa
            Else
                linact("F63ab_bis") = lisLWA_bis(1).F63
                linact("F125ab_bis") = lisLWA_bis(1).F125
                linact("F250ab_bis") = lisLWA_bis(1).F250
                linact("F500ab_bis") = lisLWA_bis(1).F500
                linact("F1000ab_bis") = lisLWA_bis(1).F1000
                linact("F2000ab_bis") = lisLWA_bis(1).F2000
                linact("F4000ab_bis") = lisLWA_bis(1).F4000
                linact("F8000ab_bis") = lisLWA_bis(1).F8000
                linact("LWAab_bis") = lisLWA_bis(1).Lwa
            End If

            'LP
            linact("LPst") = linact("LWAst") - _klp.kLPst(linact("NW"), linact("VK"))
            linact("LPab") = linact("LWAab") - 8
            ' Each point gets its own kLPst correction from its own velocity, and the ab side
            ' again subtracts a fixed 8.
            linact("LPst_bis") = linact("LWAst_bis") - _klp.kLPst(linact("NW"), linact("VK_bis"))
            linact("LPab_bis") = linact("LWAab_bis") - 8

            'control valores min
            linact("LPst") = If(linact("LPst") < 15, 15, linact("LPst"))
            linact("LPab") = If(linact("LPab") < 15, 15, linact("LPab"))
            linact("LPst_bis") = If(linact("LPst_bis") < 15, 15, linact("LPst_bis"))
            linact("LPab_bis") = If(linact("LPab_bis") < 15, 15, linact("LPab_bis"))

            'tratamiento ruidos
            calGen.fijarGen(linact, "STR", 15)
            ' fijarGen gets a tag for each column group and the 15 floor; the four total LWA
            ' values are floored one by one after it.
            linact("LWAst") = If(linact("LWAst") < 15, 15, linact("LWAst"))
            calGen.fijarGen(linact, "STR_bis", 15)
            linact("LWAst_bis") = If(linact("LWAst_bis") < 15, 15, linact("LWAst_bis"))

            calGen.fijarGen(linact, "AB", 15)
            linact("LWAab") = If(linact("LWAab") < 15, 15, linact("LWAab"))
            calGen.fijarGen(linact, "AB_BIS", 15)
            linact("LWAab_bis") = If(linact("LWAab_bis") < 15, 15, linact("LWAab_bis"))

            ' ApMin runs with bis left False, so only the upper VK is compared with AP.
            If linact("AP") >= ApMin(linact) Then

                'aqui va el CALL del calculo de regulacion
                Regulacion(linact)
                'aqui hay q ver si hay regulacion < motor.ajsuteMin
                If linact("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True

                'codigo
                linact("CODIGO") = creaCodigo(linact)
                'texto
                linact("TEXTO") = sacaTexto(linact)
                RowToObject(linact)
                dtModelos.Rows.Add(linact)
                miConteo += 1
            Else
                psMin = True
            End If

        End Sub

        ''' <summary>
        ''' A new RuidosService is made on every call, so no sound state carries over between units;
        ''' Lw must run before Lws is read.
        ''' </summary>
        Public Function calLWA(modelo As String, area As Double, d As Double, l As Double, v As Double, Apt As Integer) As List(Of Ruidos.DTOs.LwaDTO)
            Dim wiser As IRuidosService = New RuidosService With {
                .Modelo = modelo,
                .Area = area,
                .Diametro = d,
                .Longitud = l,
                .Vs = v,
                .Apt = Apt
            }
            ' UnaVRAR and UnaVRARbis read entries 0, 1 and 2 of the list returned below.
            wiser.Lw()
            Return wiser.Lws

        End Function
        ''' <summary>
        ''' VK is sent as text with a point as decimal mark, because it goes into a DataTable filter
        ''' and Double.Parse with the invariant culture; under a comma culture 4,5 becomes "4.5".
        ''' </summary>
        Private Function ApMin(l As DataRow, Optional bis As Boolean = False) As Integer

            Dim VK As String = If(bis = True, Replace(l("VK_BIS"), ",", "."), Replace(l("VK"), ",", "."))
            Return brVk(l, VK)

        End Function

        ''' <summary>
        ''' Finds the APTMIN for the row's MODELO, NW and VK in pNominal: an exact VK match is used
        ''' directly, otherwise the value is interpolated between the nearest rows below and above.
        ''' </summary>
        Private Function brVk(l As DataRow, VK As String) As Integer

            Dim aptMin As Integer
            Dim myModelo As String = l("MODELO")
            Dim myNW As String = l("NW")

            'modelos,nw,vk justo
            Dim mParam As DataRow = buscaVKps(l, VK, "just")
            ' An exact match counts only when it is unique; duplicates fall through to the
            ' neighbour search.
            If Not IsNothing(mParam) Then
                aptMin = mParam("APTMIN")
            Else
                ' Nearest row at or below VK; with none, the minimum is 0 and any non-negative AP
                ' passes.
                Dim ai As DataRow = buscaVKps(l, VK, "min")
                If IsNothing(ai) Then
                    Return 0
                End If
                ' Nearest row at or above VK, with the same 0 result when none exists.
                Dim ci As DataRow = buscaVKps(l, VK, "max")
                If IsNothing(ci) Then
                    Return 0
                End If

                ' The point-decimal text is read with the invariant culture.
                aptMin = CInt(calGen.interpolar(Double.Parse(VK, Globalization.CultureInfo.InvariantCulture), ai("VK"), ci("VK"), ai("APTMIN"), ci("APTMIN"), 0))
            End If

            ' CInt rounds the interpolated value to the nearest integer, with halves going to the
            ' even one.
            Return aptMin
        End Function

        ''' <summary>
        ''' Builds one filter on pNominal.Tables(1) for the unit's MODELO and NW, with the VK test
        ''' chosen by seek.
        ''' </summary>
        Private Function buscaVKps(linACT As DataRow, vk As String, Optional seek As String = "just") As DataRow

            Dim selector, orden As String
            'valores just, min max
            Select Case seek
                ' VK ascending, so the first row is the nearest one at or above vk.
                Case "max"
                    selector = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK >={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = "VK ASC"

                ' VK descending, so the first row is the nearest one at or below vk.
                Case "min"
                    selector = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK <={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = "VK DESC"
                ' Any other seek value, including the default "just", asks for VK equal to vk.
                Case Else
                    selector = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK ={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = ""
            End Select

            Dim dtpar As DataRow() = pNominal.Tables(1).Select(selector, orden)

            ' "just" needs exactly one row, while "min" and "max" take the first sorted row;
            ' otherwise Nothing is returned.
            Return If((seek = "just" And dtpar.Length = 1) Or (seek <> "just" And dtpar.Length > 0), dtpar(0), Nothing)

        End Function

#Region "busqueda AP"
        ''' <summary>
        ''' Gives a VZU range for the catalogue's VRAR units: element 0 comes from the smallest NW
        ''' with VsMin, element 1 from the largest NW with VsMax. Any exception returns Nothing.
        ''' </summary>
        Public Function SacaVzuVRAR(Motor As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer() Implements IVRAR.SacaVzuVRAR

            Try
                ' Uses the Motor argument rather than miMotor, with the same Regler 3 rule as
                ' llenaPatron.
                Dim miRegler As Integer = _MotoresService.sacaMotor(Motor).Regler
                Dim myVzu(1) As Integer

                ' cd becomes an inclusive operator: "" gives "=", "<" gives "<=", ">" gives ">=",
                ' and "=" stays as it is.
                If cd <> "=" Then cd &= "="
                Dim selctr = String.Format("{0}{1}{2} ",
            String.Format("MODELO = 'VRAR'"),
            If(d <> 0, String.Format(" AND NW {0}{1}", cd, d), ""),
            If(miRegler <> 3, String.Format(" AND REGLER = {0}", miRegler), ""))

                ' When no rows match, Compute yields DBNull, the conversion to Double throws, and
                ' the Catch returns Nothing.
                Dim nwmin As Double = reguladores.Tables(1).Compute("min(NW)", selctr)
                Dim nwmax As Double = reguladores.Tables(1).Compute("max(NW)", selctr)

                ' Same free-area formula as the unit rows: NW less 3, squared, times π/4.
                myVzu(0) = calGen.VVarea((Math.PI * ((nwmin - 3) ^ 2)) / 4, VsMin, 0)
                myVzu(1) = calGen.VVarea((Math.PI * ((nwmax - 3) ^ 2)) / 4, VsMax, 0)

                Return myVzu

            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Sets the regulation range and its share of the nominal flow, which is always VZUmax. It
        ''' must run before creaCodigo and sacaTexto, which print rVZUmin and rVZUmax.
        ''' </summary>
        Public Sub Regulacion(l As DataRow) Implements IVRAR.Regulacion

            ' VZU_bis stays at the 0 set by Nuevalinea on the single-point path, which is how the
            ' two cases are told apart.
            If l("VZU_bis") = 0 Then
                l("rVZUmin") = l("VZU")
                l("rVZUmax") = l("VZUmax")
            Else
                l("rVZUmin") = l("VZU_bis")
                l("rVZUmax") = l("VZU")
            End If
            l("rVZUnom") = l("VZUmax")

            ' Single point, VZU 300 and VZUmax 600: 50% to 100%. Two points, VZU_bis 200, VZU 450
            ' and VZUmax 600: 33% to 75%.
            l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
            l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))

        End Sub
        ''' <summary>
        ''' Applies the same rules to an objVRAR's fields.
        ''' </summary>
        Public Sub Regulacion(l As objVRAR) Implements IVRAR.Regulacion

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

        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer

            ' Percentage of Qnenn, rounded with Math.Round's default half-to-even: 125 of 200
            ' gives 62.5, which becomes 62.
            Return Math.Round((Vzu * 100) / Qnenn, 0)

        End Function

#End Region

#Region "CODIGO Y TEXTO"

        ''' <summary>
        ''' Joins ten row values with hyphens, with rVZUmin and rVZUmax left-padded with zeros to
        ''' five characters (300 becomes "00300"); before Regulacion runs they print as "00000".
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVRAR.creaCodigo

            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                                l("MODELO"),
                                l("NW"),
                                 l("MATERIAL"),
                                l("MOTOR"),
                                 l("MODO"),
                                l("rVZUmin").ToString.Trim.PadLeft(5, "0"),
                                l("rVZUmax").ToString.Trim.PadLeft(5, "0"),
                                l("CONEXION"),
                                l("DS"),
                                l("COMPUERTA"))

        End Function

        ''' <summary>
        ''' Joins nine language texts with " | ". NW and REGULACION texts have their [NW] and [V]
        ''' placeholders filled, the latter with "min - max", and missing texts add empty pieces.
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IVRAR.sacaTexto

            Dim mString As String = ""

            ' The motor part comes from the motor service rather than from the texts table.
            Return mString &
                String.Format("{0}{1}", bTexto("VRAR"), " | ") &
                String.Format("{0}{1}", bTexto("NW").Replace("[NW]", l("NW")), " | ") &
                String.Format("{0}{1}", bTexto("MATERIAL", l("MATERIAL")), " | ") &
                String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ") &
                String.Format("{0}{1}", bTexto("MODO", l("MODO")), " | ") &
                String.Format("{0}{1}", bTexto("REGULACION").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ") &
                String.Format("{0}{1}", bTexto("CONEXION", l("CONEXION")), " | ") &
                String.Format("{0}{1}", bTexto("DS", l("DS")), " | ") &
                String.Format("{0}", bTexto("COMPUERTA", l("COMPUERTA")))

        End Function

        ''' <summary>
        ''' Same code layout as the DataRow overload, built from objVRAR fields.
        ''' </summary>
        Public Function creaCodigo(l As objVRAR) As String Implements IVRAR.creaCodigo

            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                                 l.MODELO,
                                 l.NW,
                                 l.MATERIAL,
                                 l.MOTOR,
                                 l.MODO,
                                 l.rVZUmin.ToString.Trim.PadLeft(5, "0"),
                                 l.rVZUmax.ToString.Trim.PadLeft(5, "0"),
                                 l.CONEXION,
                                 l.DS,
                                 l.COMPUERTA)

        End Function

        ''' <summary>
        ''' Same text as the DataRow overload, built from objVRAR fields.
        ''' </summary>
        Public Function sacaTexto(l As objVRAR) As String Implements IVRAR.sacaTexto

            Dim mString As String = ""

            Return mString &
                String.Format("{0}{1}", bTexto("VRAR"), " | ") &
                String.Format("{0}{1}", bTexto("NW").Replace("[NW]", l.NW), " | ") &
                String.Format("{0}{1}", bTexto("MATERIAL", l.MATERIAL), " | ") &
                String.Format("{0}{1}", _MotoresService.sacaMotor(l.MOTOR).Texto, " | ") &
                String.Format("{0}{1}", bTexto("MODO", l.MODO), " | ") &
                String.Format("{0}{1}", bTexto("REGULACION").Replace("[V]", String.Format("{0} - {1}", l.rVZUmin, l.rVZUmax)), " | ") &
                String.Format("{0}{1}", bTexto("CONEXION", l.CONEXION), " | ") &
                String.Format("{0}{1}", bTexto("DS", l.DS), " | ") &
                String.Format("{0}", bTexto("COMPUERTA", l.COMPUERTA))

        End Function

        ''' <summary>
        ''' Looks up the text for a var and opc pair, where opc "--" marks entries without an
        ''' option. Zero or duplicate matches return "" unless sinError is False, in which case they
        ''' throw.
        ''' </summary>
        Private Function bTexto(var As String, Optional opc As String = "--", Optional sinError As Boolean = True) As String

            ' var and opc are placed inside quotes unescaped, so a value containing an apostrophe
            ' breaks the filter expression.
            Dim filas As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If filas.Length = 1 Then
                Return filas(0)("texto")
            ElseIf sinError Then
                Return ""
            Else
                Throw New System.Exception
            End If

        End Function

#End Region

        ''' <summary>
        ''' Defines every result column; the _bis columns are filled only on the two-point path.
        ''' </summary>
        Private Sub creaModelos()

            'tabla reguladores
            With dtModelos

                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("NW", GetType(Integer))
                .Columns.Add("LONGITUD", GetType(Integer))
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

                'nuevos campos
                .Columns.Add("MATERIAL", GetType(String))
                .Columns.Add("DS", GetType(String))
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
        ''' Creates a result row with every column pre-filled, so single-point rows keep 0 in all
        ''' _bis columns and RowToObject meets no DBNull there. The parameter shadows the field of
        ''' the same name.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow

            Dim linea = dtModelos.NewRow
            linea("MODELO") = ""
            linea("NW") = 0
            linea("LONGITUD") = 0
            linea("AREA") = 0
            linea("VZU") = 0
            linea("VZU_bis") = 0
            linea("VZUmin") = 0
            linea("VZUmax") = 0

            linea("VK") = 0
            linea("VK_bis") = 0
            ' AP is set again by UnaVRAR and UnaVRARbis from the same miAP.
            linea("AP") = miAP

            linea("F63str") = 0
            linea("F125str") = 0
            linea("F250str") = 0
            linea("F500str") = 0
            linea("F1000str") = 0
            linea("F2000str") = 0
            linea("F4000str") = 0
            linea("F8000str") = 0
            linea("LWAst") = 0
            linea("F63str_bis") = 0
            linea("F125str_bis") = 0
            linea("F250str_bis") = 0
            linea("F500str_bis") = 0
            linea("F1000str_bis") = 0
            linea("F2000str_bis") = 0
            linea("F4000str_bis") = 0
            linea("F8000str_bis") = 0
            linea("LWAst_bis") = 0
            linea("F63ab") = 0
            linea("F125ab") = 0
            linea("F250ab") = 0
            linea("F500ab") = 0
            linea("F1000ab") = 0
            linea("F2000ab") = 0
            linea("F4000ab") = 0
            linea("F8000ab") = 0
            linea("LWAab") = 0
            linea("F63ab_bis") = 0
            linea("F125ab_bis") = 0
            linea("F250ab_bis") = 0
            linea("F500ab_bis") = 0
            linea("F1000ab_bis") = 0
            linea("F2000ab_bis") = 0
            linea("F4000ab_bis") = 0
            linea("F8000ab_bis") = 0
            linea("LWAab_bis") = 0
            linea("LPst") = 0
            linea("LPst_bis") = 0
            linea("LPab") = 0
            linea("LPab_bis") = 0

            linea("PRECIO") = 0
            linea("PG") = ""

            linea("CODIGO") = ""
            linea("TEXTO") = ""

            'nuevos campos
            linea("MATERIAL") = miMaterial
            linea("DS") = miDS
            linea("MODO") = miModo
            linea("CONEXION") = miConexion
            linea("COMPUERTA") = miCompuerta
            linea("MOTOR") = miMotor
            linea("MOTORTEXTO") = miMotorTexto
            ' Calls the motor service for every candidate row, so an unknown miMotor fails here
            ' before any range check.
            linea("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
            linea("rVZUnom") = 0
            linea("rVZUmin") = 0
            linea("rVZUmax") = 0
            linea("rTPmin") = 0
            linea("rTPmax") = 0

            'infomacion del producto
            linea("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString

            Return linea

        End Function

        ''' <summary>
        ''' Copies each result column into a new objVRAR and appends it to _listVRAR; a failing
        ''' conversion leaves the list unchanged.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)

            Try
                Dim vrar As New objVRAR

                vrar.MODELO = l("MODELO")
                ' Only NW is guarded against DBNull, replaced with 0; every other column relies on
                ' Nuevalinea's defaults.
                vrar.NW = If(IsDBNull(l("NW")), 0, l("NW"))

                vrar.AREA = l("AREA")
                vrar.LONGITUD = l("LONGITUD")

                vrar.VZU = l("VZU")
                vrar.VZU_bis = l("VZU_bis")
                vrar.AP = l("AP")

                vrar.VK = l("VK")
                vrar.VK_bis = l("VK_bis")
                vrar.VZUmin = l("VZUmin")
                vrar.VZUmax = l("VZUmax")

                vrar.F63str = l("F63str")
                vrar.F125str = l("F125str")
                vrar.F250str = l("F250str")
                vrar.F500str = l("F500str")
                vrar.F1000str = l("F1000str")
                vrar.F2000str = l("F2000str")
                vrar.F4000str = l("F4000str")
                vrar.F8000str = l("F8000str")

                vrar.LWAst = l("LWAst")

                vrar.F63str_bis = l("F63str_bis")
                vrar.F125str_bis = l("F125str_bis")
                vrar.F250str_bis = l("F250str_bis")
                vrar.F500str_bis = l("F500str_bis")
                vrar.F1000str_bis = l("F1000str_bis")
                vrar.F2000str_bis = l("F2000str_bis")
                vrar.F4000str_bis = l("F4000str_bis")
                vrar.F8000str_bis = l("F8000str_bis")

                vrar.LWAst_bis = l("LWAst_bis")

                vrar.F63ab = l("F63ab")
                vrar.F125ab = l("F125ab")
                vrar.F250ab = l("F250ab")
                vrar.F500ab = l("F500ab")
                vrar.F1000ab = l("F1000ab")
                vrar.F2000ab = l("F2000ab")
                vrar.F4000ab = l("F4000ab")
                vrar.F8000ab = l("F8000ab")

                vrar.LWAab = l("LWAab")

                vrar.F63ab_bis = l("F63ab_bis")
                vrar.F125ab_bis = l("F125ab_bis")
                vrar.F250ab_bis = l("F250ab_bis")
                vrar.F500ab_bis = l("F500ab_bis")
                vrar.F1000ab_bis = l("F1000ab_bis")
                vrar.F2000ab_bis = l("F2000ab_bis")
                vrar.F4000ab_bis = l("F4000ab_bis")
                vrar.F8000ab_bis = l("F8000ab_bis")

                vrar.LWAab_bis = l("LWAab_bis")

                vrar.LPst = l("LPst")
                vrar.LPab = l("LPab")
                vrar.LPst_bis = l("LPst_bis")
                vrar.LPab_bis = l("LPab_bis")

                vrar.CODIGO = l("CODIGO")
                vrar.TEXTO = l("TEXTO")
                vrar.PRECIO = l("PRECIO")
                vrar.PG = l("PG")

                vrar.DLLVERSION = l("DLLVERSION")

                'nuevos campos
                vrar.CONEXION = l("CONEXION")
                vrar.MATERIAL = l("MATERIAL")
                vrar.DS = l("DS")
                vrar.MODO = l("MODO")
                vrar.COMPUERTA = l("COMPUERTA")
                vrar.MOTOR = l("MOTOR")
                vrar.MOTORTEXTO = l("MOTORTEXTO")
                vrar.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")
                vrar.rVZUnom = l("rVZUnom")
                vrar.rVZUmin = l("rVZUmin")
                vrar.rVZUmax = l("rVZUmax")
                vrar.rTPmin = l("rTPmin")
                vrar.rTPmax = l("rTPmax")

                _listVRAR.Add(vrar)

            Catch ex As Exception
                ' Rethrown unchanged to the caller, so UnaVRAR or UnaVRARbis stop before adding
                ' the row.
                Throw

            End Try

        End Sub
#End Region

    End Class

End Namespace
