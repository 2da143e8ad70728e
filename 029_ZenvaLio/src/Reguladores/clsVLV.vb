' Searches a catalogue of regulator sizes for one model and keeps those that meet a speed window,
' two noise limits and a minimum pressure. Callers set the input properties, call Iniciame to pick
' the candidate sizes into dtPatron, then call llenaModelos, which builds one row per candidate
' through unaVLV or unaVLVbis. Each row is filled in a fixed order: speeds from the area, the
' speed window, levels from the noise tables, octave bands, minimum pressure, regulation range,
' code and text. Only rows that pass every check go into dtModelos and, as objVLV copies, into
' _listVLV, and each one raises Contador.
Imports ZenvaLio.Reguladores

Namespace Reguladores
    Public Class clsVLV
        Implements IVLV

        ''' <summary>
        ''' Helper used for the NW comparison operator, the area-based VVarea conversions and the
        ''' calls named interpolar that blend two table rows.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Source of the model, noise, minimum-pressure and text tables; the constructor reads each
        ''' once, and Idioma reads the text table again.
        ''' </summary>
        Protected SLdata As New datos.clsDatosVLV

        ''' <summary>
        ''' Supplies the per-size value that is subtracted from LWAst to give LPst.
        ''' </summary>
        Protected _klp As kLP.Services.IkLPService

        ''' <summary>
        ''' Candidate sizes of the chosen model, holding only MODELO, NW and AREA; each row is one
        ''' attempt in llenaModelos.
        ''' </summary>
        Dim dtPatron As DataTable
        ''' <summary>
        ''' Accepted results with the layout from creaModelos; a row is added only after every check
        ''' passes, and _listVLV holds a matching objVLV for each row.
        ''' </summary>
        Dim dtModelos As DataTable
        Dim _textos As New DataTable
        ''' <summary>
        ''' Only Tables(1) of reguladores, ruidos and pNominal is read: candidate areas, noise
        ''' coefficients and APTMIN rows keyed by VK.
        ''' </summary>
        Dim reguladores As New DataSet
        Dim ruidos As New DataSet
        Dim pNominal As New DataSet

        ''' <summary>
        ''' Count of rows accepted since the last Iniciame; Contador exposes it.
        ''' </summary>
        Dim miConteo As Integer
        Dim miTotal As Integer
        Dim miMensaje As String
        Private _miRegula As Boolean = True
        Dim miModelo As String
        Dim miAire As String
        Dim miMotor As String = ""
        Dim miMotorTexto As String = ""
        Dim miModo As String
        Dim miConexion As String
        Dim miMaterial As String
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
        ''' Lower and upper bound passed to VVarea for VZUmin and VZUmax; indices 0 and 1 are both
        ''' read, so any array set through limitesVS needs at least two elements.
        ''' </summary>
        Private limVs() As Double = {1, 8}
        Private _listVLV As List(Of objVLV)
        ''' <summary>
        ''' The first entry is the fallback for an unknown language code and the starting value of
        ''' _lengua.
        ''' </summary>
        Protected lengList As New List(Of String) From {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}
        Private _lengua As String = lengList.First

        ''' <summary>
        ''' An unlisted code such as "XX" falls back to "DE". If the chosen language has no text
        ''' rows, the English texts are loaded while _lengua keeps the requested code, so "HU" with
        ''' an empty table shows English text.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements IVLV.Idioma
            Set(value As String)
                If lengList.Contains(value) Then
                    _lengua = value
                Else
                    _lengua = lengList.First
                End If
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        ''' <summary>
        ''' Set only when a candidate fails the minimum-pressure check; it tells callers that at
        ''' least one size was dropped for that reason.
        ''' </summary>
        Protected psMin As Boolean = False
        Public ReadOnly Property PresionMinima As Boolean Implements IVLV.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVLV.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements IVLV.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVLV.Total
            Get
                Return miTotal
            End Get
        End Property

        Public WriteOnly Property Modelo As String Implements IVLV.Modelo
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property

        Public WriteOnly Property Aire As String Implements IVLV.Aire
            Set(ByVal value As String)
                miAire = value
            End Set
        End Property

        Public WriteOnly Property Motor As String Implements IVLV.Motor
            Set(ByVal value As String)
                miMotor = value
            End Set
        End Property

        Public WriteOnly Property MotorTexto As String Implements IVLV.MotorTexto
            Set
                miMotorTexto = value
            End Set
        End Property

        ''' <summary>
        ''' Motor lookup keyed by the motor code; its AjusteMin goes into each new row and its Texto
        ''' into the description.
        ''' </summary>
        Protected _MotoresService As IMotoresVLV = New MotoresVLV
        Public ReadOnly Property MotoresNew As MotoresVLV Implements IVLV.MotoresNew
            Get
                Return _MotoresService
            End Get
        End Property

        Public WriteOnly Property Modo As String Implements IVLV.Modo
            Set(ByVal value As String)
                miModo = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IVLV.Conexion
            Set(ByVal value As String)
                miConexion = value
            End Set
        End Property

        Public WriteOnly Property Material As String Implements IVLV.Material
            Set(ByVal value As String)
                miMaterial = value
            End Set
        End Property

        Public WriteOnly Property NWX As Integer Implements IVLV.NWX
            Set(ByVal value As Integer)
                miNWX = value
            End Set
        End Property

        Public WriteOnly Property NW As Integer Implements IVLV.NW
            Set(ByVal value As Integer)
                miNW = value
            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IVLV.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property

        Public WriteOnly Property VZUbis As Integer Implements IVLV.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property

        Public WriteOnly Property VS As Double Implements IVLV.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property VSbis As Double Implements IVLV.VSbis
            Set(ByVal value As Double)
                miVsBis = value
            End Set
        End Property

        ''' <summary>
        ''' Replaces the whole array that sets the speed window used by unaVLV and unaVLVbis.
        ''' </summary>
        Public WriteOnly Property limitesVS As Double() Implements IVLV.limitesVS
            Set(value As Double())
                limVs = value
            End Set
        End Property

        Public WriteOnly Property AP As Double Implements IVLV.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property

        Public WriteOnly Property LwaAB As Double Implements IVLV.LwaAB
            Set(ByVal value As Double)
                miLwaAB = value
            End Set
        End Property

        Public WriteOnly Property LwaST As Double Implements IVLV.LwaST
            Set(ByVal value As Double)
                miLwaST = value
            End Set
        End Property

        Public Function getModelos() As DataTable Implements IVLV.getModelos
            Return dtModelos
        End Function
        Public ReadOnly Property GetVLV As List(Of objVLV) Implements IVLV.GetVLV
            Get
                Return _listVLV
            End Get
        End Property

        ''' <summary>
        ''' Builds the empty patron and result tables with their columns and loads the source tables
        ''' once. Later calls only clear rows, so the column layouts made here hold for the life of
        ''' the object.
        ''' </summary>
        Public Sub New()
            _klp = New kLP.Services.kLPService
            _listVLV = New List(Of objVLV)
            dtModelos = New DataTable
            dtPatron = New DataTable
            reguladores = SLdata.sacaModelos
            ruidos = SLdata.sacaRuidos
            pNominal = SLdata.sacaAPTmin
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            creaPatron()
            creaModelos()
        End Sub

        ''' <summary>
        ''' Must run after Modelo, NW and NWX are set, because llenaPatron reads them, and before
        ''' llenaModelos. It clears results, objects and the pressure flag so a new search does not
        ''' mix with the last one.
        ''' </summary>
        Public Sub Iniciame() Implements IVLV.Iniciame
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVLV.Clear()
            psMin = False
            llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The column names match those in reguladores.Tables(1), so ImportRow in llenaPatron
        ''' copies MODELO, NW and AREA across by name.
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
        ''' NW is filtered only when it is non-zero, using the operator calGen.xOper gives for
        ''' miNWX. ImportRow keeps only the MODELO, NW and AREA columns of dtPatron. Rows are
        ''' appended to dtPatron, which Iniciame clears first.
        ''' </summary>
        Private Sub llenaPatron()
            Dim filtroMODELO As String = String.Format("MODELO = '{0}'", miModelo)
            If miNW <> 0 Then filtroMODELO &= String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            Dim rtPat As DataRow()
            Dim rPat As DataRow
            rtPat = reguladores.Tables(1).Select(filtroMODELO)
            For Each rPat In rtPat
                dtPatron.ImportRow(rPat)
            Next
        End Sub

        ''' <summary>
        ''' Builds and filters one result row for each candidate in dtPatron. If either VZUbis or
        ''' VSbis is non-zero, the range path is taken; otherwise only one operating point is
        ''' checked.
        ''' </summary>
        Sub llenaModelos() Implements IVLV.llenaModelos
            For Each Lpat As DataRow In dtPatron.Rows
                ' Arguments go in as (VZUbis, VZU, VSbis, VS), so the bis inputs become the lower
                ' end of the range and the plain inputs the upper end.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    unaVLVbis(Lpat, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    unaVLV(Lpat, miVzu, miVs)

                End If
            Next
        End Sub

        ''' <summary>
        ''' Evaluates one candidate at one operating point. The row stays detached until every check
        ''' passes, so an early Exit Sub simply drops it, leaves the counters and _listVLV unchanged
        ''' and moves on to the next candidate.
        ''' </summary>
        Private Sub unaVLV(lPat As DataRow, esteVZU As Integer, esteVS As Double)
            ' Starts from a row where every column has a default, so the _bis columns that this
            ' path never sets are 0 and never DBNull when RowToObject reads them.
            Dim LM As DataRow = nuevalinea(dtModelos)

            LM("MODELO") = lPat("MODELO")
            LM("NW") = lPat("NW")
            LM("AREA") = lPat("AREA")
            ' The AP column is Integer, so a fractional pressure set through AP is rounded when
            ' stored here.
            LM("AP") = miAP


            ' A zero VZU means it is derived from VS through VVarea in mode 0; a zero VS means VK
            ' is derived from VZU in mode 1. When both are given, both are kept as given.
            If esteVZU = 0 Then
                LM("VZU") = calGen.VVarea(LM("AREA") * 1000000, esteVS, 0)
            Else
                LM("VZU") = esteVZU
            End If
            If esteVS = 0 Then
                LM("VK") = calGen.VVarea(LM("AREA") * 1000000, esteVZU, 1)
            Else
                LM("VK") = esteVS
            End If

            ' The window comes from limVs through the same mode-0 conversion, so with the default
            ' {1, 8} the upper limit is eight times as far along the VS input as the lower one for
            ' this area.
            LM("VZUmin") = calGen.VVarea(LM("AREA") * 1000000, limVs(0), 0)
            LM("VZUmax") = calGen.VVarea(LM("AREA") * 1000000, limVs(1), 0)
            ' AREA is rounded only after every area-based value has been computed, so the stored
            ' three-decimal area does not change VZU, VK or the window.
            LM("AREA") = Math.Round(CDbl(lPat("AREA")), 3)

            If LM("VZU") < LM("VZUmin") Or LM("VZU") > LM("VZUmax") Then Exit Sub  'en vlv no salen por velocidad
            ' A level of 0 means no noise table data brackets this pressure. A limit that was
            ' never set stays 0, so any row with a non-zero level is then rejected.
            LM("LWAst") = calculoLWA(LM, "ST", False)
            If LM("LWAst") = 0 Or LM("LWAst") > miLwaST Then Exit Sub 'en vlv no sales por ruido
            LM("LWAab") = calculoLWA(LM, "AB", False)
            If LM("LWAab") = 0 Or LM("LWAab") > miLwaAB Then Exit Sub 'en vlv no sales por ruido

            ' The bands are built from the unclamped LWAst and LWAab, before the floor of 15
            ' further down, and each band has its own floor.
            frST(LM, False)
            frAB(LM, False)
            ' LPab always uses a fixed offset of 8 below LWAab, while LPst uses the size- and
            ' VK-dependent value from _klp.
            LM("LPst") = LM("LWAst") - _klp.kLPst(LM("NW"), LM("VK"))
            LM("LPab") = LM("LWAab") - 8

            ' All four levels are floored at 15 after LP is derived, so a raw LWAst of 12 gives
            ' LWAst 15 and LPst at least 15.
            LM("LPst") = If(LM("LPst") < 15, 15, LM("LPst"))
            LM("LPab") = If(LM("LPab") < 15, 15, LM("LPab"))
            LM("LWAst") = If(LM("LWAst") < 15, 15, LM("LWAst"))
            LM("LWAab") = If(LM("LWAab") < 15, 15, LM("LWAab"))

            ' A pressure below the minimum for this size and speed rejects the row and raises
            ' PresionMinima. Only Iniciame sets psMin back to False, so the flag stays True for
            ' the rest of the search.
            If LM("AP") < ApMin(LM, False) Then psMin = True : Exit Sub
            ' regulacion must run before creaCodigo and sacaTexto, because both read rVZUmin and
            ' rVZUmax, which are still 0 until it runs.
            regulacion(LM)
            If LM("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
            LM("CODIGO") = creaCodigo(LM)
            LM("TEXTO") = sacaTexto(LM)
            ' The object is built before the row is added to dtModelos. RowToObject passes
            ' exceptions on, so a failed conversion leaves the row out of both.
            RowToObject(LM)
            ' Adding the row last keeps dtModelos, _listVLV and miConteo in step, with one entry
            ' each per accepted candidate.
            dtModelos.Rows.Add(LM)
            miConteo += 1
        End Sub

        ''' <summary>
        ''' Evaluates one candidate over a range: the _bis columns hold the lower operating point
        ''' and the plain columns the upper one. Both ends must pass the window and both noise
        ''' limits.
        ''' </summary>
        Private Sub unaVLVbis(lPat As DataRow, minVZU As Integer, maxVZU As Integer, minVS As Double, maxVS As Double)

            Dim LM As DataRow = nuevalinea(dtModelos)


            LM("MODELO") = lPat("MODELO")
            LM("NW") = lPat("NW")
            LM("AREA") = lPat("AREA")
            LM("AP") = miAP


            ' Each end follows the same rule as unaVLV: a zero VZU is derived from its VS, and a
            ' zero VS is derived from its VZU.
            If minVZU = 0 Then
                LM("VZU_bis") = calGen.VVarea(LM("AREA") * 1000000, minVS, 0)
            Else
                LM("VZU_bis") = minVZU
            End If


            If maxVZU = 0 Then
                LM("VZU") = calGen.VVarea(LM("AREA") * 1000000, maxVS, 0)
            Else
                LM("VZU") = maxVZU
            End If


            If minVS = 0 Then
                LM("VK_bis") = calGen.VVarea(LM("AREA") * 1000000, minVZU, 1)
            Else
                LM("VK_bis") = minVS
            End If
            If maxVS = 0 Then
                LM("VK") = calGen.VVarea(LM("AREA") * 1000000, maxVZU, 1)
            Else
                LM("VK") = maxVS
            End If

            LM("VZUmin") = calGen.VVarea(LM("AREA") * 1000000, limVs(0), 0)
            LM("VZUmax") = calGen.VVarea(LM("AREA") * 1000000, limVs(1), 0)
            LM("AREA") = Math.Round(CDbl(lPat("AREA")), 3)

            ' Only the outer ends are tested: the lower end against VZUmin and the upper end
            ' against VZUmax.
            If LM("VZU_bis") < LM("VZUmin") Or LM("VZU") > LM("VZUmax") Then Exit Sub  'en vlv no salen por velocidad

            ' Both levels use the same noise table lookup at pressure AP. Only VK differs between
            ' them, through the bis flag in lwa.
            LM("LWAst") = calculoLWA(LM, "ST", False)
            LM("LWAst_bis") = calculoLWA(LM, "ST", True)

            If LM("LWAst") = 0 Or LM("LWAst_bis") = 0 Or LM("LWAst") > miLwaST Or LM("LWAst_bis") > miLwaST Then Exit Sub 'en vlv no sales por ruido

            LM("LWAab") = calculoLWA(LM, "AB", False)
            LM("LWAab_bis") = calculoLWA(LM, "AB", True)

            If LM("LWAab") = 0 Or LM("LWAab_bis") = 0 Or LM("LWAab") > miLwaAB Or LM("LWAab_bis") > miLwaAB Then Exit Sub 'en vlv no sales por ruido

            frST(LM, True)
            frAB(LM, True)
            ' Each end subtracts the _klp value for its own VK.
            LM("LPst") = LM("LWAst") - _klp.kLPst(LM("NW"), LM("VK"))
            LM("LPab") = LM("LWAab") - 8
            LM("LPst_bis") = LM("LWAst_bis") - _klp.kLPst(LM("NW"), LM("VK_bis"))
            LM("LPab_bis") = LM("LWAab_bis") - 8

            LM("LPst") = If(LM("LPst") < 15, 15, LM("LPst"))
            LM("LPab") = If(LM("LPab") < 15, 15, LM("LPab"))
            LM("LPst_bis") = If(LM("LPst_bis") < 15, 15, LM("LPst_bis"))
            LM("LPab_bis") = If(LM("LPab_bis") < 15, 15, LM("LPab_bis"))

            LM("LWAst") = If(LM("LWAst") < 15, 15, LM("LWAst"))
            LM("LWAst_bis") = If(LM("LWAst_bis") < 15, 15, LM("LWAst_bis"))
            LM("LWAab") = If(LM("LWAab") < 15, 15, LM("LWAab"))
            LM("LWAab_bis") = If(LM("LWAab_bis") < 15, 15, LM("LWAab_bis"))


            ' Called with bis False, so the minimum pressure comes from the upper VK only.
            If LM("AP") < ApMin(LM, False) Then psMin = True : Exit Sub 'presion muy pequeña

            regulacion(LM)
            If LM("rTPmax") < _MotoresService.sacaMotor(miMotor).AjusteMin Then _miRegula = True
            LM("CODIGO") = creaCodigo(LM)
            LM("TEXTO") = sacaTexto(LM)

            RowToObject(LM)

            dtModelos.Rows.Add(LM)

            miConteo += 1
        End Sub

        ''' <summary>
        ''' Returns the overall level for one noise type at the row's AP and VK. An exact pressure
        ''' row is used directly; otherwise the level is computed at the nearest rows below and
        ''' above AP and blended on log10 of pressure. 0 means no bracket was found.
        ''' </summary>
        Private Function calculoLWA(l As DataRow, tipo As String, bis As Boolean) As Integer
            Dim resultado As Integer
            Dim lKLWA As DataRow
            ' The exact match compares PRESION with AP converted to Integer and must find exactly
            ' one row; two or more rows at the same pressure go on to the bracket search.
            lKLWA = buscaK(l, tipo, "just")
            If Not IsNothing(lKLWA) Then
                resultado = lwa(l, lKLWA, bis)
            Else
                Dim lKLWAmin As DataRow
                lKLWAmin = buscaK(l, tipo, "min")
                If IsNothing(lKLWAmin) Then Return 0
                Dim LWAmin As Integer = lwa(l, lKLWAmin, bis)

                Dim lKLWAmax As DataRow
                lKLWAmax = buscaK(l, tipo, "max")
                If IsNothing(lKLWAmax) Then Return 0
                Dim LWAmax As Integer = lwa(l, lKLWAmax, bis)
                ' For AP 300 between table pressures 200 and 400, the call receives log10 values
                ' of about 2.477, 2.301 and 2.602, together with the two levels computed at the
                ' same VK.
                resultado = calGen.interpolar(Math.Log10(l("AP")), Math.Log10(lKLWAmin("PRESION")), Math.Log10(lKLWAmax("PRESION")), LWAmin, LWAmax, 0)
            End If
            Return resultado
        End Function

        ''' <summary>
        ''' Looks up noise coefficient rows for the row's MODELO, NW and noise type. "max" sorts
        ''' ascending over PRESION &gt;= AP, so the first row is the nearest at or above; "min"
        ''' sorts descending over PRESION &lt;= AP, so the first row is the nearest at or below.
        ''' </summary>
        Private Function buscaK(linACT As DataRow, tipo As String, Optional seek As String = "just") As DataRow
            Dim filtro As String
            Dim orden As String
            Select Case seek
                Case "max"
                    filtro = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND PRESION >={3}", linACT("MODELO"), tipo, linACT("NW"), linACT("AP"))
                    orden = "PRESION ASC"
                Case "min"
                    filtro = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND PRESION <={3}", linACT("MODELO"), tipo, linACT("NW"), linACT("AP"))
                    orden = "PRESION DESC"
                Case Else
                    ' Only the exact case converts NW and AP with CInt; the range cases format the
                    ' column values directly.
                    filtro = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND PRESION ={3}", linACT("MODELO"), tipo, CInt(linACT("NW")), CInt(linACT("AP")))
                    orden = ""
            End Select
            Dim tablac As DataTable = ruidos.Tables(1)
            Dim rows As DataRow() = tablac.Select(filtro, orden)

            ' An exact search needs exactly one row, while a range search takes the first of the
            ' sorted rows.
            If (seek = "just" And rows.Length = 1) Or (seek <> "just" And rows.Length > 0) Then
                Return rows(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' A cubic in L = log10(VK), rounded: IN1 + X1·L + X11·L² + X111·L³. With VK 10, L is 1 and
        ''' the result is the rounded sum of the four coefficients; with VK 1 it is IN1 alone.
        ''' </summary>
        Private Function lwa(l As DataRow, k As DataRow, bis As Boolean) As Integer
            Dim VK As Double = If(bis, l("VK_BIS"), l("VK"))
            Return Math.Round(k("IN1") + (k("X1") * Math.Log10(VK)) + (k("X11") * Math.Log10(VK) ^ 2) + (k("X111") * Math.Log10(VK) ^ 3))
        End Function
        ''' <summary>
        ''' Spreads the overall ST level into eight octave bands by adding the per-band offsets kl63
        ''' to kl8000 from the table row. The range path uses the same offsets for its lower-end
        ''' level.
        ''' </summary>
        Private Sub frST(l As DataRow, bis As Boolean)
            Dim fr As DataRow = buscaFR(l("MODELO"), "ST", l("NW"))
            ' Each band is floored at 15: with LWAst 40 and kl63 of -30 the band is 15, not 10.
            l("F63str") = If(l("LWAst") + fr("kl63") < 15, 15, l("LWAst") + fr("kl63"))
            l("F125str") = If(l("LWAst") + fr("kl125") < 15, 15, l("LWAst") + fr("kl125"))
            l("F250str") = If(l("LWAst") + fr("kl250") < 15, 15, l("LWAst") + fr("kl250"))
            l("F500str") = If(l("LWAst") + fr("kl500") < 15, 15, l("LWAst") + fr("kl500"))
            l("F1000str") = If(l("LWAst") + fr("kl1000") < 15, 15, l("LWAst") + fr("kl1000"))
            l("F2000str") = If(l("LWAst") + fr("kl2000") < 15, 15, l("LWAst") + fr("kl2000"))
            l("F4000str") = If(l("LWAst") + fr("kl4000") < 15, 15, l("LWAst") + fr("kl4000"))
            l("F8000str") = If(l("LWAst") + fr("kl8000") < 15, 15, l("LWAst") + fr("kl8000"))
            If bis Then
                l("F63str_bis") = If(l("LWAst_bis") + fr("kl63") < 15, 15, l("LWAst_bis") + fr("kl63"))
                l("F125str_bis") = If(l("LWAst_bis") + fr("kl125") < 15, 15, l("LWAst_bis") + fr("kl125"))
                l("F250str_bis") = If(l("LWAst_bis") + fr("kl250") < 15, 15, l("LWAst_bis") + fr("kl250"))
                l("F500str_bis") = If(l("LWAst_bis") + fr("kl500") < 15, 15, l("LWAst_bis") + fr("kl500"))
                l("F1000str_bis") = If(l("LWAst_bis") + fr("kl1000") < 15, 15, l("LWAst_bis") + fr("kl1000"))
                l("F2000str_bis") = If(l("LWAst_bis") + fr("kl2000") < 15, 15, l("LWAst_bis") + fr("kl2000"))
                l("F4000str_bis") = If(l("LWAst_bis") + fr("kl4000") < 15, 15, l("LWAst_bis") + fr("kl4000"))
                l("F8000str_bis") = If(l("LWAst_bis") + fr("kl8000") < 15, 15, l("LWAst_bis") + fr("kl8000"))
            End If
        End Sub

        ''' <summary>
        ''' The AB version of frST, with the same offsets, floor and bis handling, based on LWAab.
        ''' </summary>
        Private Sub frAB(l As DataRow, bis As Boolean)
            Dim fr As DataRow = buscaFR(l("MODELO"), "AB", l("NW"))
            l("F63ab") = If(l("LWAab") + fr("kl63") < 15, 15, l("LWAab") + fr("kl63"))
            l("F125ab") = If(l("LWAab") + fr("kl125") < 15, 15, l("LWAab") + fr("kl125"))
            l("F250ab") = If(l("LWAab") + fr("kl250") < 15, 15, l("LWAab") + fr("kl250"))
            l("F500ab") = If(l("LWAab") + fr("kl500") < 15, 15, l("LWAab") + fr("kl500"))
            l("F1000ab") = If(l("LWAab") + fr("kl1000") < 15, 15, l("LWAab") + fr("kl1000"))
            l("F2000ab") = If(l("LWAab") + fr("kl2000") < 15, 15, l("LWAab") + fr("kl2000"))
            l("F4000ab") = If(l("LWAab") + fr("kl4000") < 15, 15, l("LWAab") + fr("kl4000"))
            l("F8000ab") = If(l("LWAab") + fr("kl8000") < 15, 15, l("LWAab") + fr("kl8000"))
            If bis Then
                l("F63ab_bis") = If(l("LWAab_bis") + fr("kl63") < 15, 15, l("LWAab_bis") + fr("kl63"))
                l("F125ab_bis") = If(l("LWAab_bis") + fr("kl125") < 15, 15, l("LWAab_bis") + fr("kl125"))
                l("F250ab_bis") = If(l("LWAab_bis") + fr("kl250") < 15, 15, l("LWAab_bis") + fr("kl250"))
                l("F500ab_bis") = If(l("LWAab_bis") + fr("kl500") < 15, 15, l("LWAab_bis") + fr("kl500"))
                l("F1000ab_bis") = If(l("LWAab_bis") + fr("kl1000") < 15, 15, l("LWAab_bis") + fr("kl1000"))
                l("F2000ab_bis") = If(l("LWAab_bis") + fr("kl2000") < 15, 15, l("LWAab_bis") + fr("kl2000"))
                l("F4000ab_bis") = If(l("LWAab_bis") + fr("kl4000") < 15, 15, l("LWAab_bis") + fr("kl4000"))
                l("F8000ab_bis") = If(l("LWAab_bis") + fr("kl8000") < 15, 15, l("LWAab_bis") + fr("kl8000"))
            End If

        End Sub

        ''' <summary>
        ''' Returns the first row for model, noise type and size, with no pressure term, so the band
        ''' offsets do not depend on AP.
        ''' </summary>
        Private Function buscaFR(modelo As String, ruido As String, nw As Integer) As DataRow
            Dim filtro As String = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2}", modelo, ruido, nw)
            Dim tablaF As DataTable = ruidos.Tables(1)
            Dim rows As DataRow() = tablaF.Select(filtro)
            If rows.Length > 0 Then
                Return rows(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Commas in the VK text become points, so the number in the DataTable filter reads the
        ''' same under any culture.
        ''' </summary>
        Private Function ApMin(l As DataRow, Optional bis As Boolean = False) As Integer
            Dim VK As String = If(bis, Replace(l("VK_BIS"), ",", "."), Replace(l("VK"), ",", "."))
            Return brVk(l, VK)
        End Function

        ''' <summary>
        ''' Gives APTMIN for the row's VK: an exact single match if there is one, otherwise a blend
        ''' of the nearest rows at or below and at or above VK.
        ''' </summary>
        Private Function brVk(l As DataRow, VK As String) As Integer
            Dim MODELO As String = l("MODELO")
            Dim NW As String = l("NW")
            Dim row As DataRow = buscaVKps(l, VK, "just")
            If Not IsNothing(row) Then
                Return row("APTMIN")
            End If

            Dim lminAAP As DataRow = buscaVKps(l, VK, "min")
            If IsNothing(lminAAP) Then Return 0

            Dim lmaxAAP As DataRow = buscaVKps(l, VK, "max")
            If IsNothing(lmaxAAP) Then Return 0
            ' The point-decimal text is read with the invariant culture. Returning 0 when there is
            ' no bracketing row means the minimum-pressure check never rejects.
            Return calGen.interpolar(Double.Parse(VK, Globalization.CultureInfo.InvariantCulture), lminAAP("VK"), lmaxAAP("VK"), lminAAP("APTMIN"), lmaxAAP("APTMIN"), 0)

        End Function

        ''' <summary>
        ''' Searches pNominal in the same way as buscaK, but keyed on VK within MODELO and NW
        ''' instead of pressure.
        ''' </summary>
        Private Function buscaVKps(linACT As DataRow, vk As String, Optional seek As String = "just") As DataRow
            Dim filtro As String
            Dim orden As String
            Select Case seek
                Case "max"
                    filtro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK >={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = "VK ASC"
                Case "min"
                    filtro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK <={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = "VK DESC"
                Case Else
                    filtro = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK ={2}", linACT("MODELO"), linACT("NW"), vk)
                    orden = ""
            End Select
            Dim tablac As DataTable = pNominal.Tables(1)
            Dim rows As DataRow() = tablac.Select(filtro, orden)

            If (seek = "just" And rows.Length = 1) Or (seek <> "just" And rows.Length > 0) Then
                Return rows(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns a two-element array: the mode-0 conversion of the smallest matching AREA at
        ''' VsMin and of the largest at VsMax. With no matching rows, Compute yields DBNull, the
        ''' conversion to Double throws, and the method returns Nothing.
        ''' </summary>
        Public Function SacaVzuVLV(Modelo As String,
                                   VsMin As Double, VsMax As Double,
                                   d As Integer,
                                   Optional cd As String = "") As Integer() Implements IVLV.SacaVzuVLV
            Try
                Dim vzu(1) As Integer
                ' Makes the operator inclusive: "<" becomes "<=", ">" becomes ">=", an empty
                ' string becomes "=", and "=" stays as it is. With d 250 and cd ">", the filter
                ' adds " AND NW >=250"; d 0 drops the NW term.
                If cd <> "=" Then cd &= "="
                Dim filtroNW As String = If(d <> 0, String.Format(" AND NW {0}{1}", cd, d), "")
                Dim filtro As String = String.Format("MODELO ='{0}' {1}", Modelo, filtroNW)

                Dim minArea As Double = reguladores.Tables(1).Compute("min(AREA)", filtro)
                Dim maxArea As Double = reguladores.Tables(1).Compute("max(AREA)", filtro)

                vzu(0) = calGen.VVarea(minArea * 1000000, VsMin, 0)
                vzu(1) = calGen.VVarea(maxArea * 1000000, VsMax, 0)

                Return vzu
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' A zero VZU_bis marks the single-point path, whose range runs from VZU up to VZUmax; the
        ''' range path runs from VZU_bis to VZU. Both ends are expressed as percentages of VZUmax.
        ''' </summary>
        Public Sub regulacion(l As DataRow) Implements IVLV.regulacion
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
        ''' The percentage is rounded to a whole number with Math.Round's default to-even rule: 300
        ''' of 1200 gives 25, and 125 of 1000 gives 12.5, which becomes 12.
        ''' </summary>
        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
            Return Math.Round(Vzu * 100 / Qnenn, 0)
        End Function

        ''' <summary>
        ''' The two flow values are zero-padded to four characters, so 85 and 340 appear as 0085 and
        ''' 0340; a value with more than four digits is kept whole.
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVLV.creaCodigo
            Dim cod As String
            cod = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("MODELO"), l("NW"), l("MATERIAL"), l("MOTOR"), l("MODO"), l("rVZUmin").ToString.Trim.PadLeft(4, "0"c), l("rVZUmax").ToString.Trim.PadLeft(4, "0"c), l("CONEXION"))
            Return cod
        End Function

        ''' <summary>
        ''' Joins seven localized parts with " | " and no trailing separator; the motor part comes
        ''' from the motor service, not from the text table.
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IVLV.sacaTexto
            Dim itm As String = ""
            itm &= String.Format("{0}{1}", busTexto("VLV", l("MODELO")), " | ")
            ' The NW and REGULACION templates must each match exactly one text row, since Replace
            ' is called directly on the lookup result; "[V]" becomes, for example, "85 - 340".
            itm &= String.Format("{0}{1}", busTexto("NW", "--").Replace("[NW]", l("NW")), " | ")
            itm &= String.Format("{0}{1}", busTexto("MATERIAL", l("MATERIAL")), " | ")
            itm &= String.Format("{0}{1}", _MotoresService.sacaMotor(l("MOTOR")).Texto, " | ")
            itm &= String.Format("{0}{1}", busTexto("MODO", l("MODO")), " | ")
            itm &= String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l("rVZUmin"), l("rVZUmax"))), " | ")
            itm &= String.Format("{0}", busTexto("CONEXION", l("CONEXION")))
            Return itm

        End Function

        ''' <summary>
        ''' Returns the text only when exactly one row matches var and opc; no match or duplicates
        ''' give Nothing.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "--") As String
            Dim filtroT As String = String.Format("var ='{0}' AND opc='{1}'", var, opc)
            Dim aT As DataRow() = _textos.Select(filtroT)
            If aT.Length = 1 Then Return aT(0)("texto")
            Return Nothing
        End Function


        ''' <summary>
        ''' Copies every result column into a new objVLV and appends it to _listVLV. Any conversion
        ''' failure is rethrown, so the caller never adds the row.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim o As New objVLV
                o.MODELO = l("MODELO")
                ' NW is the only column guarded against DBNull; every other column relies on the
                ' defaults that nuevalinea sets.
                o.NW = If(IsDBNull(l("NW")), 0, l("NW"))
                o.AREA = l("AREA")
                o.VZU = l("VZU")
                o.VZU_bis = l("VZU_bis")
                o.AP = l("AP")
                o.VK = l("VK")
                o.VK_bis = l("VK_bis")
                o.VZUmin = l("VZUmin")
                o.VZUmax = l("VZUmax")
                o.F63str = l("F63str")
                o.F125str = l("F125str")
                o.F250str = l("F250str")
                o.F500str = l("F500str")
                o.F1000str = l("F1000str")
                o.F2000str = l("F2000str")
                o.F4000str = l("F4000str")
                o.F8000str = l("F8000str")
                o.LWAst = l("LWAst")
                o.F63str_bis = l("F63str_bis")
                o.F125str_bis = l("F125str_bis")
                o.F250str_bis = l("F250str_bis")
                o.F500str_bis = l("F500str_bis")
                o.F1000str_bis = l("F1000str_bis")
                o.F2000str_bis = l("F2000str_bis")
                o.F4000str_bis = l("F4000str_bis")
                o.F8000str_bis = l("F8000str_bis")
                o.LWAst_bis = l("LWAst_bis")
                o.F63ab = l("F63ab")
                o.F125ab = l("F125ab")
                o.F250ab = l("F250ab")
                o.F500ab = l("F500ab")
                o.F1000ab = l("F1000ab")
                o.F2000ab = l("F2000ab")
                o.F4000ab = l("F4000ab")
                o.F8000ab = l("F8000ab")
                o.LWAab = l("LWAab")
                o.F63ab_bis = l("F63ab_bis")
                o.F125ab_bis = l("F125ab_bis")
                o.F250ab_bis = l("F250ab_bis")
                o.F500ab_bis = l("F500ab_bis")
                o.F1000ab_bis = l("F1000ab_bis")
                o.F2000ab_bis = l("F2000ab_bis")
                o.F4000ab_bis = l("F4000ab_bis")
                o.F8000ab_bis = l("F8000ab_bis")
                o.LWAab_bis = l("LWAab_bis")
                o.LPst = l("LPst")
                o.LPab = l("LPab")
                o.LPst_bis = l("LPst_bis")
                o.LPab_bis = l("LPab_bis")
                o.CODIGO = l("CODIGO")
                o.TEXTO = l("TEXTO")
                o.PRECIO = l("PRECIO")
                o.PG = l("PG")
                o.DLLVERSION = l("DLLVERSION")
                o.AIRE = l("AIRE")
                o.CONEXION = l("CONEXION")
                o.MODO = l("MODO")
                o.MATERIAL = l("MATERIAL")
                o.MOTOR = l("MOTOR")
                o.MOTORTEXTO = l("MOTORTEXTO")
                o.MOTORAJUSTEMINIMO = l("MOTORAJUSTEMINIMO")
                o.rVZUnom = l("rVZUnom")
                o.rVZUmin = l("rVZUmin")
                o.rVZUmax = l("rVZUmax")
                o.rTPmin = l("rTPmin")
                o.rTPmax = l("rTPmax")
                _listVLV.Add(o)
            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Builds a row with the dtModelos layout from an objVLV but does not add it, so the caller
        ''' decides whether it joins the table.
        ''' </summary>
        Public Function ObjectToRow(o As objVLV) As DataRow Implements IVLV.ObjectToRow
            Dim dr As DataRow = dtModelos.NewRow

            dr("MODELO") = o.MODELO
            ' DataTable column lookup falls back to a case-insensitive match, so "Aire" resolves
            ' to the AIRE column.
            dr("Aire") = o.AIRE
            dr("NW") = o.NW
            dr("AREA") = o.AREA
            dr("VZU") = o.VZU
            dr("VZU_bis") = o.VZU_bis
            dr("VK") = o.VK
            dr("VK_bis") = o.VK_bis
            dr("AP") = o.AP
            dr("VZUmin") = o.VZUmin
            dr("VZUmax") = o.VZUmax
            dr("F63str") = o.F63str
            dr("F125str") = o.F125str
            dr("F250str") = o.F250str
            dr("F500str") = o.F500str
            dr("F1000str") = o.F1000str
            dr("F2000str") = o.F2000str
            dr("F4000str") = o.F4000str
            dr("F8000str") = o.F8000str
            dr("LWAst") = o.LWAst
            dr("F63str_bis") = o.F63str_bis
            dr("F125str_bis") = o.F125str_bis
            dr("F250str_bis") = o.F250str_bis
            dr("F500str_bis") = o.F500str_bis
            dr("F1000str_bis") = o.F1000str_bis
            dr("F2000str_bis") = o.F2000str_bis
            dr("F4000str_bis") = o.F4000str_bis
            dr("F8000str_bis") = o.F8000str_bis
            dr("LWAst_bis") = o.LWAst_bis
            dr("F63ab") = o.F63ab
            dr("F125ab") = o.F125ab
            dr("F250ab") = o.F250ab
            dr("F500ab") = o.F500ab
            dr("F1000ab") = o.F1000ab
            dr("F2000ab") = o.F2000ab
            dr("F4000ab") = o.F4000ab
            dr("F8000ab") = o.F8000ab
            dr("LWAab") = o.LWAab
            dr("F63ab_bis") = o.F63ab_bis
            dr("F125ab_bis") = o.F125ab_bis
            dr("F250ab_bis") = o.F250ab_bis
            dr("F500ab_bis") = o.F500ab_bis
            dr("F1000ab_bis") = o.F1000ab_bis
            dr("F2000ab_bis") = o.F2000ab_bis
            dr("F4000ab_bis") = o.F4000ab_bis
            dr("F8000ab_bis") = o.F8000ab_bis
            dr("LWAab_bis") = o.LWAab_bis
            dr("LPst") = o.LPst
            dr("LPst_bis") = o.LPst_bis
            dr("LPab") = o.LPab
            dr("LPab_bis") = o.LPab_bis
            dr("CODIGO") = o.CODIGO
            dr("TEXTO") = o.TEXTO
            dr("MODO") = o.MODO
            dr("CONEXION") = o.CONEXION
            dr("MATERIAL") = o.MATERIAL
            dr("MOTOR") = o.MOTOR
            dr("MOTORTEXTO") = o.MOTORTEXTO
            dr("MOTORAJUSTEMINIMO") = o.MOTORAJUSTEMINIMO
            dr("PRECIO") = o.PRECIO
            dr("PG") = o.PG
            dr("rVZUnom") = o.rVZUnom
            dr("rVZUmin") = o.rVZUmin
            dr("rVZUmax") = o.rVZUmax
            dr("rTPmin") = o.rTPmin
            dr("rTPmax") = o.rTPmax
            dr("DLLVERSION") = o.DLLVERSION

            Return dr
        End Function

        ''' <summary>
        ''' Defines the result layout once. The _bis columns are always present, and on the
        ''' single-point path they keep their defaults of 0.
        ''' </summary>
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("AIRE", GetType(String))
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
                .Columns.Add("MATERIAL", GetType(String))
                .Columns.Add("MOTOR", GetType(String))
                .Columns.Add("MOTORTEXTO", GetType(String))
                ' Stored as a String column, so the motor's AjusteMin is kept in text form in rows
                ' and objects.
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
        ''' Creates a detached row with every column set, taking the shared inputs (air, mode,
        ''' connection, material, motor) from the current property values. Those inputs must
        ''' therefore be set before llenaModelos runs.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim newR As DataRow = dtModelos.NewRow
            newR("MODELO") = ""
            newR("Aire") = miAire
            newR("NW") = 0
            newR("AREA") = 0
            newR("VZU") = 0
            newR("VZU_bis") = 0
            newR("VK") = 0
            newR("VK_bis") = 0
            newR("AP") = 0

            newR("VZUmin") = 0
            newR("VZUmax") = 0
            newR("F63str") = 0
            newR("F125str") = 0
            newR("F250str") = 0
            newR("F500str") = 0
            newR("F1000str") = 0
            newR("F2000str") = 0
            newR("F4000str") = 0
            newR("F8000str") = 0
            newR("LWAst") = 0
            newR("F63str_bis") = 0
            newR("F125str_bis") = 0
            newR("F250str_bis") = 0
            newR("F500str_bis") = 0
            newR("F1000str_bis") = 0
            newR("F2000str_bis") = 0
            newR("F4000str_bis") = 0
            newR("F8000str_bis") = 0
            newR("LWAst_bis") = 0
            newR("F63ab") = 0
            newR("F125ab") = 0
            newR("F250ab") = 0
            newR("F500ab") = 0
            newR("F1000ab") = 0
            newR("F2000ab") = 0
            newR("F4000ab") = 0
            newR("F8000ab") = 0
            newR("LWAab") = 0
            newR("F63ab_bis") = 0
            newR("F125ab_bis") = 0
            newR("F250ab_bis") = 0
            newR("F500ab_bis") = 0
            newR("F1000ab_bis") = 0
            newR("F2000ab_bis") = 0
            newR("F4000ab_bis") = 0
            newR("F8000ab_bis") = 0
            newR("LWAab_bis") = 0
            newR("LPst") = 0
            newR("LPst_bis") = 0
            newR("LPab") = 0
            newR("LPab_bis") = 0
            newR("CODIGO") = ""
            newR("TEXTO") = ""
            newR("MODO") = miModo
            newR("CONEXION") = miConexion
            newR("MATERIAL") = miMaterial
            newR("MOTOR") = miMotor
            newR("MOTORTEXTO") = miMotorTexto
            ' The motor is looked up once per row, so a motor code that is changed between calls
            ' affects only rows built afterwards.
            newR("MOTORAJUSTEMINIMO") = _MotoresService.sacaMotor(miMotor).AjusteMin
            newR("PRECIO") = 0
            newR("PG") = ""
            newR("rVZUnom") = 0
            newR("rVZUmin") = 0
            newR("rVZUmax") = 0
            newR("rTPmin") = 0
            newR("rTPmax") = 0
            ' Each row records the version of the assembly that holds this class.
            newR("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            Return newR

        End Function


    End Class

End Namespace
