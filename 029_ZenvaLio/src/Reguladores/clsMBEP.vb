' Picks candidate regulator sizes for one model and fills a result table with each size's area,
' VZU, VK and LWA levels, looked up in the ruidoflujo and ruidoradiado tables. The constructor
' loads three data sets through SLdata and builds the empty pattern and result tables. A caller
' sets Modelo, Diametro and DiametroX and calls Iniciame, which lists the matching sizes in
' dtPatron. It then sets the flow, limit and option properties and calls llenaModelos, which runs
' unaMBEP for each size. Each row that passes the VK range and the LWA limits is added to the
' table that getModelos returns and is counted in Contador.
Namespace Reguladores
Public Class clsMBEP

    'variables
    Protected calGen As New calculo.clsGeneral
    'private      clases
    Protected SLdata As New ZenvaLio.datos.clsDatosMB


    ''' <summary>
    ''' One row per model and size matched by llenaPatron; llenaModelos builds result rows from
    ''' these.
    ''' </summary>
    Private dtPatron As New DataTable
    ''' <summary>
    ''' Result table; only unaMBEP adds rows to it, and callers read it through getModelos.
    ''' </summary>
    Private dtModelos As New DataTable
    ''' <summary>
    ''' reguladores, ruidoflujo and ruidoradiado are filled once in New; every query in this class
    ''' reads only their table at index 1.
    ''' </summary>
    Private reguladores As New DataSet
    Private ruidoflujo As New DataSet
    Private ruidoradiado As New DataSet

    'propiedades privadas
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' miZSQ and miDs hold the raw option text: "SI" selects the code written to the row, and the
    ''' same raw text is matched against the ZSQ and DS columns of the lookup tables.
    ''' </summary>
    Private miModelo, miMotor, miZSQ As String
    Private miDs, miAire As String
    Private miBase, miAltura, miDiametro As Integer
    Private miBaseX, miAlturaX, miDiametroX As Integer
    ''' <summary>
    ''' miVzu/miVs make the first request; the bis pair makes a second request only when either of
    ''' its values is nonzero.
    ''' </summary>
    Private miVzu, miVzuBis As Integer
    Private miVs, miVsBis As Double
    ''' <summary>
    ''' miAP goes into every row and keys both lookups; miLwaAB and miLwaST are upper bounds, and a
    ''' row whose level is above either is dropped.
    ''' </summary>
    Private miAP, miLwaAB, miLwaST As Double
    ''' <summary>
    ''' Index 0 is the lower and index 1 the upper inclusive bound for VK, and both also give VZUmin
    ''' and VZUmax, so two entries must be set before llenaModelos.
    ''' </summary>
    Private limVs() As Integer

    'propiedades publicas

    Public ReadOnly Property Mensaje As String
        Get
            Mensaje = miMensaje
        End Get

    End Property

    Public ReadOnly Property Contador As Integer
        Get
            ' Rows added to dtModelos since the last Iniciame.
            Contador = miConteo
        End Get
    End Property

    Public ReadOnly Property Total As Integer
        Get
            Total = miTotal
        End Get
    End Property

    Public WriteOnly Property Modelo As String
        Set(value As String)
            miModelo = value
        End Set

    End Property

    Public WriteOnly Property Motor As String
        Set(value As String)
            miMotor = value
        End Set
    End Property

    Public WriteOnly Property Aire As String
        Set(value As String)
            miAire = value
        End Set
    End Property

    Public WriteOnly Property DS As String
        Set(value As String)
            miDs = value
        End Set
    End Property

    Public WriteOnly Property ZSQ As String
        Set(value As String)
            miZSQ = value
        End Set
    End Property


    Public WriteOnly Property BaseX As Integer
        Set(value As Integer)
            miBaseX = value
        End Set
    End Property

    Public WriteOnly Property AlturaX As Integer
        Set(value As Integer)
            miAlturaX = value
        End Set
    End Property

    Public WriteOnly Property DiametroX As Integer
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property

    Public WriteOnly Property Base As Integer
        Set(value As Integer)
            miBase = value
        End Set
    End Property

    Public WriteOnly Property Altura As Integer
        Set(value As Integer)
            miAltura = value
        End Set
    End Property

    Public WriteOnly Property Diametro As Integer
        Set(value As Integer)
            miDiametro = value
        End Set
    End Property

    Public WriteOnly Property VZU As Integer
        Set(value As Integer)
            miVzu = value
        End Set
    End Property

    Public WriteOnly Property VZUbis As Integer
        Set(value As Integer)
            miVzuBis = value
        End Set
    End Property
    Public WriteOnly Property VS As Double
        Set(value As Double)
            miVs = value
        End Set
    End Property

    Public WriteOnly Property VSbis As Double
        Set(value As Double)
            miVsBis = value
        End Set
    End Property

    Public WriteOnly Property limitesVS As Integer()
        Set(value As Integer())
            limVs = value
        End Set
    End Property
    Public WriteOnly Property AP As Double
        Set(value As Double)
            miAP = value
        End Set
    End Property

    Public WriteOnly Property LwaAB As Double
        Set(value As Double)
            miLwaAB = value
        End Set
    End Property

    Public WriteOnly Property LwaST As Double
        Set(value As Double)
            miLwaST = value
        End Set
    End Property

    Public Function getModelos() As DataTable

        ' Returns the live field rather than a copy, so a later Iniciame empties the table a
        ' caller already holds.
        Return dtModelos

    End Function

    ''' <summary>
    ''' Tables are loaded and both layouts built here, so Iniciame and llenaModelos only clear and
    ''' add rows.
    ''' </summary>
    Public Sub New()
        reguladores = SLdata.sacaModelos()
        ruidoflujo = SLdata.sacaRuidoFlujo()
        ruidoradiado = SLdata.sacaRuidoRadiado()
        Call creaPatron()
        Call creaModelos()

    End Sub

    ''' <summary>
    ''' llenaPatron reads Modelo, Diametro and DiametroX, so set those before calling this.
    ''' dtPatron, dtModelos and the counter start afresh.
    ''' </summary>
    Public Sub Iniciame()
        ' Clearing rows keeps the column layouts built in New.
        dtPatron.Rows.Clear()
        dtModelos.Rows.Clear()
        Call llenaPatron()
        ' llenaPatron does not touch the counter; only unaMBEP raises it after this reset.
        miConteo = 0
    End Sub

    Private Sub creaPatron()

        With dtPatron

            .TableName = "PATRON"
            .Columns.Add("MODELO", GetType(String))
            .Columns.Add("D", GetType(Integer))
            .AcceptChanges()
        End With

    End Sub

    Private Sub creaModelos()
        dtModelos.TableName = "REGULADORES"

        ' Names here must match those unaMBEP and nuevalinea write; lookups by name ignore case,
        ' so "Aire" in nuevalinea reaches AIRE.
        Dim dc As DataColumnCollection = dtModelos.Columns

        dc.Add("MODELO", GetType(String))
        dc.Add("D", GetType(Integer))
        dc.Add("AREA", GetType(Double))
        dc.Add("AP", GetType(Double))
        dc.Add("LWAst", GetType(Double))
        dc.Add("LWAab", GetType(Double))
        dc.Add("VK", GetType(Double))
        dc.Add("VZU", GetType(Double))
        dc.Add("VZUmin", GetType(Double))
        dc.Add("VZUmax", GetType(Double))
        dc.Add("F63str", GetType(Double))
        dc.Add("F125str", GetType(Double))
        dc.Add("F250str", GetType(Double))
        dc.Add("F500str", GetType(Double))
        dc.Add("F1000str", GetType(Double))
        dc.Add("F2000str", GetType(Double))
        dc.Add("F4000str", GetType(Double))
        dc.Add("F8000str", GetType(Double))
        dc.Add("F63ab", GetType(Double))
        dc.Add("F125ab", GetType(Double))
        dc.Add("F250ab", GetType(Double))
        dc.Add("F500ab", GetType(Double))
        dc.Add("F1000ab", GetType(Double))
        dc.Add("F2000ab", GetType(Double))
        dc.Add("F4000ab", GetType(Double))
        dc.Add("F8000ab", GetType(Double))
        dc.Add("AIRE", GetType(String))
        dc.Add("ZSQ", GetType(String))

        dc.Add("DS", GetType(String))
        dc.Add("FDS", GetType(String))

        dc.Add("PRECIO", GetType(Double))
        dc.Add("PG", GetType(String))
        dc.Add("MOTOR", GetType(String))
        dc.Add("CODIGO", GetType(String))
        dc.Add("TEXTO", GetType(String))

        dtModelos.AcceptChanges()

    End Sub
    Private Sub llenaPatron()
        Dim filtro As String
        filtro = "rc_modelo = '" & miModelo & "'"
        ' Diametro 0 adds no size condition, so every size of the model is listed. Example:
        ' Diametro 200 with DiametroX 1 gives "rc_modelo = 'X' AND rc_diametro <= 200"; a
        ' DiametroX outside 0 to 2 also adds no size condition.
        If miDiametro = 0 Then
        Else
            Select Case miDiametroX
                Case 0
                    filtro = filtro & " AND rc_diametro = " & miDiametro
                Case 1
                    filtro = filtro & " AND rc_diametro <= " & miDiametro
                Case 2
                    filtro = filtro & " AND rc_diametro >= " & miDiametro
            End Select
        End If

        ' Each matching row contributes only its model and size; rows keep the order Select
        ' returns.
        For Each fila As DataRow In reguladores.Tables(1).Select(filtro)
            Dim lineaRegs As DataRow
            lineaRegs = dtPatron.NewRow()
            lineaRegs("MODELO") = fila("rc_modelo")
            lineaRegs("D") = fila("rc_diametro")
            dtPatron.Rows.Add(lineaRegs)
        Next


    End Sub
    Public Sub llenaModelos()
        For Each fila As DataRow In dtPatron.Rows

            ' Example: VZU 0 and VS 4 with both bis values 0 gives one row per size, whose VZU is
            ' derived from the speed.
            Call unaMBEP(fila, miVzu, miVs)
            If miVzuBis <> 0 Or miVsBis <> 0 Then Call unaMBEP(fila, miVzuBis, miVsBis)

        Next

    End Sub

    ''' <summary>
    ''' Builds one candidate row; a NewRow row is not in dtModelos until Rows.Add, so every Exit Sub
    ''' and the missing-flow case simply discard it.
    ''' </summary>
    Private Sub unaMBEP(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double)
        Dim filaRegl As DataRow
        filaRegl = nuevalinea(dtModelos)
        filaRegl("MODELO") = linea("MODELO")
        filaRegl("D") = linea("D")
        filaRegl("AIRE") = miAire
        filaRegl("MOTOR") = miMotor

        ' Only the exact text "SI" sets a code; any other value, Nothing included, leaves it
        ' empty.
        If miDs = "SI" Then
            filaRegl("DS") = "DS"
        Else
            filaRegl("DS") = ""
        End If


        If miZSQ = "SI" Then
            filaRegl("ZSQ") = "ZS"
        Else
            filaRegl("ZSQ") = ""
        End If

        'calculo de área y velocidad caudal variable (VK Velocidad por caudal de máximo)
        filaRegl("AREA") =
        Math.Round(
            (Math.PI * Math.Pow((CInt(filaRegl("D")) - 3), 2) / 4) / (1000 * 1000), 3)
        ' AREA squares D minus 3, times pi over 4, divides by 1,000,000 and rounds to 3 places: D
        ' 200 gives 197² = 38809, about 30480, so 0.030. VVarea gets the same area without the
        ' division. A VZU of 0 means derive it from the speed with mode 0.
        If esteVZU = 0 Then
            filaRegl("VZU") = calGen.VVarea((Math.PI * Math.Pow((CInt(filaRegl("D")) - 3), 2) / 4), esteVS, 0)
        Else
            filaRegl("VZU") = esteVZU
        End If

        ' A speed of 0 means VK is derived from the passed VZU with mode 1; the passed value is
        ' used, not the one derived above.
        If esteVS = 0 Then
            filaRegl("VK") = calGen.VVarea((Math.PI * Math.Pow((CInt(filaRegl("D")) - 3), 2) / 4), esteVZU, 1)
        Else
            filaRegl("VK") = esteVS
        End If
        ' VZUmin and VZUmax come from the two speed bounds in the same mode 0 way as VZU.
        filaRegl("VZUmin") = calGen.VVarea((Math.PI * Math.Pow((CInt(filaRegl("D")) - 3), 2) / 4), limVs(0), 0)
        filaRegl("VZUmax") = calGen.VVarea((Math.PI * Math.Pow((CInt(filaRegl("D")) - 3), 2) / 4), limVs(1), 0)
        filaRegl("AP") = miAP
        'comprobacion de VK--esta en el cliente
        If (filaRegl("VK") >= limVs(0) And filaRegl("VK") <= limVs(1)) Then
            'si lo está:Todo okey
            'busqueda directa de LWA calculado
            Dim filaFlujo, filaRadiado As DataRow
            ' Both lookups read this row's VZU and AP, so those columns must be set first.
            filaFlujo = buscaRedondoFlujo(filaRegl)
            filaRadiado = buscaRedondoRadiado(filaRegl)
            If filaFlujo IsNot Nothing Then
                filaRegl("LWAst") = filaFlujo("LWA")
                ' With LwaST left at 0, any positive level drops the row.
                If filaRegl("LWAst") > miLwaST Then Exit Sub
            End If
            ' A missing radiated row leaves LWAab at its default 0 and does not stop the row.
            If filaRadiado IsNot Nothing Then
                filaRegl("LWAab") = filaRadiado("LWA")
                If filaRegl("LWAab") > miLwaAB Then Exit Sub
            End If

            ' The code is model and size, as clsMBM gives it.
            filaRegl("CODIGO") = $"{filaRegl("MODELO").ToString.Trim}-{filaRegl("D").ToString.Trim}"
            ' The description is the one the screen gives the project line (frmMBEP.GrabarLinea).
            filaRegl("TEXTO") = $"{filaRegl("MODELO").ToString.Trim}{vbNewLine}NW = {filaRegl("D").ToString.Trim}{vbNewLine}{filaRegl("DS").ToString.Trim} {filaRegl("ZSQ").ToString.Trim}"
            ' Only a flow-level result is required for the row to be kept; this is the only place
            ' the counter rises.
            If filaFlujo IsNot Nothing Then
                dtModelos.Rows.Add(filaRegl)
                miConteo += 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets defaults so number columns read 0 and text columns "" instead of DBNull; VK, VZU,
    ''' CODIGO and TEXTO stay DBNull until unaMBEP sets them. The parameter hides the field of the
    ''' same name.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim filaRegl As DataRow
        filaRegl = dtModelos.NewRow()
        filaRegl("MODELO") = ""
        filaRegl("D") = 0
        filaRegl("AREA") = 0
        filaRegl("VZUmin") = 0
        filaRegl("VZUmax") = 0
        filaRegl("AP") = 0
        filaRegl("LWAst") = 0
        filaRegl("LWAab") = 0
        filaRegl("ZSQ") = ""
        filaRegl("F63str") = 0
        filaRegl("F125str") = 0
        filaRegl("F250str") = 0
        filaRegl("F500str") = 0
        filaRegl("F1000str") = 0
        filaRegl("F2000str") = 0
        filaRegl("F4000str") = 0
        filaRegl("F8000str") = 0
        filaRegl("F63ab") = 0
        filaRegl("F125ab") = 0
        filaRegl("F250ab") = 0
        filaRegl("F500ab") = 0
        filaRegl("F1000ab") = 0
        filaRegl("F2000ab") = 0
        filaRegl("F4000ab") = 0
        filaRegl("F8000ab") = 0
        filaRegl("Aire") = ""
        filaRegl("ZSQ") = ""
        filaRegl("DS") = ""
        filaRegl("FDS") = ""
        filaRegl("MOTOR") = ""
        filaRegl("PRECIO") = 0
        filaRegl("PG") = ""
        Return filaRegl
    End Function

    ''' <summary>
    ''' Tries an exact match on model, size, ZSQ, VZU and AP; otherwise finds the nearest tabulated
    ''' VZU on each side, resolves each for AP, and interpolates between them on VZU.
    ''' </summary>
    Public Function buscaRedondoFlujo(ByVal lineaACT As DataRow) As DataRow

        Dim esteModelo, esteDiametro, esteZSQ As String
        Dim esteVzu, esteAP As Integer

        'caso de coincidencia en modelo,diametro y velocidad de caudal
        ' no haria falta ver si esta en Vmin Vmax porq' antes se
        ' ha verificado esta condicion
        esteModelo = lineaACT("MODELO")
        esteDiametro = lineaACT("D")
        ' The raw option text is used, not the "ZS" code written to the row.
        esteZSQ = miZSQ
        esteVzu = lineaACT("VZU")
        ' Converting AP to Integer rounds to nearest, halves to even, so 150.5 is matched as 150.
        esteAP = lineaACT("AP")
        Dim filtro As String
        filtro = "modelo ='" & esteModelo & "' AND diametro =" & esteDiametro & " AND ZSQ ='" & esteZSQ & "' AND VZU =" & esteVzu & " AND AP =" & esteAP
        Dim filas As DataRow()
        filas = ruidoflujo.Tables(1).Select(filtro)
        ' On an exact match the first row found is returned.
        If filas.Length > 0 Then
            Return filas(0)
        End If

        ' miramos si la velocidad esta en el rango VZUmin VZUmax
        Dim valorVzuMin, valorVzuMax As Integer
        ' Example: tabulated VZU 300 and 400 with a target of 350 gives 300 here and 400 from
        ' VzuMax; a target of 300 gives 300 from both.
        valorVzuMin = VzuMin(esteModelo, esteDiametro, esteZSQ, esteVzu)

        Dim filaVzumin, filaVzumax As DataRow
        filaVzumin = buscaRedondoFlujoLimites(lineaACT, esteModelo, esteDiametro, esteZSQ, valorVzuMin, esteAP)
        ' Returns Nothing before VzuMax runs if the lower VZU has neither an exact AP row nor AP
        ' values on both sides.
        If filaVzumin Is Nothing Then Return Nothing
        valorVzuMax = VzuMax(esteModelo, esteDiametro, esteZSQ, esteVzu)
        filaVzumax = buscaRedondoFlujoLimites(lineaACT, esteModelo, esteDiametro, esteZSQ, valorVzuMax, esteAP)
        If filaVzumax Is Nothing Then Return Nothing


        ' Equal VK and VZU means both limits came from the same tabulated speed, as when the
        ' target VZU is tabulated but the AP was interpolated, so the lower result is returned as
        ' is.
        If (filaVzumin("VK") = filaVzumax("VK") And filaVzumin("VZU") = filaVzumax("VZU")) = True Then
            Return filaVzumin
        Else ' interpolamos y acabamos
            Return InterVZU(lineaACT, filaVzumin, filaVzumax)
        End If


    End Function

    ''' <summary>
    ''' Returns the row at this VZU with the exact AP, or else an InterAP row built from the closest
    ''' AP below and the closest AP above. Example: AP 150 with rows at 100 and 200 uses those two;
    ''' an AP beyond the tabulated range on either side gives Nothing.
    ''' </summary>
    Public Function buscaRedondoFlujoLimites(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal ZSQ As String, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow

        Dim esteFiltro As String
        'coincidencia escala shoredia y con diametro¡¡
        '2.- Coincidencia en VZU
        ' caso2:discordancia en ZSQ
        ' caso3: discordancia en VZU
        'se mira si el modelo redondo tiene valor de AP

        esteFiltro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND ZSQ ='" & ZSQ & "' AND VZU =" & Vzu & " AND AP =" & AP
        Dim unasFilas As DataRow()
        unasFilas = ruidoflujo.Tables(1).Select(esteFiltro, "AP DESC")
        If unasFilas.Length > 0 Then
            'caso 4 el modelo y VZu coinciden: no hace falta interpolar
            Return unasFilas(unasFilas.Length - 1)
        Else
            ' no coinciden :Interpolamos
            ' buscamos P1 el valor maximo de AP menor de AP
            'buscamos P2 el valor minimo de AP mayor que AP

            Dim filasMin As DataRow()
            ' Sorted descending, the first row is the largest AP below the target; the ascending
            ' sort below gives the smallest AP above it.
            filasMin = ruidoflujo.Tables(1).Select("modelo ='" & Modelo & "' AND diametro =" & diametro &
            " AND ZSQ ='" & ZSQ & "' AND VZU =" & Vzu & " AND AP <" & AP, "AP DESC")

            Dim filasMax As DataRow()
            filasMax = ruidoflujo.Tables(1).Select("modelo ='" & Modelo & "' AND diametro =" & diametro &
            " AND ZSQ ='" & ZSQ & "' AND VZU =" & Vzu & " AND AP >" & AP, "AP ASC")
            'comprobamos si hay datos
            If filasMin.Length = 0 Or filasMax.Length = 0 Then Return Nothing
            'semos si hay datos y los tratsmos
            Return InterAP(lineaACT, filasMin(0), filasMax(0))

        End If

    End Function

    ''' <summary>
    ''' Largest tabulated VZU at or below the target, or 0 when none is, in which case the limit
    ''' search runs at VZU 0.
    ''' </summary>
    Public Function VzuMin(ByVal Modelo As String, ByVal diametro As Integer, ByVal ZSQ As String, ByVal Vzu As Integer) As Integer
        Dim valor As Integer
        Dim filtro As String
        filtro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND ZSQ ='" & ZSQ & "' AND VZU <=" & Vzu
        Dim filasVzu As DataRow()
        filasVzu = ruidoflujo.Tables(1).Select(filtro, "VZU DESC")
        If filasVzu.Length > 0 Then
            valor = filasVzu(0)("VZU")
        Else
            valor = 0
        End If
        Return valor
    End Function

    ''' <summary>
    ''' Smallest tabulated VZU at or above the target, or 0 when the target is above every tabulated
    ''' value.
    ''' </summary>
    Public Function VzuMax(ByVal Modelo As String, ByVal diametro As Integer, ByVal ZSQ As String, ByVal Vzu As Integer) As Integer
        Dim valor As Integer
        Dim filtro As String
        filtro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND ZSQ ='" & ZSQ & "' AND VZU >=" & Vzu
        Dim filasVzu As DataRow()
        filasVzu = ruidoflujo.Tables(1).Select(filtro, "VZU ASC")
        If filasVzu.Length > 0 Then
            valor = filasVzu(0)("VZU")
        Else
            valor = 0
        End If
        Return valor
    End Function

    'estudio para buscar LWAab,LWAst
    Public Function buscaRedondoRadiado(ByVal lineaACT As DataRow) As DataRow

        ' Same steps as buscaRedondoFlujo against ruidoradiado, keyed on DS in place of ZSQ.
        Dim esteModelo, esteDiametro, esteDS As String
        Dim esteVzu, esteAP As Integer

        'caso de coincidencia en modelo,diametro y velocidad de caudal
        ' no haria falta ver si esta en Vmin Vmax porq' antes se
        ' ha verificado esta condicion
        esteModelo = lineaACT("MODELO")
        esteDiametro = lineaACT("D")
        ' The raw option text is used, not the "DS" code written to the row.
        esteDS = miDs
        esteVzu = lineaACT("VZU")
        ' The Integer conversion rounds AP the same way as in the flow lookup.
        esteAP = lineaACT("AP")
        Dim filtro As String
        filtro = "modelo ='" & esteModelo & "' AND diametro =" & esteDiametro & " AND DS ='" & esteDS & "' AND VZU =" & esteVzu & " AND AP =" & esteAP
        Dim filas As DataRow()
        filas = ruidoradiado.Tables(1).Select(filtro)
        If filas.Length > 0 Then
            Return filas(0)
        End If

        ' miramos si la velocidad esta en el rango VZUmin VZUmax
        Dim Vzumin, Vzumax As Integer
        Vzumin = VzuMinRa(esteModelo, esteDiametro, esteDS, esteVzu)

        Dim filaVzumin, filaVzumax As DataRow
        filaVzumin = buscaRedondoRadiadoLimites(lineaACT, esteModelo, esteDiametro, esteDS, Vzumin, esteAP)
        If filaVzumin Is Nothing Then Return Nothing
        Vzumax = VzuMaxRa(esteModelo, esteDiametro, esteDS, esteVzu)
        filaVzumax = buscaRedondoRadiadoLimites(lineaACT, esteModelo, esteDiametro, esteDS, Vzumax, esteAP)
        If filaVzumax Is Nothing Then Return Nothing


        ' Equal VK and VZU means one tabulated speed served both limits, so no VZU interpolation
        ' is needed.
        If (filaVzumin("VK") = filaVzumax("VK") And filaVzumin("VZU") = filaVzumax("VZU")) = True Then
            Return filaVzumin
        Else ' interpolamos y acabamos
            Return InterVZU(lineaACT, filaVzumin, filaVzumax)
        End If


    End Function

    ''' <summary>
    ''' Same exact-or-bracketing AP search as buscaRedondoFlujoLimites, over ruidoradiado and keyed
    ''' on DS.
    ''' </summary>
    Public Function buscaRedondoRadiadoLimites(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal diametro As Integer, ByVal DS As String, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow

        Dim esteFiltro As String
        'coincidencia escala shoredia y con diametro¡¡
        '2.- Coincidencia en VZU
        ' caso2:discordancia en DS
        ' caso3: discordancia en VZU
        'se mira si el modelo redondo tiene valor de AP

        esteFiltro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & DS & "' AND VZU =" & Vzu & " AND AP =" & AP
        Dim unasFilas As DataRow()
        unasFilas = ruidoradiado.Tables(1).Select(esteFiltro, "AP DESC")
        If unasFilas.Length > 0 Then
            'caso 4 el modelo y VZu coinciden: no hace falta interpolar
            Return unasFilas(unasFilas.Length - 1)
        Else
            ' no coinciden :Interpolamos
            ' buscamos P1 el valor maximo de AP menor de AP
            'buscamos P2 el valor minimo de AP mayor que AP

            Dim filasMin As DataRow()
            filasMin = ruidoradiado.Tables(1).Select("modelo ='" & Modelo & "' AND diametro =" & diametro &
            " AND DS ='" & DS & "' AND VZU =" & Vzu & " AND AP <" & AP, "AP DESC")

            Dim filasMax As DataRow()
            filasMax = ruidoradiado.Tables(1).Select("modelo ='" & Modelo & "' AND diametro =" & diametro &
            " AND DS ='" & DS & "' AND VZU =" & Vzu & " AND AP >" & AP, "AP ASC")


            'comprobamos si hay datos
            If filasMin.Length = 0 Or filasMax.Length = 0 Then Return Nothing
            'semos si hay datos y los tratsmos
            Return InterAP(lineaACT, filasMin(0), filasMax(0))

        End If

    End Function

    ''' <summary>
    ''' Largest radiated VZU at or below the target, or 0 when none qualifies.
    ''' </summary>
    Public Function VzuMinRa(ByVal Modelo As String, ByVal diametro As Integer, ByVal DS As String, ByVal Vzu As Integer) As Integer
        Dim Vzumin As Integer
        Dim filtro As String
        filtro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & DS & "' AND VZU <=" & Vzu
        Dim filasVzu As DataRow()
        filasVzu = ruidoradiado.Tables(1).Select(filtro, "VZU DESC")
        If filasVzu.Length > 0 Then
            Vzumin = filasVzu(0)("VZU")
        Else
            Vzumin = 0
        End If
        Return Vzumin
    End Function

    ''' <summary>
    ''' Smallest radiated VZU at or above the target, or 0 when none qualifies.
    ''' </summary>
    Public Function VzuMaxRa(ByVal Modelo As String, ByVal diametro As Integer, ByVal DS As String, ByVal Vzu As Integer) As Integer
        Dim Vzumax As Integer
        Dim filtro As String
        filtro = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & DS & "' AND VZU >=" & Vzu
        Dim filasVzu As DataRow()
        filasVzu = ruidoradiado.Tables(1).Select(filtro, "VZU ASC")
        If filasVzu.Length > 0 Then
            Vzumax = filasVzu(0)("VZU")
        Else
            Vzumax = 0
        End If
        Return Vzumax
    End Function


    'Funciones de interpolación

    Public Function InterAP(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow

        ' The result row lives in a throwaway table so it can carry named columns; it keeps the
        ' lower row's VK and VZU so the equality test in the lookup methods can compare two such
        ' rows.
        Dim lwaDT As New DataTable
        With lwaDT.Columns
            .Add("VK", GetType(Double))
            .Add("VZU", GetType(Integer))
            .Add("Ap", GetType(Integer))
            .Add("LWA", GetType(Integer))
        End With
        lwaDT.AcceptChanges()
        Dim fila As DataRow
        fila = lwaDT.NewRow()
        fila("VK") = CDbl(linIN("VK"))
        fila("VZU") = CDbl(linIN("VZU"))
        ' The Ap and VZU columns are Integer, so the stored values are converted to whole numbers.
        fila("Ap") = CDbl(linAC("AP"))
        ' interpolar gets the target AP, the lower and upper AP, their two LWA values and 0; the
        ' result lands in an Integer column.
        fila("LWA") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("LWA"), linSU("LWA"), 0)
        lwaDT.Rows.Add(fila)
        Return fila

    End Function


    ''' <summary>
    ''' Only LWA is carried, which is the one column unaMBEP reads from a lookup result.
    ''' </summary>
    Public Function InterVZU(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow

        Dim lwaDT As New DataTable
        lwaDT.Columns.Add("LWA", GetType(Integer))
        lwaDT.AcceptChanges()
        Dim fila As DataRow
        fila = lwaDT.NewRow()
        fila("LWA") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("LWA"), linSU("LWA"), 0)
        lwaDT.Rows.Add(fila)
        Return fila
    End Function

    ''' <summary>
    ''' Same as InterVZU but keyed on VK, passing the target VK and the two bracketing rows' VK and
    ''' LWA to interpolar.
    ''' </summary>
    Public Function InterVS(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow

        Dim lwaDT As New DataTable
        lwaDT.Columns.Add("LWA", GetType(Integer))
        lwaDT.AcceptChanges()
        Dim fila As DataRow
        fila = lwaDT.NewRow()
        fila("LWA") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("LWA"), linSU("LWA"), 0)
        lwaDT.Rows.Add(fila)
        Return fila
    End Function


End Class
End Namespace
