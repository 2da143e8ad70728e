' Filters a catalogue of regulator sizes by the requested model, width, height and the motor's
' control type, then rates each remaining size against a VZU window. Each accepted size gets
' octave-band levels, floored LP values, control percentages, an order code and a localized
' description. The caller first sets the selection properties (model, motor, dimensions and their
' comparison modes, VZU/VS values, DS, ZSQ, material and the other options), then calls Iniciame
' to build the candidate table and llenaModelos to evaluate every candidate. Accepted sizes are
' kept both as rows of the REGULADORES table from getModelos and as objVAQS items from GetVAQS,
' added in the same order. Contador counts them, and RegulaOut reports whether any accepted size
' falls below the motor's AjusteMin. The catalogue dataset, the texts and both table schemas are
' loaded once in the constructor and reused by every search.
Imports ZenvaLio.Reguladores.Ruidos.DTOs
Imports BELVOVIA.Calculators.Extensions
Imports Belvovia.Luft.Infrastructure
Imports ZenvaLio.Reguladores.kLP.Services
Imports ZenvaLio.Reguladores
Namespace Reguladores
Public Class ClsVAQS
    Implements IVAQS
    ''' <summary>
    ''' Provides VVarea, fijaSTR, fijaAB and fijarGen, which every rating step below relies on.
    ''' </summary>
    Protected calGen As New calculo.clsGeneral
    ''' <summary>
    ''' Source of the typed model list that the constructor loads into _ModelosVAQS.
    ''' </summary>
    Protected datosModelos As New datos.clsDatos
    ''' <summary>
    ''' Supplies the catalogue dataset (sacaModelos) and the language texts (sacaTextos).
    ''' </summary>
    Protected SLdata As New datos.clsDatosVAQS
    ''' <summary>
    ''' Candidate sizes for the current search; Iniciame clears it and llenaPatron refills it from
    ''' the catalogue, and llenaModelos reads it.
    ''' </summary>
    Private dtPatron As DataTable
    ''' <summary>
    ''' Result table of accepted sizes; its schema is built once by creaModelos, and Iniciame clears
    ''' only its rows.
    ''' </summary>
    Private dtModelos As DataTable
    ''' <summary>
    ''' Label rows with var, opc and texto columns, queried by bTexto; replaced whenever Idioma is
    ''' set.
    ''' </summary>
    Private _textos As DataTable = New DataTable
    ''' <summary>
    ''' Catalogue dataset; both llenaPatron and SacaVzuVAQS query its second table (index 1).
    ''' </summary>
    Private reguladores As DataSet = New DataSet
    ''' <summary>
    ''' objVAQS copies of every accepted row, in the same order as dtModelos; cleared by Iniciame.
    ''' </summary>
    Private _listVAQS As List(Of objVAQS)
    Protected _ModelosVAQS As List(Of ModelosVAQSDTO) = New List(Of ModelosVAQSDTO)
    ''' <summary>
    ''' Number of sizes accepted since the last Iniciame; incremented only after a row has really
    ''' been added.
    ''' </summary>
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' Sticky flag: set to True by UnaVAQS/UnaVAQSbis and reset to False only by Iniciame.
    ''' </summary>
    Private _miRegula As Boolean = False
    Private miModelo As String
    Private miMotor As String = ""
    Private miMotorTexto As String = ""
    Private miModo As String
    Private miEjecucion As String
    Private miCompuerta As String
    Private miMaterial As String
    Private miDS As String
    Private miZsq As String
    ''' <summary>
    ''' Base and Altura are the requested width and height; a value of 0 means the dimension is not
    ''' filtered.
    ''' </summary>
    Private miBase As Integer
    Private miAltura As Integer
    ''' <summary>
    ''' Comparison modes for Base and Altura: 0 means equal, 1 means less or equal, and any other
    ''' value means greater or equal.
    ''' </summary>
    Private miBaseX As Integer
    Private miAlturaX As Integer
    ''' <summary>
    ''' VZU and VS values for the single-point case; the Bis fields switch llenaModelos to range
    ''' mode when either is non-zero.
    ''' </summary>
    Private miVzu As Integer
    Private miVzuBis As Integer
    Private miVs As Double
    Private miVsBis As Double
    Private miAP As Double
    Private miLwaAB As Double
    Private miLwaST As Double
    ''' <summary>
    ''' VS bounds that give VZUmin (index 0) and VZUmax (index 1) for every size; any replacement
    ''' array must hold at least two elements.
    ''' </summary>
    Private limVs() As Integer = {2, 13}
    'Idioma ------------------------------------------------------------------
    Protected lengList As New List(Of String) From {
        "DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"
}
    ''' <summary>
    ''' The first entry of lengList is "DE", so that is the default language until Idioma is set.
    ''' </summary>
    Private _lengua As String = lengList.First
    Protected psMin As Boolean = False
    Public WriteOnly Property Idioma As String Implements IVAQS.Idioma
        Set(value As String)
            ' An unknown code falls back to "DE", and a language with no text rows falls back to
            ' the "EN" rows. For example, "XX" becomes "DE", and if "DE" had no rows the English
            ' labels would be loaded.
            _lengua = If(lengList.Contains(value), value, lengList.First)
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        End Set
    End Property
    Public ReadOnly Property PresionMinima As Boolean Implements IVAQS.PresionMinima
        Get
            Return psMin
        End Get
    End Property

    Public ReadOnly Property Mensaje As String Implements IVAQS.Mensaje
        Get
            Return miMensaje
        End Get
    End Property

    Public ReadOnly Property Contador As Integer Implements IVAQS.Contador
        Get
            Return miConteo
        End Get
    End Property

    Public ReadOnly Property Total As Integer Implements IVAQS.Total
        Get
            Return miTotal
        End Get
    End Property
#Region "Motores"
    Protected _Motores As List(Of Motor)
    Protected _MotoresService As IMotoresVAQS = New MotoresVAQS
    Protected _klp As kLP.Services.IkLPService = New kLP.Services.kLPService
    Public ReadOnly Property Motores As List(Of Motor) Implements IVAQS.Motores
        Get
            Return _Motores
        End Get
    End Property
    ''' <summary>
    ''' Returns the motor service field itself, so callers share the instance this class uses for
    ''' Regler, AjusteMin and motor texts.
    ''' </summary>
    Public ReadOnly Property MotoresNew() As MotoresVAQS Implements IVAQS.MotoresNew
        Get
            Return _MotoresService
        End Get
    End Property
#End Region
#Region "Modelos"
    Public ReadOnly Property Modelos As List(Of ModelosVAQSDTO) Implements IVAQS.Modelos
        Get
            Return _ModelosVAQS
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The plain setters below only store values; they take effect at the next Iniciame or
    ''' llenaModelos. Nuevalinea copies the option strings into each row when it is created.
    ''' </summary>
    Public WriteOnly Property Modelo As String Implements IVAQS.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property
    Public WriteOnly Property Motor As String Implements IVAQS.Motor
        Set(value As String)
            miMotor = value
        End Set
    End Property
    Public WriteOnly Property MotorTexto As String Implements IVAQS.MotorTexto
        Set(value As String)
            miMotorTexto = value
        End Set
    End Property
    Public WriteOnly Property ZSQ As String Implements IVAQS.ZSQ
        Set(value As String)
            miZsq = value
        End Set
    End Property
    Public WriteOnly Property DS As String Implements IVAQS.DS
        Set(value As String)
            miDS = value
        End Set
    End Property
    Public WriteOnly Property Material As String Implements IVAQS.Material
        Set(value As String)
            miMaterial = value
        End Set
    End Property
    Public WriteOnly Property Ejecucion As String Implements IVAQS.Ejecucion
        Set(value As String)
            miEjecucion = value
        End Set
    End Property
    Public WriteOnly Property Modo As String Implements IVAQS.Modo
        Set(value As String)
            miModo = value
        End Set
    End Property
    Public WriteOnly Property Compuerta As String Implements IVAQS.Compuerta
        Set(value As String)
            miCompuerta = value
        End Set
    End Property
    ''' <summary>
    ''' 0 selects B equal to Base, 1 selects B less or equal, and any other value selects B greater
    ''' or equal; ignored when Base is 0.
    ''' </summary>
    Public WriteOnly Property BaseX As Integer Implements IVAQS.BaseX
        Set(value As Integer)
            miBaseX = value
        End Set
    End Property
    Public WriteOnly Property AlturaX As Integer Implements IVAQS.AlturaX
        Set(value As Integer)
            miAlturaX = value
        End Set
    End Property
    Public WriteOnly Property Base As Integer Implements IVAQS.Base
        Set(value As Integer)
            miBase = value
        End Set
    End Property
    Public WriteOnly Property Altura As Integer Implements IVAQS.Altura
        Set(value As Integer)
            miAltura = value
        End Set
    End Property
    Public WriteOnly Property VZU As Integer Implements IVAQS.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    ''' <summary>
    ''' A non-zero VZUbis or VSbis makes llenaModelos use range mode, with the Bis value as the
    ''' lower end and VZU/VS as the upper end.
    ''' </summary>
    Public WriteOnly Property VZUbis As Integer Implements IVAQS.VZUbis
        Set(value As Integer)
            miVzuBis = value
        End Set
    End Property
    Public WriteOnly Property VS As Double Implements IVAQS.VS
        Set(value As Double)
            miVs = value
        End Set
    End Property
    Public WriteOnly Property VSbis As Double Implements IVAQS.VSbis
        Set(value As Double)
            miVsBis = value
        End Set
    End Property
    ''' <summary>
    ''' Replaces the array reference kept by this instance, so later changes to the caller's array
    ''' also change the bounds used here.
    ''' </summary>
    Public WriteOnly Property limitesVS As Integer() Implements IVAQS.limitesVS
        Set(value As Integer())
            limVs = value
        End Set
    End Property
    Public WriteOnly Property AP As Double Implements IVAQS.AP
        Set(value As Double)
            miAP = value
        End Set
    End Property
    Public WriteOnly Property LwaAB As Double Implements IVAQS.LwaAB
        Set(value As Double)
            miLwaAB = value
        End Set
    End Property
    Public WriteOnly Property LwaST As Double Implements IVAQS.LwaST
        Set(value As Double)
            miLwaST = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live result table, so callers see its rows cleared by the next Iniciame.
    ''' </summary>
    Public Function getModelos() As DataTable Implements IVAQS.getModelos
        Return dtModelos
    End Function

    Public ReadOnly Property GetVAQS As List(Of objVAQS) Implements IVAQS.GetVAQS
        Get
            Return _listVAQS
        End Get
    End Property

    Public ReadOnly Property RegulaOut As Boolean Implements IVAQS.RegulaOut
        Get
            Return _miRegula
        End Get
    End Property

    ''' <summary>
    ''' The table schemas must exist before Iniciame and llenaModelos, because llenaPatron imports
    ''' into dtPatron and Nuevalinea fills every column of dtModelos.
    ''' </summary>
    Public Sub New()
        _listVAQS = New List(Of objVAQS)
        dtModelos = New DataTable
        dtPatron = New DataTable

        reguladores = SLdata.sacaModelos
        _ModelosVAQS = datosModelos.sacaModelos(Of ModelosVAQSDTO, List(Of ModelosVAQSDTO))()
        ' Same language fallback as the Idioma setter, applied to the default "DE".
        _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
        creaPatron()
        creaModelos()
    End Sub
    Public Sub Iniciame() Implements IVAQS.Iniciame
        ' Modelo, Motor, Base, Altura, BaseX and AlturaX must be set before this call.
        dtPatron.Rows.Clear()
        dtModelos.Rows.Clear()
        _listVAQS.Clear()
        ' Only this call resets the regulation flag, so one search's result never carries over
        ' into the next.
        _miRegula = False
        ' Builds the candidates only; llenaModelos must follow. llenaModelos appends, so calling
        ' it twice without Iniciame duplicates every result.
        llenaPatron() '--- genera el patron de busqueda
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Defines the candidate columns; ImportRow later copies only catalogue values whose column
    ''' names exist here.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("MODELO", GetType(String))
        dtPatron.Columns.Add("B", GetType(Integer))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("AREA", GetType(Double))
        dtPatron.Columns.Add("KF", GetType(Integer))
        dtPatron.Columns.Add("REGLER", GetType(Integer))
        dtPatron.AcceptChanges()
    End Sub
    Private Sub llenaPatron()
        ' Motor must already be set, because the motor's Regler value decides whether a REGLER
        ' filter is added.
        Dim regler = _MotoresService.sacaMotor(miMotor).Regler
        ' Builds a DataTable.Select filter. For example, Modelo "VAQS", Altura 300, AlturaX 1,
        ' Base 0 and Regler 5 give "modelo = 'VAQS' AND H <= 300  AND REGLER = 5".
        Dim donde As String = "modelo = '" & miModelo & "'"
        If miAltura <> 0 Then
            donde &= String.Format(" AND H {0} {1} ", If(miAlturaX = 0, "=", If(miAlturaX = 1, "<=", ">=")), miAltura)
        End If
        If miBase <> 0 Then
            donde &= String.Format(" AND B {0} {1} ", If(miBaseX = 0, "=", If(miBaseX = 1, "<=", ">=")), miBase)
        End If

        ' Motors whose Regler is 99 or 11 are not restricted by REGLER, so catalogue rows of every
        ' REGLER value stay candidates.
        If regler <> 99 And regler <> 11 Then
            donde += String.Format(" AND REGLER = {0}", regler)
        End If
        ' Select returns only matching rows; an empty result leaves dtPatron empty, and
        ' llenaModelos then adds nothing.
        Dim lista = reguladores.Tables(1).Select(donde)
        For Each item As DataRow In lista
            dtPatron.ImportRow(item)
        Next
    End Sub
    Public Sub llenaModelos() Implements IVAQS.llenaModelos
        For Each lPat As DataRow In dtPatron.Rows
            ' The Bis values are passed as the minimum and the plain VZU/VS as the maximum; see
            ' UnaVAQSbis for the argument order.
            If miVzuBis <> 0 Or miVsBis <> 0 Then
                UnaVAQSbis(lPat, miVzuBis, miVzu, miVsBis, miVs)
            Else
                UnaVAQS(lPat, miVzu, miVs)
            End If
        Next
    End Sub
#Region "VAQS"
    ''' <summary>
    ''' Rates one candidate at a single operating point: fills a new row, rejects it if VZU lies
    ''' outside the window, and otherwise adds levels, LP values, control percentages, code and text
    ''' before storing it.
    ''' </summary>
    Private Sub UnaVAQS(ByVal lPat As DataRow, ByVal esteVzu As Integer, ByVal esteVs As Double)
        ' The row is detached until Rows.Add at the end; a rejected candidate is simply dropped
        ' and never counted.
        Dim l As DataRow = Nuevalinea(dtModelos)
        l("MODELO") = lPat("MODELO")
        l("B") = lPat("B")
        l("H") = lPat("H")
        ' AP is stored in an Integer column, so a fractional miAP is rounded here before it is
        ' passed to calLWA.
        l("AP") = miAP
        l("AREA") = lPat("AREA")
        'VZU rand o puntual
        If esteVzu = 0 Then
            ' When no VZU is given, it is derived from VS through VVarea with mode 0; mode 1 below
            ' derives VK from VZU the same way.
            l("VZU") = calGen.VVarea(l("B") * l("H"), esteVs, 0) 'vzu
        Else
            l("VZU") = esteVzu
        End If
        If esteVs = 0 Then
            l("VK") = calGen.VVarea(l("B") * l("H"), esteVzu, 1) 'vk
        Else
            l("VK") = esteVs
        End If
        ' The window depends only on the size and limVs, so every size has its own VZUmin and
        ' VZUmax.
        l("VZUmin") = calGen.VVarea(l("B") * l("H"), limVs(0), 0) 'vmin
        l("VZUmax") = calGen.VVarea(l("B") * l("H"), limVs(1), 0) 'vmax
        ' Accepts VZU only when VZUmin <= VZU <= VZUmax; both bounds count as inside.
        If Not (l("VZU") < l("VZUmin") Or l("VZU") > l("VZUmax")) Then
            ' Index 0 of the returned list fills the "str" columns. The "ab" columns come from
            ' index 2 when the DS text contains "DS2", otherwise from index 1.
            Dim listaLWA = calLWA("VAQS", l("AREA"), l("VK"), l("AP"))
            ' Only an exact "ZSQ" triggers the reduction, and only the index 0 bands are reduced,
            ' by atenuaZSQ with band indices 1 to 8 for 63 Hz to 8000 Hz.
            If miZsq = "ZSQ" Then
                listaLWA(0).F63 -= atenuaZSQ(l("B"), 1)
                listaLWA(0).F125 -= atenuaZSQ(l("B"), 2)
                listaLWA(0).F250 -= atenuaZSQ(l("B"), 3)
                listaLWA(0).F500 -= atenuaZSQ(l("B"), 4)
                listaLWA(0).F1000 -= atenuaZSQ(l("B"), 5)
                listaLWA(0).F2000 -= atenuaZSQ(l("B"), 6)
                listaLWA(0).F4000 -= atenuaZSQ(l("B"), 7)
                listaLWA(0).F8000 -= atenuaZSQ(l("B"), 8)
            End If
            l("F63str") = listaLWA(0).F63
            l("F125str") = listaLWA(0).F125
            l("F250str") = listaLWA(0).F250
            l("F500str") = listaLWA(0).F500
            l("F1000str") = listaLWA(0).F1000
            l("F2000str") = listaLWA(0).F2000
            l("F4000str") = listaLWA(0).F4000
            l("F8000str") = listaLWA(0).F8000
            l("LWAst") = listaLWA(0).Lwa

            ' DS must have been set before llenaModelos, because Contains is called on miDS.
            If miDS.Contains("DS2") Then
                l("F63ab") = listaLWA(2).F63
                l("F125ab") = listaLWA(2).F125
                l("F250ab") = listaLWA(2).F250
                l("F500ab") = listaLWA(2).F500
                l("F1000ab") = listaLWA(2).F1000
                l("F2000ab") = listaLWA(2).F2000
                l("F4000ab") = listaLWA(2).F4000
                l("F8000ab") = listaLWA(2).F8000
                l("LWAab") = listaLWA(2).Lwa
            Else
                l("F63ab") = listaLWA(1).F63
                l("F125ab") = listaLWA(1).F125
                l("F250ab") = listaLWA(1).F250
                l("F500ab") = listaLWA(1).F500
                l("F1000ab") = listaLWA(1).F1000
                l("F2000ab") = listaLWA(1).F2000
                l("F4000ab") = listaLWA(1).F4000
                l("F8000ab") = listaLWA(1).F8000
                l("LWAab") = listaLWA(1).Lwa
            End If
            ' Computes 2BH/(B+H), the hydraulic diameter of a rectangle, converted to Integer with
            ' VB rounding. For example, B 300 and H 200 give 240, and B 250 and H 150 give 187.5,
            ' which rounds to 188.
            Dim mdreg As Integer = 2 * CDbl(l("B")) * CDbl(l("H")) / (CDbl(l("B")) + CDbl(l("H")))
            ' The "st" pressure level subtracts a kLPst correction based on this diameter and VK,
            ' while the "ab" level always subtracts a flat 8.
            l("LPst") = l("LWAst") - _klp.kLPst(mdreg, CDbl(l("VK")))
            l("LPab") = l("LWAab") - 8
            ' LP values are computed from the LWA totals before those totals receive their own
            ' floor of 15 below, and are then floored at 15 themselves.
            l("LPst") = If(l("LPst") < 15, 15, l("LPst"))
            l("LPab") = If(l("LPab") < 15, 15, l("LPab"))
            calGen.fijaSTR(l, 15)
            l("LWAst") = If(l("LWAst") < 15, 15, l("LWAst"))
            calGen.fijaAB(l, 15)
            l("LWAab") = If(l("LWAab") < 15, 15, l("LWAab"))
            ' Must run before creaCodigo and sacaTexto, because both read rVZUmin and rVZUmax,
            ' which are filled here.
            Regulacion(l)
            ' _miRegula turns True as soon as any accepted size has an upper percentage below the
            ' motor's AjusteMin. Only Iniciame sets it back to False.
            If l("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then
                _miRegula = True
            End If
            ' CODIGO and TEXTO are written to the row before RowToObject, so the objVAQS copy
            ' carries them too.
            l("CODIGO") = creaCodigo(l)
            l("TEXTO") = sacaTexto(l)
            ' If the conversion throws, the exception leaves llenaModelos before Rows.Add, so the
            ' table and the list stay in step.
            RowToObject(l)
            dtModelos.Rows.Add(l)
            miConteo += 1
        End If


    End Sub
    ''' <summary>
    ''' Range-mode version of UnaVAQS: VZU_bis and VK_bis hold the lower end and VZU and VK the
    ''' upper end. Each end gets its own set of levels, the plain columns from VK and the "_bis"
    ''' columns from VK_bis.
    ''' </summary>
    Private Sub UnaVAQSbis(ByVal lPat As DataRow, ByVal minVzu As Integer, ByVal maxVzu As Integer, ByVal minVs As Double, ByVal maxVs As Double)
        Dim l As DataRow = Nuevalinea(dtModelos)
        l("MODELO") = lPat("MODELO")
        l("B") = lPat("B")
        l("H") = lPat("H")
        l("AP") = miAP
        l("AREA") = lPat("AREA")
        'VZU rand o puntual - minimo
        If minVzu = 0 Then
            l("VZU_bis") = calGen.VVarea(l("B") * l("H"), minVs, 0) 'vzu
        Else
            l("VZU_bis") = minVzu
        End If
        'VZU rand o puntual-maximo
        If maxVzu = 0 Then
            l("VZU") = calGen.VVarea(l("B") * l("H"), maxVs, 0) 'vzu
        Else
            l("VZU") = maxVzu
        End If
        'VK claus
        If minVs = 0 Then
            l("VK_bis") = calGen.VVarea(l("B") * l("H"), minVzu, 1) 'vk
        Else
            l("VK_bis") = minVs
        End If
        If maxVs = 0 Then
            l("VK") = calGen.VVarea(l("B") * l("H"), maxVzu, 1) 'vk
        Else
            l("VK") = maxVs
        End If


        l("VZUmin") = calGen.VVarea(l("B") * l("H"), limVs(0), 0) 'vmin
        l("VZUmax") = calGen.VVarea(l("B") * l("H"), limVs(1), 0) 'vmax
        ' Only the lower end is checked against VZUmin and only the upper end against VZUmax, so
        ' VZU_bis >= VZUmin and VZU <= VZUmax are both required.
        If Not (l("VZU_bis") < l("VZUmin") Or l("VZU") > l("VZUmax")) Then
            ' Levels for the upper end use VK and go into the plain columns, with the same ZSQ and
            ' DS2 choices as in UnaVAQS.
            Dim listaLWA2 = calLWA("VAQS", l("AREA"), l("VK"), l("AP"))
            If miZsq = "ZSQ" Then
                listaLWA2(0).F63 -= atenuaZSQ(l("B"), 1)
                listaLWA2(0).F125 -= atenuaZSQ(l("B"), 2)
                listaLWA2(0).F250 -= atenuaZSQ(l("B"), 3)
                listaLWA2(0).F500 -= atenuaZSQ(l("B"), 4)
                listaLWA2(0).F1000 -= atenuaZSQ(l("B"), 5)
                listaLWA2(0).F2000 -= atenuaZSQ(l("B"), 6)
                listaLWA2(0).F4000 -= atenuaZSQ(l("B"), 7)
                listaLWA2(0).F8000 -= atenuaZSQ(l("B"), 8)
            End If
            l("F63str") = listaLWA2(0).F63
            l("F125str") = listaLWA2(0).F125
            l("F250str") = listaLWA2(0).F250
            l("F500str") = listaLWA2(0).F500
            l("F1000str") = listaLWA2(0).F1000
            l("F2000str") = listaLWA2(0).F2000
            l("F4000str") = listaLWA2(0).F4000
            l("F8000str") = listaLWA2(0).F8000
            l("LWAst") = listaLWA2(0).Lwa

            If miDS.Contains("DS2") Then
                l("F63ab") = listaLWA2(2).F63
                l("F125ab") = listaLWA2(2).F125
                l("F250ab") = listaLWA2(2).F250
                l("F500ab") = listaLWA2(2).F500
                l("F1000ab") = listaLWA2(2).F1000
                l("F2000ab") = listaLWA2(2).F2000
                l("F4000ab") = listaLWA2(2).F4000
                l("F8000ab") = listaLWA2(2).F8000
                l("LWAab") = listaLWA2(2).Lwa
            Else
                l("F63ab") = listaLWA2(1).F63
                l("F125ab") = listaLWA2(1).F125
                l("F250ab") = listaLWA2(1).F250
                l("F500ab") = listaLWA2(1).F500
                l("F1000ab") = listaLWA2(1).F1000
                l("F2000ab") = listaLWA2(1).F2000
                l("F4000ab") = listaLWA2(1).F4000
                l("F8000ab") = listaLWA2(1).F8000
                l("LWAab") = listaLWA2(1).Lwa
            End If

            ' Levels for the lower end use VK_bis and go into the "_bis" columns.
            Dim listaLWA = calLWA("VAQS", l("AREA"), l("VK_bis"), l("AP"))
            If miZsq = "ZSQ" Then
                listaLWA(0).F63 -= atenuaZSQ(l("B"), 1)
                listaLWA(0).F125 -= atenuaZSQ(l("B"), 2)
                listaLWA(0).F250 -= atenuaZSQ(l("B"), 3)
                listaLWA(0).F500 -= atenuaZSQ(l("B"), 4)
                listaLWA(0).F1000 -= atenuaZSQ(l("B"), 5)
                listaLWA(0).F2000 -= atenuaZSQ(l("B"), 6)
                listaLWA(0).F4000 -= atenuaZSQ(l("B"), 7)
                listaLWA(0).F8000 -= atenuaZSQ(l("B"), 8)
            End If
            l("F63str_bis") = listaLWA(0).F63
            l("F125str_bis") = listaLWA(0).F125
            l("F250str_bis") = listaLWA(0).F250
            l("F500str_bis") = listaLWA(0).F500
            l("F1000str_bis") = listaLWA(0).F1000
            l("F2000str_bis") = listaLWA(0).F2000
            l("F4000str_bis") = listaLWA(0).F4000
            l("F8000str_bis") = listaLWA(0).F8000
            l("LWAst_bis") = listaLWA(0).Lwa
            If miDS.Contains("DS2") Then
                l("F63ab_bis") = listaLWA(2).F63
                l("F125ab_bis") = listaLWA(2).F125
                l("F250ab_bis") = listaLWA(2).F250
                l("F500ab_bis") = listaLWA(2).F500
                l("F1000ab_bis") = listaLWA(2).F1000
                l("F2000ab_bis") = listaLWA(2).F2000
                l("F4000ab_bis") = listaLWA(2).F4000
                l("F8000ab_bis") = listaLWA(2).F8000
                l("LWAab_bis") = listaLWA(2).Lwa
            Else
                l("F63ab_bis") = listaLWA(1).F63
                l("F125ab_bis") = listaLWA(1).F125
                l("F250ab_bis") = listaLWA(1).F250
                l("F500ab_bis") = listaLWA(1).F500
                l("F1000ab_bis") = listaLWA(1).F1000
                l("F2000ab_bis") = listaLWA(1).F2000
                l("F4000ab_bis") = listaLWA(1).F4000
                l("F8000ab_bis") = listaLWA(1).F8000
                l("LWAab_bis") = listaLWA(1).Lwa
            End If

            ' The same diameter serves both ends; only the velocity passed to kLPst differs.
            Dim mdreg As Integer = 2 * CDbl(l("B")) * CDbl(l("H")) / (CDbl(l("B")) + CDbl(l("H")))
            l("LPst") = l("LWAst") - _klp.kLPst(mdreg, CDbl(l("VK")))
            l("LPab") = l("LWAab") - 8
            l("LPst_bis") = l("LWAst_bis") - _klp.kLPst(mdreg, CDbl(l("VK_bis")))
            l("LPab_bis") = l("LWAab_bis") - 8
            l("LPst") = If(l("LPst") < 15, 15, l("LPst"))
            l("LPab") = If(l("LPab") < 15, 15, l("LPab"))
            l("LPst_bis") = If(l("LPst_bis") < 15, 15, l("LPst_bis"))
            l("LPab_bis") = If(l("LPab_bis") < 15, 15, l("LPab_bis"))
            ' fijarGen takes a column-group selector and the same floor value 15 as the LWA and LP
            ' clamps around it.
            calGen.fijarGen(l, "STR", 15)
            l("LWAst") = If(l("LWAst") < 15, 15, l("LWAst"))
            calGen.fijarGen(l, "STR_bis", 15)
            l("LWAst_bis") = If(l("LWAst_bis") < 15, 15, l("LWAst_bis"))
            calGen.fijarGen(l, "AB", 15)
            l("LWAab") = If(l("LWAab") < 15, 15, l("LWAab"))
            calGen.fijarGen(l, "AB_BIS", 15)
            l("LWAab_bis") = If(l("LWAab_bis") < 15, 15, l("LWAab_bis"))
            ' VZU_bis is non-zero here in every practical case, so Regulacion uses the VZU_bis to
            ' VZU range.
            Regulacion(l)
            If l("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then
                _miRegula = True
            End If
            l("CODIGO") = creaCodigo(l)
            l("TEXTO") = sacaTexto(l)
            RowToObject(l)
            dtModelos.Rows.Add(l)
            miConteo += 1
        End If

    End Sub
    ''' <summary>
    ''' Each call creates a new RuidosService, computes with Lw and returns its Lws list; callers
    ''' read entries 0, 1 and 2 from it.
    ''' </summary>
    Public Function calLWA(ByVal modelo As String, ByVal area As Double, v As Double, Apt As Integer) As List(Of LwaDTO)
        Dim m As New RuidosService With {
            .Modelo = modelo,
            .Area = area,
            .Vs = v,
            .Apt = Apt
        }
        m.Lw()
        Return m.Lws
    End Function

    Private Function aDS(ByVal fre As Integer) As Integer
        Dim nada(7) As Integer
        Return nada(fre)
    End Function
    ''' <summary>
    ''' Looks up the reduction for a width and band: row by exact width in column 0, value by column
    ''' fre. For example, width 200 and band 3 give 9, and width 100 or a width missing from the
    ''' table such as 225 gives 0.
    ''' </summary>
    Private Function atenuaZSQ(ByVal ancho As Integer, ByVal fre As Integer) As Integer
        Dim masa(,) As Integer = {
        {100, 0, 0, 0, 0, 0, 0, 0, 0},
        {150, 2, 6, 16, 26, 48, 48, 33, 15},
        {200, 1, 3, 9, 18, 36, 37, 22, 13},
        {250, 1, 2, 7, 16, 26, 24, 14, 8},
        {300, 0, 1, 3, 6, 13, 13, 8, 5},
        {350, 2, 5, 13, 23, 30, 28, 15, 9},
        {400, 1, 4, 11, 19, 25, 20, 11, 7},
        {500, 1, 4, 7, 8, 15, 15, 8, 5},
        {600, 1, 2, 9, 22, 36, 30, 17, 12},
        {700, 1, 2, 8, 18, 28, 24, 14, 10},
        {800, 1, 4, 11, 19, 25, 20, 11, 7},
        {900, 1, 4, 8, 10, 17, 17, 9, 6},
        {1000, 1, 4, 7, 8, 15, 15, 8, 5}}
        For i As Integer = 0 To masa.GetUpperBound(0)
            If masa(i, 0) = ancho Then
                Return masa(i, fre)
            End If
        Next
        Return 0
        'FIN ATENUA CAMPANA ZSQ
    End Function
    ''' <summary>
    ''' Returns the VZU limits {min, max} over all catalogued "VAQS" sizes that match the optional
    ''' width and height bounds and the motor's REGLER. Any failure returns Nothing.
    ''' </summary>
    Public Function SacaVzuVAQS(ByVal Motor As String, ByVal VsMin As Double, VsMax As Double, ByVal b As Integer, ByVal h As Integer, Optional ByVal bx As String = "", Optional ByVal hx As String = "") As Integer() Implements IVAQS.SacaVzuVAQS
        Try
            Dim motor1 As Integer = _MotoresService.sacaMotor(Motor).Regler
            Dim mivzu(1) As Integer
            ' Turns the comparison into an inclusive one: "<" becomes "<=", ">" becomes ">=", "="
            ' stays, and an empty value becomes "=".
            If bx <> "=" Then bx += "="
            If hx <> "=" Then hx += "="
            ' The model is always 'VAQS' here, not the Modelo property, and a 0 for b or h drops
            ' that bound.
            Dim donde As String = String.Format("MODELO ='VAQS' {0}{1}{2}",
                                            If(b <> 0, String.Format(" AND B {0}{1}", bx, b), ""),
                                            If(h <> 0, String.Format(" AND H {0}{1}", hx, h), ""),
                                            If(Not motor1.Equals(99) And Not motor1.Equals(11), String.Format("AND REGLER = {0}", motor1), ""))
            ' When no row matches, Compute returns DBNull and the conversion to Double throws, so
            ' the caller receives Nothing.
            Dim amin As Double = reguladores.Tables(1).Compute("min(AREA)", donde)
            Dim amax As Double = reguladores.Tables(1).Compute("max(AREA)", donde)
            ' AREA is multiplied by 1000 * 1000 here, whereas the other VVarea calls receive B * H
            ' directly; the smallest area pairs with VsMin and the largest with VsMax.
            mivzu(0) = calGen.VVarea(amin * 1000 * 1000, VsMin, 0) 'vmin
            mivzu(1) = calGen.VVarea(amax * 1000 * 1000, VsMax, 0) 'vmax
            Return mivzu
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Takes the second and third dash-separated fields of codigo as b and h and returns VVarea for
    ''' VS 12 by default. A short or non-numeric code returns 0.
    ''' </summary>
    Public Function VzuMax(ByVal codigo As String, Optional ByVal Vs As Double = 12) As Integer Implements IVAQS.VzuMax
        Try
            Dim b As Integer = CInt(codigo.Split("-")(1))
            Dim h As Integer = CInt(codigo.Split("-")(2))
            Dim nvzu As Integer = calGen.VVarea(b * h, Vs, 0) 'vmax
            Return nvzu
        Catch ex As Exception
            Return 0
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Sets the control range and its percentages of the nominal value VZUmax. Without VZU_bis the
    ''' range runs from VZU to VZUmax; with it, from VZU_bis to VZU.
    ''' </summary>
    Public Sub Regulacion(ByVal l As DataRow) Implements IVAQS.Regulacion
        If l("VZU_bis") = 0 Then
            'NO EXISTE VZU BIS REGULA CON VZU
            l("rVZUmin") = l("VZU")
            l("rVZUmax") = l("VZUmax")
        Else
            'EXISTE VZU BIS REGULA VZUBIS Y VZU
            l("rVZUmin") = l("VZU_bis")
            l("rVZUmax") = l("VZU")
        End If
        l("rVZUnom") = l("VZUmax")
        ' For example, rVZUmin 300, rVZUmax 1200 and rVZUnom 1200 give rTPmin 25 and rTPmax 100.
        l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
        l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))
    End Sub
    ''' <summary>
    ''' Object form of the row overload with the same rules; the two must be changed together.
    ''' </summary>
    Public Sub Regulacion(ByVal l As objVAQS) Implements IVAQS.Regulacion
        If l.VZU_bis = 0 Then
            'NO EXISTE VZU BIS REGULA CON VZU
            l.rVZUmin = l.VZU
            l.rVZUmax = l.VZUmax
        Else
            'EXISTE VZU BIS REGULA VZUBIS Y VZU
            l.rVZUmin = l.VZU_bis
            l.rVZUmax = l.VZU
        End If
        l.rVZUnom = l.VZUmax
        l.rTPmin = tpRel(l.rVZUmin, l.rVZUnom)
        l.rTPmax = tpRel(l.rVZUmax, l.rVZUnom)
    End Sub
    ''' <summary>
    ''' Uses floating division and then Math.Round, which rounds halves to even, so 12.5 becomes 12.
    ''' A zero Qnenn makes the conversion to Integer throw.
    ''' </summary>
    Private Function tpRel(ByVal caudal As Integer, ByVal Qnenn As Integer) As Integer
        Return Math.Round((caudal * 100) / Qnenn, 0)
    End Function
    ''' <summary>
    ''' Joins eleven fields with "-"; B and H are padded to 4 digits and the range values to 5. For
    ''' example, B 300 becomes "0300" and rVZUmin 150 becomes "00150"; longer values are not cut.
    ''' </summary>
    Public Function creaCodigo(ByVal l As DataRow) As String Implements IVAQS.creaCodigo
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                        l("MODELO"),
                        l("EJECUCION"),
                        l("B").ToString.Trim.PadLeft(4, "0"),
                        l("H").ToString.Trim.PadLeft(4, "0"),
                        l("MATERIAL"),
                        l("MOTOR"),
                        l("MODO"),
                         l("rVZUmin").ToString.Trim.PadLeft(5, "0"),
                         l("rVZUmax").ToString.Trim.PadLeft(5, "0"),
                        l("DS"),
                        l("COMPUERTA"))
    End Function
    ''' <summary>
    ''' Builds a " | "-separated description from localized labels. The B, H and REGULACION labels
    ''' contain [B], [H] and [V] placeholders, and [V] becomes "min - max". A missing label leaves
    ''' an empty segment, but the separator remains.
    ''' </summary>
    Public Function sacaTexto(ByVal l As DataRow) As String Implements IVAQS.sacaTexto
        Return "" &
        String.Format("{0}{1}", bTexto("VAQS", "--"), " | ") &
        String.Format("{0}{1}", bTexto("EJECUCION", l("EJECUCION")), " | ") &
        String.Format("{0}{1}", bTexto("B", "--").Replace("[B]", l("B")), " | ") &
        String.Format("{0}{1}", bTexto("H", "--").Replace("[H]", l("H")), " | ") &
        String.Format("{0}{1}", bTexto("MATERIAL", l("MATERIAL")), " | ") &
        String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ") &
        String.Format("{0}{1}", bTexto("MODO", l("MODO")), " | ") &
        String.Format("{0}{1}", bTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}",
        l("rVZUmin"), l("rVZUmax"))), " | ") &
        String.Format("{0}{1}", bTexto("DS", l("DS")), " | ") &
        String.Format("{0}", bTexto("COMPUERTA", l("COMPUERTA")))

    End Function
    ''' <summary>
    ''' Object form of the row overload; both must produce the same code format.
    ''' </summary>
    Public Function creaCodigo(ByVal l As objVAQS) As String Implements IVAQS.creaCodigo
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                        l.MODELO,
                        l.EJECUCION,
                        l.B.ToString.Trim.PadLeft(4, "0"),
                        l.H.ToString.Trim.PadLeft(4, "0"),
                        l.MATERIAL,
                        l.MOTOR,
                        l.MODO,
                        l.rVZUmin.ToString.Trim.PadLeft(5, "0"),
                        l.rVZUmax.ToString.Trim.PadLeft(5, "0"),
                        l.DS,
                        l.COMPUERTA)
    End Function
    ''' <summary>
    ''' Object form of the row overload; both must produce the same text.
    ''' </summary>
    Public Function sacaTexto(ByVal l As objVAQS) As String Implements IVAQS.sacaTexto
        Return "" &
        String.Format("{0}{1}", bTexto("VAQS", "--"), " | ") &
        String.Format("{0}{1}", bTexto("EJECUCION", l.EJECUCION), " | ") &
        String.Format("{0}{1}", bTexto("B", "--").Replace("[B]", l.B), " | ") &
        String.Format("{0}{1}", bTexto("H", "--").Replace("[H]", l.H), " | ") &
        String.Format("{0}{1}", bTexto("MATERIAL", l.MATERIAL), " | ") &
        String.Format("{0}{1}", _MotoresService.sacaMotor(l.MOTOR).Texto, " | ") &
        String.Format("{0}{1}", bTexto("MODO", l.MODO), " | ") &
        String.Format("{0}{1}", bTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}",
        l.rVZUmin, l.rVZUmax)), " | ") &
        String.Format("{0}{1}", bTexto("DS", l.DS), " | ") &
        String.Format("{0}", bTexto("COMPUERTA", l.COMPUERTA))

    End Function

    ''' <summary>
    ''' Needs exactly one label row for the var/opc pair. Zero or several matches give "" by
    ''' default, or a plain Exception when sinError is False.
    ''' </summary>
    Private Function bTexto(ByVal var As String, Optional ByVal opc As String = "--", Optional ByVal sinError As Boolean = True) As String
        Dim itemtext As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
        If itemtext.Length = 1 Then
            Return itemtext(0).Item("texto")
        End If
        If sinError Then
            Return ""
        Else
            Throw New System.Exception
        End If
    End Function
    ''' <summary>
    ''' Column names here must match every name written by Nuevalinea, UnaVAQS, UnaVAQSbis and read
    ''' by RowToObject. The band and level columns are Integer, so level values are rounded when
    ''' stored.
    ''' </summary>
    Private Sub creaModelos()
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
            .Columns.Add("F63str", GetType(Integer))
            .Columns.Add("F125str", GetType(Integer))
            .Columns.Add("F250str", GetType(Integer))
            .Columns.Add("F500str", GetType(Integer))
            .Columns.Add("F1000str", GetType(Integer))
            .Columns.Add("F2000str", GetType(Integer))
            .Columns.Add("F4000str", GetType(Integer))
            .Columns.Add("F8000str", GetType(Integer))
            .Columns.Add("LWAst", GetType(Integer))
            .Columns.Add("LPst", GetType(Integer))
            .Columns.Add("F63str_bis", GetType(Integer))
            .Columns.Add("F125str_bis", GetType(Integer))
            .Columns.Add("F250str_bis", GetType(Integer))
            .Columns.Add("F500str_bis", GetType(Integer))
            .Columns.Add("F1000str_bis", GetType(Integer))
            .Columns.Add("F2000str_bis", GetType(Integer))
            .Columns.Add("F4000str_bis", GetType(Integer))
            .Columns.Add("F8000str_bis", GetType(Integer))
            .Columns.Add("LWAst_bis", GetType(Integer))
            .Columns.Add("LPst_bis", GetType(Integer))
            .Columns.Add("F63ab", GetType(Integer))
            .Columns.Add("F125ab", GetType(Integer))
            .Columns.Add("F250ab", GetType(Integer))
            .Columns.Add("F500ab", GetType(Integer))
            .Columns.Add("F1000ab", GetType(Integer))
            .Columns.Add("F2000ab", GetType(Integer))
            .Columns.Add("F4000ab", GetType(Integer))
            .Columns.Add("F8000ab", GetType(Integer))
            .Columns.Add("LWAab", GetType(Integer))
            .Columns.Add("LPab", GetType(Integer))
            .Columns.Add("F63ab_bis", GetType(Integer))
            .Columns.Add("F125ab_bis", GetType(Integer))
            .Columns.Add("F250ab_bis", GetType(Integer))
            .Columns.Add("F500ab_bis", GetType(Integer))
            .Columns.Add("F1000ab_bis", GetType(Integer))
            .Columns.Add("F2000ab_bis", GetType(Integer))
            .Columns.Add("F4000ab_bis", GetType(Integer))
            .Columns.Add("F8000ab_bis", GetType(Integer))
            .Columns.Add("LWAab_bis", GetType(Integer))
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

            .Columns.Add("rVZUnom", GetType(Integer))
            .Columns.Add("rVZUmin", GetType(Integer))
            .Columns.Add("rVZUmax", GetType(Integer))
            .Columns.Add("rTPmin", GetType(Integer))
            .Columns.Add("rTPmax", GetType(Integer))

            .AcceptChanges()
        End With
    End Sub
    ''' <summary>
    ''' Creates a detached row and gives every column a starting value. The current option settings
    ''' and motor data are copied in at creation, so a setter changed mid-run affects only later
    ''' rows.
    ''' </summary>
    Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim l As DataRow = dtModelos.NewRow
        l("MODELO") = ""
        l("B") = 0
        l("H") = 0
        l("AREA") = 0
        l("VZU") = 0
        l("VZU_bis") = 0
        l("VZUmin") = 0
        l("VZUmax") = 0
        l("VK") = 0
        l("VK_bis") = 0
        l("AP") = 0
        l("F63str") = 0
        l("F125str") = 0
        l("F250str") = 0
        l("F500str") = 0
        l("F1000str") = 0
        l("F2000str") = 0
        l("F4000str") = 0
        l("F8000str") = 0
        l("LWAst") = 0
        l("LPst") = 0
        l("F63str_bis") = 0
        l("F125str_bis") = 0
        l("F250str_bis") = 0
        l("F500str_bis") = 0
        l("F1000str_bis") = 0
        l("F2000str_bis") = 0
        l("F4000str_bis") = 0
        l("F8000str_bis") = 0
        l("LWAst_bis") = 0
        l("LPst_bis") = 0
        l("F63ab") = 0
        l("F125ab") = 0
        l("F250ab") = 0
        l("F500ab") = 0
        l("F1000ab") = 0
        l("F2000ab") = 0
        l("F4000ab") = 0
        l("F8000ab") = 0
        l("LWAab") = 0
        l("LPab") = 0
        l("F63ab_bis") = 0
        l("F125ab_bis") = 0
        l("F250ab_bis") = 0
        l("F500ab_bis") = 0
        l("F1000ab_bis") = 0
        l("F2000ab_bis") = 0
        l("F4000ab_bis") = 0
        l("F8000ab_bis") = 0
        l("LWAab_bis") = 0
        l("LPab_bis") = 0
        l("PRECIO") = 0
        l("PG") = ""
        l("CODIGO") = ""
        l("TEXTO") = ""
        l("EJECUCION") = miEjecucion
        l("MATERIAL") = miMaterial
        l("DS") = miDS
        l("MODO") = miModo
        l("EJECUCION") = miEjecucion
        l("COMPUERTA") = miCompuerta
        l("ZSQ") = miZsq
        l("MOTOR") = miMotor
        l("MOTORTEXTO") = miMotorTexto
        ' Reads the motor's AjusteMin once per row and stores it as text in a String column.
        l("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
        l("rVZUnom") = 0
        l("rVZUmin") = 0
        l("rVZUmax") = 0
        l("rTPmin") = 0
        l("rTPmax") = 0
        ' Stamps each row with this assembly's version string.
        l("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString()
        Return l
    End Function
    ''' <summary>
    ''' Only B, H and ZSQ are checked for DBNull. Any exception is passed on to the caller, so
    ''' neither the object nor the row is added.
    ''' </summary>
    Private Sub RowToObject(ByVal l As DataRow)
        Try
            Dim itemVAQS As New objVAQS

            ' Copies every column into the matching objVAQS property through late-bound
            ' conversion.
            itemVAQS.MODELO = l("MODELO")
            itemVAQS.B = If(IsDBNull(l("B")), 0, l("B"))
            itemVAQS.H = If(IsDBNull(l("H")), 0, l("H"))
            itemVAQS.AREA = l("AREA")
            itemVAQS.VZU = l("VZU")
            itemVAQS.VZU_bis = l("VZU_bis")
            itemVAQS.AP = l("AP")
            itemVAQS.VK = l("VK")
            itemVAQS.VK_bis = l("VK_bis")
            itemVAQS.VZUmin = l("VZUmin")
            itemVAQS.VZUmax = l("VZUmax")
            itemVAQS.F63str = l("F63str")
            itemVAQS.F125str = l("F125str")
            itemVAQS.F250str = l("F250str")
            itemVAQS.F500str = l("F500str")
            itemVAQS.F1000str = l("F1000str")
            itemVAQS.F2000str = l("F2000str")
            itemVAQS.F4000str = l("F4000str")
            itemVAQS.F8000str = l("F8000str")
            itemVAQS.LWAst = l("LWAst")
            itemVAQS.F63str_bis = l("F63str_bis")
            itemVAQS.F125str_bis = l("F125str_bis")
            itemVAQS.F250str_bis = l("F250str_bis")
            itemVAQS.F500str_bis = l("F500str_bis")
            itemVAQS.F1000str_bis = l("F1000str_bis")
            itemVAQS.F2000str_bis = l("F2000str_bis")
            itemVAQS.F4000str_bis = l("F4000str_bis")
            itemVAQS.F8000str_bis = l("F8000str_bis")
            itemVAQS.LWAst_bis = l("LWAst_bis")
            itemVAQS.F63ab = l("F63ab")
            itemVAQS.F125ab = l("F125ab")
            itemVAQS.F250ab = l("F250ab")
            itemVAQS.F500ab = l("F500ab")
            itemVAQS.F1000ab = l("F1000ab")
            itemVAQS.F2000ab = l("F2000ab")
            itemVAQS.F4000ab = l("F4000ab")
            itemVAQS.F8000ab = l("F8000ab")
            itemVAQS.LWAab = l("LWAab")
            itemVAQS.F63ab_bis = l("F63ab_bis")
            itemVAQS.F125ab_bis = l("F125ab_bis")
            itemVAQS.F250ab_bis = l("F250ab_bis")
            itemVAQS.F500ab_bis = l("F500ab_bis")
            itemVAQS.F1000ab_bis = l("F1000ab_bis")
            itemVAQS.F2000ab_bis = l("F2000ab_bis")
            itemVAQS.F4000ab_bis = l("F4000ab_bis")
            itemVAQS.F8000ab_bis = l("F8000ab_bis")
            itemVAQS.LWAab_bis = l("LWAab_bis")
            itemVAQS.LPst = l("LPst")
            itemVAQS.LPab = l("LPab")
            itemVAQS.LPst_bis = l("LPst_bis")
            itemVAQS.LPab_bis = l("LPab_bis")
            itemVAQS.CODIGO = l("CODIGO")
            itemVAQS.TEXTO = l("TEXTO")
            itemVAQS.PRECIO = l("PRECIO")
            itemVAQS.PG = l("PG")
            itemVAQS.DLLVERSION = l("DLLVERSION")
            itemVAQS.EJECUCION = l("EJECUCION")
            itemVAQS.MATERIAL = l("MATERIAL")
            itemVAQS.DS = l("DS")
            itemVAQS.MODO = l("MODO")
            itemVAQS.COMPUERTA = l("COMPUERTA")
            itemVAQS.MOTOR = l("MOTOR")
            itemVAQS.MOTORTEXTO = l("MOTORTEXTO")
            itemVAQS.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")

            itemVAQS.rVZUnom = l("rVZUnom")
            itemVAQS.rVZUmin = l("rVZUmin")
            itemVAQS.rVZUmax = l("rVZUmax")
            itemVAQS.rTPmin = l("rTPmin")
            itemVAQS.rTPmax = l("rTPmax")
            itemVAQS.ZSQ = If(IsDBNull(l("ZSQ")), "", l("ZSQ"))
            ' Objects are appended in the same order as rows are added to dtModelos, so GetVAQS
            ' and getModelos match index by index.
            _listVAQS.Add(itemVAQS)
        Catch ex As Exception
            Throw

        End Try
    End Sub
End Class
End Namespace
