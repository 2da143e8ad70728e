' Selects which sizes of a VPEX model fit the requested operating point and, for each, works out
' VZU limits, band and LWA values, LP values, a regulation range, an order code and a description
' text. The constructor caches the model, ruido, APTMIN and text tables from clsDatosVPEX. Callers
' set their inputs through the write-only properties, call Iniciame to filter the model's sizes
' into dtPatron, and then call llenaModelos. Each size becomes a detached row that is dropped at
' the first failed check (VZU limits, missing noise data, LWA caps, minimum AP); otherwise it is
' completed and added to both dtModelos and _listVPEX. Noise values come either from exact rows or
' from interpolation over log APT and log VK, and results are read through getModelos, GetVPEX,
' Contador and PresionMinima.
Imports ZenvaLio.Reguladores.kLP.Services
Imports System.Globalization
Namespace Reguladores
    'clase VPEX
    Public Class ClsVPEX
        Implements IVPEX

        ''' <summary>
        ''' Shared calculation helper; its VVarea, interpolar, xOper and fija routines are used for
        ''' the derived values below.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Data source, read only in the constructor and in the Idioma setter; everything else
        ''' works on the cached tables below.
        ''' </summary>
        Protected SLdata As New datos.clsDatosVPEX
        ''' <summary>
        ''' Supplies the kLPst correction subtracted from LWAst to get LPst; it is created in the
        ''' constructor.
        ''' </summary>
        Protected _klp As IkLPService

        ''' <summary>
        ''' Candidate sizes (MODELO, NW, AREA) for the current model and NW filter; Iniciame refills
        ''' it and llenaModelos walks it.
        ''' </summary>
        Dim dtPatron As DataTable
        ''' <summary>
        ''' Result table holding one row per size that passed every check, kept in step with
        ''' _listVPEX and miConteo.
        ''' </summary>
        Dim dtModelos As DataTable
        Dim _textos As DataTable = New DataTable
        ''' <summary>
        ''' Table index 1 of each dataset is the one queried: sizes with AREA in reguladores, band
        ''' and LWA values by MODELO, RUIDO, NW, VK and APT in ruido, and APTMIN by MODELO, NW and
        ''' VK in pNominal.
        ''' </summary>
        Dim reguladores As DataSet = New DataSet
        Dim ruido As DataSet = New DataSet
        Dim pNominal As DataSet = New DataSet


        ''' <summary>
        ''' Rows added since the last Iniciame; it only grows when a row reaches both dtModelos and
        ''' _listVPEX.
        ''' </summary>
        Dim miConteo As Integer
        Dim miTotal As Integer
        Dim miMensaje As String
        Dim _miRegula As Boolean = True
        Dim miModelo As String
        Dim miMotor As String = ""
        Dim miMotorTexto As String = ""
        Dim miModo As String
        Dim miConexion As String
        Dim miCompuerta As String
        ''' <summary>
        ''' miNW = 0 turns off the NW filter in llenaPatron; otherwise miNWX chooses the comparison
        ''' operator through calGen.xOper.
        ''' </summary>
        Dim miNW As Integer
        Dim miNWX As Integer
        ''' <summary>
        ''' A nonzero VZU or VS is used as given and the other value is derived from AREA. If either
        ''' bis value is nonzero, llenaModelos switches to UnaVPEXbis and the bis values mark the
        ''' lower end of a range.
        ''' </summary>
        Dim miVzu As Integer
        Dim miVzuBis As Integer
        Dim miVs As Double
        Dim miVsBis As Double
        ''' <summary>
        ''' Copied into every candidate's AP column. That column is Integer, so a fractional value
        ''' is converted to a whole number there.
        ''' </summary>
        Dim miAP As Double
        ''' <summary>
        ''' Upper caps for LWAab and LWAst. With the default 0, any candidate with a positive level
        ''' is rejected, so both must be set before llenaModelos.
        ''' </summary>
        Dim miLwaAB As Double
        Dim miLwaST As Double
        ''' <summary>
        ''' Lower and upper values passed to VVarea to give each size's VZUmin and VZUmax.
        ''' </summary>
        Dim limVs() As Integer = {2, 12}
        ''' <summary>
        ''' Result objects, one per row in dtModelos and in the same order.
        ''' </summary>
        Private _listVPEX As List(Of objVPEX)

        'lengua de textos
        Protected lengList As List(Of String) = {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"}.ToList
        ''' <summary>
        ''' Defaults to DE, the first list entry, until Idioma is set.
        ''' </summary>
        Dim _lengua As String = lengList.First
        'ajuste LP para Pmin
        Protected psMin As Boolean = False

        ''' <summary>
        ''' Loads all lookup data once; later calls only filter these cached tables. creaPatron and
        ''' creaModelos must run here, because Iniciame and Nuevalinea rely on the columns they
        ''' define.
        ''' </summary>
        Sub New()
            _klp = New kLPService
            _listVPEX = New List(Of objVPEX)()
            dtModelos = New DataTable
            dtPatron = New DataTable
            reguladores = SLdata.sacaModelos
            ruido = SLdata.sacaRuido
            pNominal = SLdata.sacaAPTmin
            ' Falls back to the EN texts when the chosen language has none.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            creaPatron()
            creaModelos()
        End Sub
        '---------------------------------------------------------------------------------------------------------
        '
        '                                   propiedades READ WRITE
        '
        '---------------------------------------------------------------------------------------------------------
        Public WriteOnly Property Idioma As String Implements IVPEX.Idioma
            Set(value As String)
                ' An unknown code falls back to the first entry, DE. The text table is reloaded at
                ' once, so Idioma must be set before llenaModelos for sacaTexto to use it.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property
        ''' <summary>
        ''' Lets a caller tell why sizes vanished: true means at least one candidate was dropped at
        ''' the minimum AP test after passing every earlier check.
        ''' </summary>
        Public ReadOnly Property PresionMinima As Boolean Implements IVPEX.PresionMinima
            Get
                Return psMin
            End Get
        End Property
        Public ReadOnly Property Mensaje() As String Implements IVPEX.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador() As Integer Implements IVPEX.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total() As Integer Implements IVPEX.Total
            Get
                Return miTotal
            End Get
        End Property

        ''' <summary>
        ''' Read by llenaPatron, so it must be set before Iniciame; the other inputs are read later,
        ''' by llenaModelos and Nuevalinea.
        ''' </summary>
        Public WriteOnly Property Modelo() As String Implements IVPEX.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        Public WriteOnly Property Motor() As String Implements IVPEX.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property
        Public WriteOnly Property MotorTexto() As String Implements IVPEX.MotorTexto
            Set(value As String)
                miMotorTexto = value
            End Set
        End Property
        Public WriteOnly Property Modo() As String Implements IVPEX.Modo
            Set(value As String)
                miModo = value
            End Set
        End Property
        Public WriteOnly Property Conexion() As String Implements IVPEX.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property
        Public WriteOnly Property Compuerta() As String Implements IVPEX.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property

        Public WriteOnly Property NWX() As Integer Implements IVPEX.NWX
            Set(value As Integer)
                miNWX = value
            End Set
        End Property
        Public WriteOnly Property NW() As Integer Implements IVPEX.NW
            Set(value As Integer)
                miNW = value
            End Set
        End Property
        Public WriteOnly Property VZU() As Integer Implements IVPEX.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        Public WriteOnly Property VZUbis() As Integer Implements IVPEX.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property
        Public WriteOnly Property VS() As Double Implements IVPEX.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property VSbis() As Double Implements IVPEX.VSbis
            Set(value As Double)
                miVsBis = value
            End Set
        End Property

        ''' <summary>
        ''' Replaces limVs. The array needs at least two entries: index 0 gives VZUmin and index 1
        ''' gives VZUmax.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IVPEX.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property
        Public WriteOnly Property AP() As Double Implements IVPEX.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property
        Public WriteOnly Property LwaAB() As Double Implements IVPEX.LwaAB
            Set(value As Double)
                miLwaAB = value
            End Set
        End Property
        Public WriteOnly Property LwaST() As Double Implements IVPEX.LwaST
            Set(value As Double)
                miLwaST = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the live table rather than a copy, so a later Iniciame clears the rows the
        ''' caller is holding.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVPEX.getModelos
            Return dtModelos
        End Function
        ''' <summary>
        ''' The same list instance is kept across runs; Iniciame clears it in place.
        ''' </summary>
        Public ReadOnly Property GetVPEX() As List(Of objVPEX) Implements IVPEX.GetVPEX
            Get
                Return _listVPEX
            End Get
        End Property
        ''' <summary>
        ''' Fills dtPatron afresh with the matching rows and clears dtModelos, _listVPEX,
        ''' miConteo and psMin.
        ''' </summary>
        Public Sub Iniciame() Implements IVPEX.Iniciame
            ' Only rows are cleared, so the columns built by creaPatron and creaModelos stay.
            ' Without this, llenaPatron would append to the previous sizes.
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVPEX.Clear()
            psMin = False
            ' Reads miModelo, miNW and miNWX as they stand at this moment.
            llenaPatron()
            miConteo = 0
        End Sub

#Region "creaciones de DATATABLE"
        ''' <summary>
        ''' These names must match columns in reguladores.Tables(1), because ImportRow copies values
        ''' by column name.
        ''' </summary>
        Private Sub creaPatron()
            Dim _dtPatron As DataTable = dtPatron
            _dtPatron.TableName = "PATRON"
            _dtPatron.Columns.Add("MODELO", GetType(String))
            _dtPatron.Columns.Add("NW", GetType(Integer))
            _dtPatron.Columns.Add("AREA", GetType(Double))
            _dtPatron.AcceptChanges()
        End Sub
        Private Sub llenaPatron()
            ' Example: miModelo X with miNW 0 gives MODELO = 'X'. With miNW 400, the operator from
            ' xOper(miNWX, False) and 400 are appended as an NW condition.
            Dim _whare As String = String.Format("MODELO = '{0}'", miModelo)
            If miNW <> 0 Then
                _whare += String.Format(" AND NW {0} {1}", calGen.xOper(miNWX, False), miNW)
            End If
            Dim filas As DataRow() = reguladores.Tables(1).Select(_whare)
            For Each _ln As DataRow In filas
                dtPatron.ImportRow(_ln)
            Next
        End Sub
#End Region
#Region "calculo de modelo de VPEX"

        ''' <summary>
        ''' Assumes Iniciame has run. Each dtPatron size is tried once, in table order, and only the
        ''' survivors are added.
        ''' </summary>
        Public Sub llenaModelos() Implements IVPEX.llenaModelos
            For Each lPat As DataRow In dtPatron.Rows
                'primero cogemos Vs y VzuBis
                If (miVzuBis <> 0 Or miVsBis <> 0) Then
                    ' The argument order sends the bis values to the lower end (MinVzu, MinVs) and
                    ' the plain values to the upper end (MaxVzu, MaxVs).
                    UnaVPEXbis(lPat, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    UnaVPEX(lPat, miVzu, miVs)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Builds one candidate for a single operating point. It checks, in order, the VZU limits,
        ''' the ST lookup and cap, the AB lookup and cap, and the minimum AP. Each failure leaves
        ''' through Exit Sub, which discards the unattached row.
        ''' </summary>
        Private Sub UnaVPEX(ByVal lPat As DataRow, esteVzu As Integer, esteVs As Double)
            'cogemos una nueva línea
            Dim lNew As DataRow
            ' NewRow gives a detached row with the table's schema, so dropping it on a failed
            ' check leaves dtModelos untouched.
            lNew = Nuevalinea(dtModelos)
            lNew.Item("MODELO") = lPat.Item("MODELO")
            lNew.Item("NW") = lPat.Item("NW")
            lNew.Item("AREA") = lPat.Item("AREA")
            lNew.Item("AP") = miAP
            ' Whichever of VZU and Vs was given drives the other. With esteVzu 0, VZU comes from
            ' AREA and Vs (mode 0); with esteVs 0, VK comes from AREA and VZU (mode 1). When both
            ' are nonzero, both are stored as given. AREA is multiplied by 1,000,000 before each
            ' call.
            lNew.Item("VZU") = If(esteVzu = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, esteVs, 0), esteVzu)
            lNew.Item("VK") = If(esteVs = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, esteVzu, 1), esteVs)
            ' VZUmin and VZUmax are the VZU values that limVs(0) and limVs(1) give at this AREA;
            ' with the default {2, 12}, they are the VZU for Vs 2 and Vs 12.
            lNew.Item("VZUmin") = calGen.VVarea(lNew.Item("AREA") * 1000000, limVs(0), 0)
            lNew.Item("VZUmax") = calGen.VVarea(lNew.Item("AREA") * 1000000, limVs(1), 0)
            ' AREA is rounded only after the conversions above, so those use the unrounded value;
            ' for example 0.12345 is stored as 0.123.
            lNew.Item("AREA") = Math.Round(CDbl(lPat.Item("AREA")), 3)

            'miramos si dentro de límites
            If (lNew.Item("VZU") < lNew.Item("VZUmin") Or lNew.Item("VZU") > lNew.Item("VZUmax")) Then Exit Sub
            ' A size without noise data at this VK and AP (calculoLWA gives Nothing) is left out.
            Dim lwST As DataRow = calculoLWA(lNew, "ST", False)
            If (Not lwST Is Nothing) Then
                lNew.Item("F63str") = lwST.Item("f63")
                lNew.Item("F125str") = lwST.Item("f125")
                lNew.Item("F250str") = lwST.Item("f250")
                lNew.Item("F500str") = lwST.Item("f500")
                lNew.Item("F1000str") = lwST.Item("f1000")
                lNew.Item("F2000str") = lwST.Item("f2000")
                lNew.Item("F4000str") = lwST.Item("f4000")
                lNew.Item("F8000str") = lwST.Item("f8000")
                lNew.Item("LWAst") = lwST.Item("LWA")
                lNew.Item("LWAab") = 0
                ' The ST cap is checked before the AB lookup, so a size over the cap costs no
                ' further searches.
                If lNew.Item("LWAst") > miLwaST Then
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

            ' AB is looked up only once ST has passed; a missing AB row drops the size in the same
            ' way as a missing ST row.
            Dim lwAB As DataRow = calculoLWA(lNew, "AB", False)
            If (Not lwAB Is Nothing) Then
                lNew.Item("F63ab") = lwAB.Item("f63")
                lNew.Item("F125ab") = lwAB.Item("f125")
                lNew.Item("F250ab") = lwAB.Item("f250")
                lNew.Item("F500ab") = lwAB.Item("f500")
                lNew.Item("F1000ab") = lwAB.Item("f1000")
                lNew.Item("F2000ab") = lwAB.Item("f2000")
                lNew.Item("F4000ab") = lwAB.Item("f4000")
                lNew.Item("F8000ab") = lwAB.Item("f8000")
                lNew.Item("LWAab") = lwAB.Item("LWA")
                If lNew.Item("LWAab") > miLwaAB Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            ' kLPst receives NW and VK rounded to a whole number by CInt. The LWA values used here
            ' have not yet been floored at 15.
            lNew.Item("LPst") = lNew.Item("LWAst") - _klp.kLPst(lNew.Item("NW"), CInt(lNew.Item("VK")))
            ' The AB side uses a fixed correction of 8: LWAab 40 gives LPab 32.
            lNew.Item("LPab") = lNew.Item("LWAab") - 8

            ' Floor of 15: for example, LWAab 20 minus 8 gives 12, which is stored as 15.
            lNew.Item("LPst") = If(lNew.Item("LPst") < 15, 15, lNew.Item("LPst"))
            lNew.Item("LPab") = If(lNew.Item("LPab") < 15, 15, lNew.Item("LPab"))

            'modificamos los STRING para sonidos mayores a 15
            calGen.fijaSTR(lNew, 15)
            ' LWAst is floored only after LPst was taken from the unfloored value, so the two
            ' floors are independent.
            lNew.Item("LWAst") = If(lNew.Item("LWAst") < 15, 15, lNew.Item("LWAst"))

            calGen.fijaAB(lNew, 15)
            lNew.Item("LWAab") = If(lNew.Item("LWAab") < 15, 15, lNew.Item("LWAab"))

            ' ApMin returns 0 when no APTMIN rows bracket VK, so such rows always pass this check.
            ' psMin is set when any candidate fails, and only Iniciame resets it.
            If lNew.Item("AP") >= ApMin(lNew) Then
                ' regulacion must run before creaCodigo and sacaTexto, because both read rVZUmin
                ' and rVZUmax.
                regulacion(lNew)
                lNew.Item("CODIGO") = creaCodigo(lNew)
                lNew.Item("TEXTO") = sacaTexto(lNew)
                ' RowToObject swallows its own errors. If it fails, the row is not added to
                ' dtModelos either, so the table and list keep the same length.
                Dim nObjetos As Integer = _listVPEX.Count
                Call RowToObject(lNew)
                If _listVPEX.Count > nObjetos Then
                    dtModelos.Rows.Add(lNew)
                    ' Because the count rises only together with the table, Contador equals the
                    ' row count of dtModelos.
                    miConteo += 1
                End If
            Else
                psMin = True
            End If
        End Sub
        ''' <summary>
        ''' Range variant: it stores the lower end of a VZU range in the _bis columns and the upper
        ''' end in the plain ones. A size is kept only if both ends pass the LWA and noise-data
        ''' checks.
        ''' </summary>
        Private Sub UnaVPEXbis(ByVal lPat As DataRow, MinVzu As Integer, MaxVzu As Integer, MinVs As Double, MaxVs As Double)
            'cogemos una nueva línea
            Dim lNew As DataRow
            lNew = Nuevalinea(dtModelos)
            lNew.Item("MODELO") = lPat.Item("MODELO")
            lNew.Item("NW") = lPat.Item("NW")
            lNew.Item("AREA") = lPat.Item("AREA")
            lNew.Item("AP") = miAP
            ' Each end is derived as in UnaVPEX: a zero VZU is computed from AREA and that end's
            ' Vs, and a zero Vs is computed from that end's VZU.
            lNew.Item("VZU_bis") = If(MinVzu = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, MinVs, 0), MinVzu)
            lNew.Item("VZU") = If(MaxVzu = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, MaxVs, 0), MaxVzu)
            lNew.Item("VK_bis") = If(MinVs = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, MinVzu, 1), MinVs)
            lNew.Item("VK") = If(MaxVs = 0, calGen.VVarea(lNew.Item("AREA") * 1000000, MaxVzu, 1), MaxVs)
            lNew.Item("VZUmin") = calGen.VVarea(lNew.Item("AREA") * 1000000, limVs(0), 0)
            lNew.Item("VZUmax") = calGen.VVarea(lNew.Item("AREA") * 1000000, limVs(1), 0)
            ' AREA is rounded after the conversions. The limit test that follows compares only the
            ' lower end VZU_bis with VZUmin, and only the upper end VZU with VZUmax.
            lNew.Item("AREA") = Math.Round(CDbl(lPat.Item("AREA")), 3)


            'miramos si dentro de límites
            If (lNew.Item("VZU_bis") < lNew.Item("VZUmin") Or lNew.Item("VZU") > lNew.Item("VZUmax")) Then Exit Sub
            ' Unlike UnaVPEX, all four lookups run before any result is checked; the _bis lookups
            ' use VK_bis.
            Dim lwST As DataRow = calculoLWA(lNew, "ST", False)
            Dim lwAB As DataRow = calculoLWA(lNew, "AB", False)
            Dim lwST_bis As DataRow = calculoLWA(lNew, "ST", True)
            Dim lwAB_bis As DataRow = calculoLWA(lNew, "AB", True)

            ' Both ends need data. If any lookup failed, the size is left out.
            If (Not lwST Is Nothing AndAlso Not lwST_bis Is Nothing) Then
                lNew.Item("F63str") = lwST.Item("f63")
                lNew.Item("F125str") = lwST.Item("f125")
                lNew.Item("F250str") = lwST.Item("f250")
                lNew.Item("F500str") = lwST.Item("f500")
                lNew.Item("F1000str") = lwST.Item("f1000")
                lNew.Item("F2000str") = lwST.Item("f2000")
                lNew.Item("F4000str") = lwST.Item("f4000")
                lNew.Item("F8000str") = lwST.Item("f8000")
                lNew.Item("LWAst") = lwST.Item("LWA")
                lNew.Item("LWAab") = 0

                lNew.Item("F63str_bis") = lwST_bis.Item("f63")
                lNew.Item("F125str_bis") = lwST_bis.Item("f125")
                lNew.Item("F250str_bis") = lwST_bis.Item("f250")
                lNew.Item("F500str_bis") = lwST_bis.Item("f500")
                lNew.Item("F1000str_bis") = lwST_bis.Item("f1000")
                lNew.Item("F2000str_bis") = lwST_bis.Item("f2000")
                lNew.Item("F4000str_bis") = lwST_bis.Item("f4000")
                lNew.Item("F8000str_bis") = lwST_bis.Item("f8000")
                lNew.Item("LWAst_bis") = lwST_bis.Item("LWA")
                lNew.Item("LWAab_bis") = 0
                ' Either end above miLwaST rejects the size.
                If lNew.Item("LWAst") > miLwaST Or lNew.Item("LWAst_bis") > miLwaST Then
                    Exit Sub
                End If

            Else
                Exit Sub
            End If

            ' AB also needs data at both ends; ST has already passed at this point.
            If (Not lwAB Is Nothing AndAlso Not lwAB_bis Is Nothing) Then
                lNew.Item("F63ab") = lwAB.Item("f63")
                lNew.Item("F125ab") = lwAB.Item("f125")
                lNew.Item("F250ab") = lwAB.Item("f250")
                lNew.Item("F500ab") = lwAB.Item("f500")
                lNew.Item("F1000ab") = lwAB.Item("f1000")
                lNew.Item("F2000ab") = lwAB.Item("f2000")
                lNew.Item("F4000ab") = lwAB.Item("f4000")
                lNew.Item("F8000ab") = lwAB.Item("f8000")
                lNew.Item("LWAab") = lwAB.Item("LWA")

                lNew.Item("F63ab_bis") = lwAB_bis.Item("f63")
                lNew.Item("F125ab_bis") = lwAB_bis.Item("f125")
                lNew.Item("F250ab_bis") = lwAB_bis.Item("f250")
                lNew.Item("F500ab_bis") = lwAB_bis.Item("f500")
                lNew.Item("F1000ab_bis") = lwAB_bis.Item("f1000")
                lNew.Item("F2000ab_bis") = lwAB_bis.Item("f2000")
                lNew.Item("F4000ab_bis") = lwAB_bis.Item("f4000")
                lNew.Item("F8000ab_bis") = lwAB_bis.Item("f8000")
                lNew.Item("LWAab_bis") = lwAB_bis.Item("LWA")

                ' Either end above miLwaAB rejects the size.
                If lNew.Item("LWAab") > miLwaAB Or lNew.Item("LWAab_bis") > miLwaAB Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            lNew.Item("LPst") = lNew.Item("LWAst") - _klp.kLPst(lNew.Item("NW"), CInt(lNew.Item("VK")))
            lNew.Item("LPab") = lNew.Item("LWAab") - 8


            ' Each end gets its own kLPst correction, taken from that end's VK.
            lNew.Item("LPst_bis") = lNew.Item("LWAst_bis") - _klp.kLPst(lNew.Item("NW"), CInt(lNew.Item("VK_bis")))
            lNew.Item("LPab_bis") = lNew.Item("LWAab_bis") - 8

            lNew.Item("LPst") = If(lNew.Item("LPst") < 15, 15, lNew.Item("LPst"))
            lNew.Item("LPab") = If(lNew.Item("LPab") < 15, 15, lNew.Item("LPab"))

            lNew.Item("LPst_bis") = If(lNew.Item("LPst_bis") < 15, 15, lNew.Item("LPst_bis"))
            lNew.Item("LPab_bis") = If(lNew.Item("LPab_bis") < 15, 15, lNew.Item("LPab_bis"))

            'modificamos los STRING para sonidos mayores a 15

            calGen.fijarGen(lNew, "STR", 15)
            ' The LWA floors come after all four LP values were computed from unfloored LWA.
            lNew.Item("LWAst") = If(lNew.Item("LWAst") < 15, 15, lNew.Item("LWAst"))

            calGen.fijarGen(lNew, "STR_bis", 15)
            lNew.Item("LWAst_bis") = If(lNew.Item("LWAst_bis") < 15, 15, lNew.Item("LWAst_bis"))

            calGen.fijarGen(lNew, "AB", 15)
            lNew.Item("LWAab") = If(lNew.Item("LWAab") < 15, 15, lNew.Item("LWAab"))

            calGen.fijarGen(lNew, "AB_BIS", 15)
            lNew.Item("LWAab_bis") = If(lNew.Item("LWAab_bis") < 15, 15, lNew.Item("LWAab_bis"))


            ' ApMin is called without bis, so only the upper-end VK sets the minimum AP compared
            ' here.
            If lNew.Item("AP") >= ApMin(lNew) Then
                regulacion(lNew)
                lNew.Item("CODIGO") = creaCodigo(lNew)
                lNew.Item("TEXTO") = sacaTexto(lNew)
                Dim nObjetos As Integer = _listVPEX.Count
                Call RowToObject(lNew)
                If _listVPEX.Count > nObjetos Then
                    dtModelos.Rows.Add(lNew)
                    miConteo += 1
                End If
            Else
                psMin = True
            End If
        End Sub
#End Region
#Region "Calculo Nivel Sonoro"

        ''' <summary>
        ''' Returns a row with columns f63 to f8000 and LWA for the row's MODELO, NW, AP and VK (or
        ''' VK_bis), either read directly from ruido or interpolated. Any exception, including a
        ''' Nothing neighbour reaching InterAp or InterVs, is caught and returns Nothing, which
        ''' callers treat as no data.
        ''' </summary>
        Private Function calculoLWA(l As DataRow, tipoRuido As String, bis As Boolean) As DataRow

            Try
                Dim currentModel As String = l.Item("MODELO")
                ' The bis flag picks which end of the range is looked up.
                Dim fVk As Double = If(bis = False, l.Item("VK"), l.Item("VK_bis"))
                Dim esteApt As Integer = l.Item("AP")

                ' VkMin is the largest tabulated VK not above fVk and VkMax the smallest not below
                ' it; both are 0 when none exists. They are held as Integer, so a fractional table
                ' VK is rounded before the comparisons below.
                Dim VkMin As Integer = buscaVK(currentModel, l.Item("NW"), fVk, tipoRuido, "min")
                Dim VkMax As Integer = buscaVK(currentModel, l.Item("NW"), fVk, tipoRuido, "max")
                ' ApMin is the largest APT not above AP, so esteApt = ApMin means the AP is
                ' tabulated exactly, just as VkMin = fVk means an exact VK.
                Dim ApMin As Integer = buscaAP(currentModel, l.Item("NW"), esteApt, tipoRuido, "min")
                ' ApMax is the smallest APT not below AP; only case 3 uses it.
                Dim ApMax As Integer = buscaAP(currentModel, l.Item("NW"), esteApt, tipoRuido, "max")
                'caso 1
                If ((esteApt = ApMin) And (VkMin = fVk)) Then
                    'busca el Apt exacto
                    Return buscaKapt(currentModel, l.Item("NW"), esteApt, tipoRuido, fVk)
                End If
                'caso 2
                If ((esteApt = ApMin) And (VkMin <> fVk)) Then
                    'interpolamos Vk
                    Dim fOR1 As DataRow = buscaKapt(currentModel, l.Item("NW"), esteApt, tipoRuido, VkMin)
                    ' Case 2: if VK has no upper neighbour, VkMax is 0, this lookup returns
                    ' Nothing, and InterVs then throws into the Catch.
                    Dim Fil2 As DataRow = buscaKapt(currentModel, l.Item("NW"), esteApt, tipoRuido, VkMax)
                    Return InterVs(fVk, fOR1, Fil2)
                End If

                'caso 3
                If ((VkMin = fVk) And (esteApt <> ApMin)) Then
                    'interpolamos sin límites
                    Dim aiFil1 As DataRow = buscaKapt(currentModel, l.Item("NW"), ApMin, tipoRuido, fVk)
                    ' Case 3: the VK is exact and the AP lies between ApMin and ApMax, so the rows
                    ' at those two APT values are interpolated in InterAp.
                    Dim aiFil2 As DataRow = buscaKapt(currentModel, l.Item("NW"), ApMax, tipoRuido, fVk)
                    Return InterAp(esteApt, aiFil1, aiFil2)
                End If
                'caso 4
                'miro si los Vk de las Ap(MIN) tienen interpolación entre Ap
                Dim aiFila1 As DataRow = buscaKapt(currentModel, l.Item("NW"), l.Item("AP"), tipoRuido, VkMin, "min")
                Dim aiFila2 As DataRow = buscaKapt(currentModel, l.Item("NW"), l.Item("AP"), tipoRuido, VkMin, "max")
                Dim ApInterfil1 As DataRow = InterAp(l.Item("AP"), aiFila1, aiFila2)

                'miro si los Vk de las Ap(Max) tienen interpolación entre Ap
                Dim aiFila3 As DataRow = buscaKapt(currentModel, l.Item("NW"), l.Item("AP"), tipoRuido, VkMax, "min")
                Dim aiFila4 As DataRow = buscaKapt(currentModel, l.Item("NW"), l.Item("AP"), tipoRuido, VkMax, "max")
                Dim ApInterfil2 As DataRow = InterAp(l.Item("AP"), aiFila3, aiFila4)

                ' Both results carry the same AP and the VK of their own lower row. When they come
                ' from the same VK there is nothing to interpolate between, so the AP result is
                ' returned.
                If ApInterfil1("AP") = ApInterfil2("AP") AndAlso ApInterfil1("VK") = ApInterfil2("VK") Then
                    Return ApInterfil1
                End If
                ' Interpolates between the two AP results using the VK each carries from InterAp.
                Return InterVs(fVk, ApInterfil1, ApInterfil2)

            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' seek "just" needs exactly one row at that APT, so duplicates count as not found. "min"
        ''' and "max" return the nearest row strictly below or above Apt at the same VK. Otherwise
        ''' the result is Nothing.
        ''' </summary>
        Private Function buscaKapt(Modelo As String, Nw As Integer, Apt As Integer, tipoRuido As String, Vs As Double, Optional seek As String = "just") As DataRow
            ' Turns decimal commas into points so the filter reads VK as a number; for example 3,5
            ' from a comma culture becomes 3.5.
            Dim strVs = Vs.ToString.Replace(",", ".")
            Dim sREl As String
            Dim sOrd As String
            Select Case seek
                Case "max"
                    sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND VK ={3} AND APT >{4}", Modelo, tipoRuido, Nw, strVs, Apt)
                    sOrd = "APT ASC"
                Case "min"
                    sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND VK ={3} AND APT <{4}", Modelo, tipoRuido, Nw, strVs, Apt)
                    sOrd = "APT DESC"
                Case Else
                    sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND VK ={3} AND APT ={4}", Modelo, tipoRuido, Nw, strVs, Apt)
                    sOrd = ""
            End Select

            ' The sort order picks the nearest row: APT DESC puts the highest APT below first, and
            ' APT ASC puts the lowest APT above first.
            Dim Filas As DataRow() = ruido.Tables(1).Select(sREl, sOrd)
            If (seek = "just" And Filas.Length = 1) Or (seek <> "just" And Filas.Length > 0) Then
                Return Filas(0)
            Else
                Return Nothing
            End If

        End Function
        ''' <summary>
        ''' Returns the nearest tabulated VK at or below (min) or at or above (max) Vs for the
        ''' model, noise type and NW, or 0 when there is none. In calculoLWA, 0 therefore also means
        ''' not found.
        ''' </summary>
        Private Function buscaVK(Modelo As String, Nw As Integer, Vs As Double, tipoRuido As String, seek As String) As Double
            Dim strVs = Vs.ToString.Replace(",", ".")
            Dim sREl As String
            Dim sOrd As String
            If seek = "max" Then
                sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND VK >={3}", Modelo, tipoRuido, Nw, strVs)
                sOrd = "VK ASC"
            Else
                sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND VK <={3}", Modelo, tipoRuido, Nw, strVs)
                sOrd = "VK DESC"
            End If
            Dim Filas As DataRow() = ruido.Tables(1).Select(sREl, sOrd)
            If Filas.Length > 0 Then Return Filas(0).Item("VK")
            Return 0
        End Function

        ''' <summary>
        ''' The same nearest-value search over APT. AP arrives as Integer, so no separator
        ''' conversion is needed.
        ''' </summary>
        Private Function buscaAP(Modelo As String, Nw As Integer, AP As Integer, tipoRuido As String, seek As String) As Double
            Dim sREl As String
            Dim sOrd As String
            If seek = "max" Then
                sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND APT >={3}", Modelo, tipoRuido, Nw, AP)
                sOrd = "APT ASC"
            Else
                sREl = String.Format("MODELO ='{0}' AND  RUIDO ='{1}' AND NW ={2} AND APT <={3}", Modelo, tipoRuido, Nw, AP)
                sOrd = "APT DESC"
            End If
            Dim Filas As DataRow() = ruido.Tables(1).Select(sREl, sOrd)
            If Filas.Length > 0 Then Return Filas(0).Item("APT")
            Return 0
        End Function
        ' interpolación entre APT
        Private Function InterAp(Apt As Double, linIn As DataRow, linSu As DataRow) As DataRow
            ' Builds a one-row scratch table on each call; its Integer columns round each
            ' interpolated value. VK is copied from the lower row because calculoLWA and InterVs
            ' read it afterwards.
            Dim dtInter As DataTable = New DataTable
            dtInter.Columns.Add("VK", GetType(Double))
            dtInter.Columns.Add("Ap", GetType(Integer))
            dtInter.Columns.Add("f63", GetType(Integer))
            dtInter.Columns.Add("f125", GetType(Integer))
            dtInter.Columns.Add("f250", GetType(Integer))
            dtInter.Columns.Add("f500", GetType(Integer))
            dtInter.Columns.Add("f1000", GetType(Integer))
            dtInter.Columns.Add("f2000", GetType(Integer))
            dtInter.Columns.Add("f4000", GetType(Integer))
            dtInter.Columns.Add("f8000", GetType(Integer))
            dtInter.Columns.Add("LWA", GetType(Integer))
            dtInter.AcceptChanges()

            Dim lin1 As DataRow = dtInter.NewRow()
            lin1.Item("VK") = CDbl(linIn.Item("VK"))
            lin1.Item("Ap") = Apt
            ' Positions are passed as natural logs of APT. In log terms, 150 lies about 0.58 of
            ' the way from 100 to 200, not 0.5.
            lin1.Item("f63") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f63"), linSu.Item("f63"), 0)
            lin1.Item("f125") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f125"), linSu.Item("f125"), 0)
            lin1.Item("f250") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f250"), linSu.Item("f250"), 0)
            lin1.Item("f500") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f500"), linSu.Item("f500"), 0)
            lin1.Item("f1000") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f1000"), linSu.Item("f1000"), 0)
            lin1.Item("f2000") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f2000"), linSu.Item("f2000"), 0)
            lin1.Item("f4000") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f4000"), linSu.Item("f4000"), 0)
            lin1.Item("f8000") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("f8000"), linSu.Item("f8000"), 0)
            lin1.Item("LWA") = calGen.interpolar(Math.Log(Apt), Math.Log(linIn.Item("APT")), Math.Log(linSu.Item("APT")), linIn.Item("LWA"), linSu.Item("LWA"), 0)
            ' Adding the row attaches it to the scratch table; callers only read its values.
            dtInter.Rows.Add(lin1)
            Return lin1
        End Function

        ' Interpolamos con Vs
        Private Function InterVs(miVk As Double, linIn As DataRow, linSu As DataRow) As DataRow
            ' The same scratch-table approach as InterAp, but over VK. The result holds only the
            ' band and LWA columns, which is all the callers copy.
            Dim dtInter As DataTable = New DataTable
            dtInter.Columns.Add("f63", GetType(Integer))
            dtInter.Columns.Add("f125", GetType(Integer))
            dtInter.Columns.Add("f250", GetType(Integer))
            dtInter.Columns.Add("f500", GetType(Integer))
            dtInter.Columns.Add("f1000", GetType(Integer))
            dtInter.Columns.Add("f2000", GetType(Integer))
            dtInter.Columns.Add("f4000", GetType(Integer))
            dtInter.Columns.Add("f8000", GetType(Integer))
            dtInter.Columns.Add("LWA", GetType(Integer))
            dtInter.AcceptChanges()

            Dim lin1 As DataRow = dtInter.NewRow()
            ' Log-scale positioning as in InterAp, here over VK: VK 5 between 4 and 6 sits about
            ' 0.55 of the way along in log terms.
            lin1.Item("f63") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f63"), linSu.Item("f63"), 0)
            lin1.Item("f125") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f125"), linSu.Item("f125"), 0)
            lin1.Item("f250") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f250"), linSu.Item("f250"), 0)
            lin1.Item("f500") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f500"), linSu.Item("f500"), 0)
            lin1.Item("f1000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f1000"), linSu.Item("f1000"), 0)
            lin1.Item("f2000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f2000"), linSu.Item("f2000"), 0)
            lin1.Item("f4000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f4000"), linSu.Item("f4000"), 0)
            lin1.Item("f8000") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("f8000"), linSu.Item("f8000"), 0)
            lin1.Item("LWA") = calGen.interpolar(Math.Log(miVk), Math.Log(linIn.Item("VK")), Math.Log(linSu.Item("VK")), linIn.Item("LWA"), linSu.Item("LWA"), 0)
            dtInter.Rows.Add(lin1)

            Return lin1
        End Function

#End Region
#Region "Calculo de Ap mínima"

        ''' <summary>
        ''' Minimum AP for the row's VK (or VK_BIS) from pNominal, or 0 when that VK is neither
        ''' tabulated nor bracketed.
        ''' </summary>
        Private Function ApMin(l As DataRow, Optional bis As Boolean = False) As Integer
            Dim strVK As String
            ' VK is turned into text and any comma becomes a point, which the Select filters and
            ' the InvariantCulture parse in brVk expect.
            strVK = If(bis = False, Replace(l.Item("VK"), ",", "."), Replace(l.Item("VK_BIS"), ",", "."))
            Return brVk(l, strVK)
        End Function

        ''' <summary>
        ''' An exact VK is tried first, then both neighbours. Example: VK 5 between rows VK 4 with
        ''' APTMIN 50 and VK 6 with APTMIN 70 passes 5, 4, 6, 50 and 70 to interpolar, on a plain VK
        ''' scale rather than the log scale used for noise.
        ''' </summary>
        Private Function brVk(l As DataRow, VK As String) As Integer

            Dim Mdl As String = l.Item("MODELO")
            Dim nW As String = l.Item("NW")

            'miramos si existe un vk exacto con  MODELO-NW-VS
            Dim lrVk As DataRow = buscaVKps(l, VK, "just")
            If Not IsNothing(lrVk) Then Return lrVk.Item("APTMIN")

            'miramos si existe valor MENOR para  MODELO-NW-VS
            Dim lrMenor As DataRow = buscaVKps(l, VK, "min")
            ' Below the lowest or above the highest tabulated VK there is no neighbour; the result
            ' 0 lets any AP pass the check.
            If IsNothing(lrMenor) Then Return 0
            'miramos si existe valor MAYOR para  MODELO-NW-VS
            Dim lrMayor As DataRow = buscaVKps(l, VK, "max")
            If IsNothing(lrMayor) Then Return 0

            'si estamos aquí podemos calcular el CR
            Return calGen.interpolar(Double.Parse(VK, CultureInfo.InvariantCulture), lrMenor.Item("VK"), lrMayor.Item("VK"), lrMenor.Item("APTMIN"), lrMayor.Item("APTMIN"), 0)
        End Function

        ''' <summary>
        ''' The same nearest-row search as buscaKapt, but on pNominal by MODELO, NW and VK; "just"
        ''' needs a single match.
        ''' </summary>
        Private Function buscaVKps(linACT As DataRow, vk As String, Optional seek As String = "just") As DataRow
            Dim sREl As String
            Dim sOrd As String
            Select Case seek
                Case "max"
                    sREl = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK >={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    sOrd = "VK ASC"
                Case "min"
                    sREl = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK <={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    sOrd = "VK DESC"
                Case Else
                    sREl = String.Format("MODELO ='{0}' AND NW ='{1}' AND VK ={2}", linACT.Item("MODELO"), linACT.Item("NW"), vk)
                    sOrd = ""
            End Select

            Dim Filas As DataRow() = pNominal.Tables(1).Select(sREl, sOrd)
            If (seek = "just" And Filas.Length = 1) Or (seek <> "just" And Filas.Length > 0) Then
                Return Filas(0)
            Else
                Return Nothing
            End If
        End Function
#End Region
#Region "regulación"
        ''' <summary>
        ''' Returns the overall VZU span for a model: VsMin applied to the smallest AREA and VsMax
        ''' to the largest. d = 0 leaves NW unfiltered. Any failure returns Nothing.
        ''' </summary>
        Public Function SacaVzuVPEX(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer() Implements IVPEX.SacaVzuVPEX
            Try

                Dim lr(1) As Integer
                ' Appends = to any other cd: < becomes <=, > becomes >=, and an empty cd becomes
                ' =. For example, cd < with d 400 gives NW <=400.
                If cd <> "=" Then cd += "="
                Dim whare As String = String.Format("MODELO ='{0}' {1}", Modelo, If(d <> 0, String.Format(" AND NW {0}{1}", cd, d), ""))
                ' With no matching rows, Compute gives DBNull, whose conversion to Double throws
                ' and ends in the Catch.
                Dim aMin As Double = reguladores.Tables(1).Compute("min(AREA)", whare)
                Dim aMax As Double = reguladores.Tables(1).Compute("max(AREA)", whare)
                lr(0) = calGen.VVarea(aMin * 1000000, VsMin, 0)
                lr(1) = calGen.VVarea(aMax * 1000000, VsMax, 0)
                Return lr
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Sets the regulation range. Single-point rows (VZU_bis still 0) run from VZU up to
        ''' VZUmax; range rows run from VZU_bis to VZU. VZUmax is the nominal value both percentages
        ''' refer to.
        ''' </summary>
        Private Sub regulacion(l As DataRow)
            If l.Item("VZU_bis") = 0 Then
                l.Item("rVZUmin") = l.Item("VZU")
                l.Item("rVZUmax") = l.Item("VZUmax")
            Else
                l.Item("rVZUmin") = l.Item("VZU_bis")
                l.Item("rVZUmax") = l.Item("VZU")
            End If
            l.Item("rVZUnom") = l.Item("VZUmax")
            ' Example: rVZUmin 300 with rVZUnom 1200 gives rTPmin 25, and rVZUmax 1200 gives
            ' rTPmax 100.
            l.Item("rTPmin") = tpRel(l.Item("rVZUmin"), l.Item("rVZUnom"))
            l.Item("rTPmax") = tpRel(l.Item("rVZUmax"), l.Item("rVZUnom"))
        End Sub
        ''' <summary>
        ''' Percentage of Qnenn. Math.Round rounds halves to even, so 12.5 becomes 12.
        ''' </summary>
        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
            Return Math.Round(Vzu * 100 / Qnenn, 0)
        End Function


#End Region
#Region "CODES"
        ''' <summary>
        ''' Fields are joined with hyphens, and both regulation values are left-padded with zeros to
        ''' four characters: rVZUmin 150 and rVZUmax 1200 give ...-0150-1200-... Longer values stay
        ''' unpadded.
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVPEX.creaCodigo
            Dim codigo As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}",
                                                 l.Item("MODELO"),
                                                 l.Item("NW"),
                                                 l.Item("MOTOR"),
                                                 l.Item("MODO"),
                                                 l.Item("rVZUmin").ToString.Trim.PadLeft(4, "0"),
                                                 l.Item("rVZUmax").ToString.Trim.PadLeft(4, "0"),
                                                 l.Item("COMPUERTA"),
                                                 l.Item("CONEXION"))
            Return codigo
        End Function
        ''' <summary>
        ''' Builds one " | "-separated segment per field from _textos. The NW, MOTOR, MODO,
        ''' COMPUERTA and CONEXION values select the opc key, while VPEX and REGULACION use "--".
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IVPEX.sacaTexto
            Dim _texto As String = ""
            _texto += String.Format("{0}{1}", busTexto("VPEX", "--"), " | ")
            ' String.Format renders Nothing as empty, so a missing text here leaves an empty
            ' segment between separators.
            _texto += String.Format("{0}{1}", busTexto("NW", l.Item("NW")), " | ")
            _texto += String.Format("{0}{1}", busTexto("ACTUADOR", l.Item("MOTOR")), " | ")
            _texto += String.Format("{0}{1}", busTexto("MODO", l.Item("MODO")), " | ")
            ' The REGULACION text carries a [V] placeholder that is replaced by the range, for
            ' example "300 - 1200".
            _texto += String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l.Item("rVZUmin"), l.Item("rVZUmax"))), " | ")
            _texto += String.Format("{0}{1}", busTexto("COMPUERTA", l.Item("COMPUERTA")), " | ")
            _texto += String.Format("{0}", busTexto("CONEXION", l.Item("CONEXION")))
            Return _texto
        End Function


        ''' <summary>
        ''' Looks up var and opc in the current language table; zero or several matches give
        ''' Nothing.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "--") As String
            Dim fila As DataRow
            Dim Filas As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If Filas.Length = 1 Then
                fila = Filas(0)
                Return fila.Item("texto")
            End If
            Return Nothing
        End Function

#End Region
#Region "tabla destino"
        ''' <summary>
        ''' Result schema; Nuevalinea, the Una methods and RowToObject all address these names. VZU,
        ''' AP, the band columns and the LP columns are Integer, so values assigned to them become
        ''' whole numbers.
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

                .Columns.Add("rVZUnom", GetType(Integer))
                .Columns.Add("rVZUmin", GetType(Integer))
                .Columns.Add("rVZUmax", GetType(Integer))
                .Columns.Add("rTPmin", GetType(Integer))
                .Columns.Add("rTPmax", GetType(Integer))

                .AcceptChanges()
            End With
        End Sub

#End Region
        ''' <summary>
        ''' crea una nueva línea en el datatable
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow

            ' Returns a detached row with every column preset: numbers to 0, texts to "", and the
            ' choice fields from the properties. Both callers pass the dtModelos field.
            Dim _ln As DataRow = dtModelos.NewRow

            _ln.Item("MODELO") = ""
            _ln.Item("NW") = 0
            _ln.Item("AREA") = 0
            _ln.Item("VZU") = 0
            _ln.Item("VZU_bis") = 0
            _ln.Item("VZUmin") = 0
            _ln.Item("VZUmax") = 0
            _ln.Item("VK") = 0
            _ln.Item("VK_bis") = 0
            _ln.Item("AP") = 0

            _ln.Item("F63str") = 0
            _ln.Item("F125str") = 0
            _ln.Item("F250str") = 0
            _ln.Item("F500str") = 0
            _ln.Item("F1000str") = 0
            _ln.Item("F2000str") = 0
            _ln.Item("F4000str") = 0
            _ln.Item("F8000str") = 0
            _ln.Item("LWAst") = 0

            _ln.Item("F63str_bis") = 0
            _ln.Item("F125str_bis") = 0
            _ln.Item("F250str_bis") = 0
            _ln.Item("F500str_bis") = 0
            _ln.Item("F1000str_bis") = 0
            _ln.Item("F2000str_bis") = 0
            _ln.Item("F4000str_bis") = 0
            _ln.Item("F8000str_bis") = 0
            _ln.Item("LWAst_bis") = 0

            _ln.Item("F63ab") = 0
            _ln.Item("F125ab") = 0
            _ln.Item("F250ab") = 0
            _ln.Item("F500ab") = 0
            _ln.Item("F1000ab") = 0
            _ln.Item("F2000ab") = 0
            _ln.Item("F4000ab") = 0
            _ln.Item("F8000ab") = 0
            _ln.Item("LWAab") = 0

            _ln.Item("F63ab_bis") = 0
            _ln.Item("F125ab_bis") = 0
            _ln.Item("F250ab_bis") = 0
            _ln.Item("F500ab_bis") = 0
            _ln.Item("F1000ab_bis") = 0
            _ln.Item("F2000ab_bis") = 0
            _ln.Item("F4000ab_bis") = 0
            _ln.Item("F8000ab_bis") = 0
            _ln.Item("LWAab_bis") = 0

            _ln.Item("LPst") = 0
            _ln.Item("LPst_bis") = 0
            _ln.Item("LPab") = 0
            _ln.Item("LPab_bis") = 0

            'faltaban estos
            _ln.Item("PRECIO") = 0
            _ln.Item("PG") = ""
            _ln.Item("CODIGO") = ""
            _ln.Item("TEXTO") = ""
            ' The choice fields are read at the moment of creation, so Modo, Conexion, Compuerta,
            ' Motor and MotorTexto must be set before llenaModelos.
            _ln.Item("MODO") = miModo
            _ln.Item("CONEXION") = miConexion
            _ln.Item("COMPUERTA") = miCompuerta
            _ln.Item("MOTOR") = miMotor
            _ln.Item("MOTORTEXTO") = miMotorTexto

            _ln.Item("rVZUnom") = 0
            _ln.Item("rVZUmin") = 0
            _ln.Item("rVZUmax") = 0
            _ln.Item("rTPmin") = 0
            _ln.Item("rTPmax") = 0
            ' Records the version of the assembly that holds this class.
            _ln.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString

            Return _ln
        End Function

#Region "ROWTOOBJECT"

        ''' <summary>
        ''' Copies every column into a new objVPEX and adds it only at the very end, so a failed
        ''' conversion leaves the list unchanged; the callers compare the list count to decide
        ''' whether to keep the row.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim miVex As New objVPEX

                miVex.MODELO = l.Item("MODELO")
                miVex.NW = If(IsDBNull(l.Item("NW")), 0, l.Item("NW"))
                miVex.AREA = l.Item("AREA")
                miVex.VZU = l.Item("VZU")
                miVex.VZU_bis = l.Item("VZU_bis")
                miVex.AP = l.Item("AP")
                miVex.VK = l.Item("VK")
                miVex.VK_bis = l.Item("VK_bis")
                miVex.VZUmin = l.Item("VZUmin")
                miVex.VZUmax = l.Item("VZUmax")

                miVex.F63str = l.Item("F63str")
                miVex.F125str = l.Item("F125str")
                miVex.F250str = l.Item("F250str")
                miVex.F500str = l.Item("F500str")
                miVex.F1000str = l.Item("F1000str")
                miVex.F2000str = l.Item("F2000str")
                miVex.F4000str = l.Item("F4000str")
                miVex.F8000str = l.Item("F8000str")
                miVex.LWAst = l.Item("LWAst")

                miVex.F63str_bis = l.Item("F63str_bis")
                miVex.F125str_bis = l.Item("F125str_bis")
                miVex.F250str_bis = l.Item("F250str_bis")
                miVex.F500str_bis = l.Item("F500str_bis")
                miVex.F1000str_bis = l.Item("F1000str_bis")
                miVex.F2000str_bis = l.Item("F2000str_bis")
                miVex.F4000str_bis = l.Item("F4000str_bis")
                miVex.F8000str_bis = l.Item("F8000str_bis")
                miVex.LWAst_bis = l.Item("LWAst_bis")

                miVex.F63ab = l.Item("F63ab")
                miVex.F125ab = l.Item("F125ab")
                miVex.F250ab = l.Item("F250ab")
                miVex.F500ab = l.Item("F500ab")
                miVex.F1000ab = l.Item("F1000ab")
                miVex.F2000ab = l.Item("F2000ab")
                miVex.F4000ab = l.Item("F4000ab")
                miVex.F8000ab = l.Item("F8000ab")
                miVex.LWAab = l.Item("LWAab")

                miVex.F63ab_bis = l.Item("F63ab_bis")
                miVex.F125ab_bis = l.Item("F125ab_bis")
                miVex.F250ab_bis = l.Item("F250ab_bis")
                miVex.F500ab_bis = l.Item("F500ab_bis")
                miVex.F1000ab_bis = l.Item("F1000ab_bis")
                miVex.F2000ab_bis = l.Item("F2000ab_bis")
                miVex.F4000ab_bis = l.Item("F4000ab_bis")
                miVex.F8000ab_bis = l.Item("F8000ab_bis")
                miVex.LWAab_bis = l.Item("LWAab_bis")

                miVex.LPst = l.Item("LPst")
                miVex.LPab = l.Item("LPab")
                miVex.LPst_bis = l.Item("LPst_bis")
                miVex.LPab_bis = l.Item("LPab_bis")

                miVex.CODIGO = l.Item("CODIGO")
                miVex.TEXTO = l.Item("TEXTO")
                miVex.PRECIO = l.Item("PRECIO")
                miVex.PG = l.Item("PG")
                miVex.DLLVERSION = l.Item("DLLVERSION")
                miVex.CONEXION = l.Item("CONEXION")
                miVex.MODO = l.Item("MODO")
                miVex.COMPUERTA = l.Item("COMPUERTA")
                miVex.MOTOR = l.Item("MOTOR")
                miVex.MOTORTEXTO = l.Item("MOTORTEXTO")

                miVex.rVZUnom = l.Item("rVZUnom")
                miVex.rVZUmin = l.Item("rVZUmin")
                miVex.rVZUmax = l.Item("rVZUmax")
                miVex.rTPmin = l.Item("rTPmin")
                miVex.rTPmax = l.Item("rTPmax")

                _listVPEX.Add(miVex)
            Catch ex As Exception

            End Try
        End Sub

#End Region
    End Class

End Namespace
