' Finds which sizes of a chosen regulator model fit the requested airflow, pressure and noise
' limits, and builds one result row for each fitting size and operating point. The constructor
' loads the model catalogue and two noise datasets (flow and radiated) through clsDatosEB, then
' creates the empty PATRON and REGULADORES tables. Callers set the write-only inputs, call
' Iniciame to list candidate diameters in PATRON, call llenaModelos to compute each candidate, and
' read the rows with getModelos. Each candidate's noise spectrum comes from an exact match in the
' noise tables or, failing that, from rows that bracket its VZU and AP, blended through InterAP
' and InterVZU.
Imports ZenvaLio.datos

Namespace Reguladores
Public Class clsEBEP
    ' Provee cálculos para los reguladores EBEP

    ' ------------------------------------------------------------------------------------------------
    ' Variables
    ' ------------------------------------------------------------------------------------------------
    ' Variables de medio para acceder a cálculos o a la base de datos
    Protected calGen As New calculo.clsGeneral
    ''' <summary>
    ''' Data source for the catalogue and both noise datasets. It is read only in the constructor,
    ''' so changed data needs a new clsEBEP instance.
    ''' </summary>
    Protected SLdata As New datos.clsDatosEB

    ''' <summary>
    ''' Candidate list holding one row (MODELO, D) for each catalogue size that passes the model and
    ''' diameter filter in llenaPatron. llenaModelos walks this list.
    ''' </summary>
    Private dtPatron As DataTable
    ''' <summary>
    ''' Result table REGULADORES. Only unaEBEP adds rows to it and only Iniciame clears it.
    ''' </summary>
    Private dtModelos As DataTable
    ''' <summary>
    ''' Catalogue data. Every lookup reads Tables(1), the second table of the set, filtering on its
    ''' rc_modelo and rc_Diametro columns.
    ''' </summary>
    Private reguladores As New DataSet
    ''' <summary>
    ''' Flow-noise data, read from Tables(1) by modelo, Aire, ZSQ, Diametro, VZU and AP, with VK,
    ''' bands f63 to f8000 and LP as values.
    ''' </summary>
    Private ruidoflujo As New DataSet
    ''' <summary>
    ''' Radiated-noise data with the same layout as the flow set, but keyed on DS instead of ZSQ.
    ''' </summary>
    Private ruidoradiado As New DataSet

    ' Variables de entrada
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' Catalogue model name used only in the rc_modelo filter; the noise lookups always use the
    ''' fixed model "EBE".
    ''' </summary>
    Private miModelo As String
    ''' <summary>
    ''' Copied into each result row's AIRE column, which both noise lookups then read back as their
    ''' Aire filter.
    ''' </summary>
    Private miAire As String
    ''' <summary>
    ''' Compared with "SI" to set the row's ZSQ text, while its raw value is what the flow-noise
    ''' filter matches against the ZSQ column.
    ''' </summary>
    Private miZSQ As String
    ''' <summary>
    ''' Motor and motor text are copied unchanged into every result row.
    ''' </summary>
    Private miMotor As String
    Private miMotorTexto As String
    Private miMontaje As String
    ''' <summary>
    ''' "SI" writes "DS" into the row; the raw value filters the DS column of the radiated-noise
    ''' data.
    ''' </summary>
    Private miDS As String
    ''' <summary>
    ''' A value of 0 drops the diameter condition entirely; any other value is combined with
    ''' miDiametroX.
    ''' </summary>
    Private miDiametro As Integer
    ''' <summary>
    ''' 0 asks for an exact diameter, 1 for at most, 2 for at least; any other value adds no
    ''' diameter condition.
    ''' </summary>
    Private miDiametroX As Integer
    ''' <summary>
    ''' Airflow for the first pass; 0 means it is derived from miVs instead.
    ''' </summary>
    Private miVzu As Integer
    ''' <summary>
    ''' Airflow for the optional second pass; a nonzero value here or in miVsBis triggers that pass.
    ''' </summary>
    Private miVzuBis As Integer
    ''' <summary>
    ''' Speed for the first pass; 0 means VK is derived from the airflow instead.
    ''' </summary>
    Private miVs As Double
    Private miVsBis As Double
    ''' <summary>
    ''' Written into the AP column and rounded to a whole number when used as a noise-table key.
    ''' </summary>
    Private miAP As Double
    ''' <summary>
    ''' Upper limit for the radiated level. A row whose radiated LP exceeds it is discarded.
    ''' </summary>
    Private miLwaAB As Double
    ''' <summary>
    ''' Upper limit for the flow level, applied the same way to the flow LP.
    ''' </summary>
    Private miLwaST As Double

    ' Variables de salida
    Private limVs As Integer()

    ' Métodos asociados a las variables
    ' -- Informativos

    Public ReadOnly Property Mensaje() As String
        Get
            Mensaje = miMensaje
        End Get
    End Property

    Public ReadOnly Property Contador() As Integer
        Get
            ' Number of rows added to REGULADORES since the last Iniciame; unaEBEP increments it
            ' only when it actually adds a row.
            Contador = miConteo
        End Get
    End Property

    Public ReadOnly Property Total() As Integer
        Get
            Total = miTotal
        End Get
    End Property

    ' -- Entradas
    Public WriteOnly Property Modelo() As String
        Set(value As String)
            miModelo = value
        End Set
    End Property

    Public WriteOnly Property Aire() As String
        Set(value As String)
            miAire = value
        End Set
    End Property
    Public WriteOnly Property Motor() As String
        Set(value As String)
            miMotor = value
        End Set
    End Property
    Public WriteOnly Property MotorTexto() As String
        Set(value As String)
            miMotorTexto = value
        End Set
    End Property

    Public WriteOnly Property ZSQ() As String
        Set(value As String)
            miZSQ = value
        End Set
    End Property

    Public WriteOnly Property DS() As String
        Set(value As String)
            miDS = value
        End Set
    End Property

    Public WriteOnly Property DiametroX() As Integer
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property
 

    Public WriteOnly Property Diametro() As Integer
        Set(value As Integer)
            miDiametro = value
        End Set
    End Property

    Public WriteOnly Property VZU() As Integer
        Set(value As Integer)
            miVzu = value
        End Set
    End Property

    Public WriteOnly Property VZUbis() As Integer
        Set(value As Integer)
            miVzuBis = value
        End Set
    End Property

    Public WriteOnly Property VS() As Double
        Set(value As Double)
            miVs = value
        End Set
    End Property

    Public WriteOnly Property VSbis() As Double
        Set(value As Double)
            miVsBis = value
        End Set
    End Property

    ''' <summary>
    ''' Must hold at least two values before llenaModelos: index 0 is the lower and index 1 the
    ''' upper VK limit, both read for every row.
    ''' </summary>
    Public WriteOnly Property limitesVS() As Integer()
        Set(value As Integer())
            limVs = value
        End Set
    End Property

    Public WriteOnly Property AP() As Double
        Set(value As Double)
            miAP = value
        End Set
    End Property

    Public WriteOnly Property LwaAB() As Double
        Set(value As Double)
            miLwaAB = value
        End Set
    End Property

    Public WriteOnly Property LwaST() As Double
        Set(value As Double)
            miLwaST = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the results table itself. Rows accumulate across llenaModelos calls until Iniciame
    ''' clears REGULADORES.
    ''' </summary>
    Public Function getModelos() As DataTable
        ' The caller receives the live table, so rows it edits or deletes change this instance's
        ' results too.
        getModelos = dtModelos
    End Function

    ' ------------------------------------------------------------------------------------------------
    ' Constructores / Destructores
    ' ------------------------------------------------------------------------------------------------
    Public Sub New()
        ' CONSTRUCTOR
        dtModelos = New DataTable
        ' Both tables start empty here; creaPatron and creaModelos add their columns further down
        ' in the constructor.
        dtPatron = New DataTable
        reguladores = SLdata.sacaModelos
        ruidoflujo = SLdata.sacaRuidoFlujo
        ruidoradiado = SLdata.sacaRuidoRadiado

        ' The schemas must exist before Iniciame or nuevalinea write rows by column name, so both
        ' builders run during construction.
        creaPatron()
        creaModelos()

    End Sub

    ' ------------------------------------------------------------------------------------------------
    ' Métodos públicos
    ' ------------------------------------------------------------------------------------------------
    ' Cálculo
    Public Sub Iniciame()
        ' Calcula todos lo modelos que cumplen las condiciones de entrada
        dtPatron.Rows.Clear()
        ' Iniciame computes no results itself; llenaModelos must be called after it, and the
        ' progress counter is reset only here.
        dtModelos.Rows.Clear()
        ' PATRON is built from the current Modelo, Diametro and DiametroX, so those inputs must be
        ' set before this call.
        llenaPatron()
        ' inicializar la variable de progreso
        miConteo = 0
    End Sub

    ' ------------------------------------------------------------------------------------------------
    ' Métodos privados
    ' ------------------------------------------------------------------------------------------------
    ' Preparativos ----------------------------------------------------------------
    Private Sub creaPatron()
        ' Prepara el data table con los modelos que !potencialmente! encajan con las caracteristicas
        ' Según las solicitudes del usuario.
        With dtPatron
            .TableName = "PATRON"
            .Columns.Add("MODELO", GetType(String))
            .Columns.Add("D", GetType(Integer))
            .AcceptChanges()
        End With
    End Sub

    Private Sub creaModelos()

        ' Crea el Datatable donde se van a guardar las salidas de todos los modelos que encajaráan
        With dtModelos
            ' Columns are read by name in nuevalinea, unaEBEP and by callers. DataTable name
            ' lookup ignores case, so nuevalinea's "Aire" reaches AIRE.
            .TableName = "REGULADORES"
            With .Columns
                .Add("MODELO", GetType(String))
                .Add("D", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("AP", GetType(Double))
                .Add("LWAst", GetType(Double))
                .Add("LWAab", GetType(Double))
                .Add("VK", GetType(Double))
                .Add("VZU", GetType(Double))
                .Add("VZUmin", GetType(Double))
                .Add("VZUmax", GetType(Double))
                .Add("F63str", GetType(Double))
                .Add("F125str", GetType(Double))
                .Add("F250str", GetType(Double))
                .Add("F500str", GetType(Double))
                .Add("F1000str", GetType(Double))
                .Add("F2000str", GetType(Double))
                .Add("F4000str", GetType(Double))
                .Add("F8000str", GetType(Double))
                .Add("F63ab", GetType(Double))
                .Add("F125ab", GetType(Double))
                .Add("F250ab", GetType(Double))
                .Add("F500ab", GetType(Double))
                .Add("F1000ab", GetType(Double))
                .Add("F2000ab", GetType(Double))
                .Add("F4000ab", GetType(Double))
                .Add("F8000ab", GetType(Double))
                .Add("ZSQ", GetType(String))
                .Add("DS", GetType(String))
                ' FDS, PRECIO and PG only ever receive the defaults from nuevalinea in this class.
                .Add("FDS", GetType(String))
                .Add("AIRE", GetType(String))
                .Add("PRECIO", GetType(Double))
                .Add("PG", GetType(String))
                .Add("MOTOR", GetType(String))
                .Add("MOTORTEXTO", GetType(String))
                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))

            End With
            .AcceptChanges()
        End With
    End Sub

    ''' <summary>
    ''' Iniciame clears PATRON first, so each call holds only the sizes that match the current
    ''' inputs.
    ''' </summary>
    Private Sub llenaPatron()
        ' Llena la tabla patron con aquellos modelos que !potencialmente! encajan con 
        ' las caracteristicas de los deseos del usuario.
        Dim actModelo As DataRow()
        Dim linea As DataRow
        Dim filtro As String

        ' Example: Modelo "M", Diametro 250 and DiametroX 1 give "rc_modelo = 'M' AND rc_Diametro
        ' <= 250". With Diametro 0 the filter is the model alone, so every size of that model
        ' becomes a candidate.
        filtro = "rc_modelo = '" & miModelo & "'"
        If miDiametro <> 0 Then
            Select Case miDiametroX
                Case 0
                    filtro = filtro & " AND rc_Diametro = " & miDiametro
                Case 1
                    filtro = filtro & " AND rc_Diametro <= " & miDiametro
                Case 2
                    filtro = filtro & " AND rc_Diametro >= " & miDiametro
            End Select
        End If

        ' Obtiene todas las dimensiones posibles del modelo elegido por el usuario
        actModelo = reguladores.Tables(1).Select(filtro)

        ' One PATRON row is made per matching catalogue row, in the order Select returns them, so
        ' duplicate catalogue rows give duplicate candidates.
        For Each linea In actModelo
            ' Crea la línea de salida del patrón.
            Dim salidita As DataRow
            salidita = dtPatron.NewRow
            With salidita
                .Item("MODELO") = linea.Item("rc_modelo")
                .Item("D") = linea.Item("rc_Diametro")
            End With
            ' Inserta la línea
            dtPatron.Rows.Add(salidita)
        Next

    End Sub

    ' Cálculos ----------------------------------------------------------------
    Public Sub llenaModelos()
        ' recorre todas las líneas del patrón, 
        ' deriva el resto de los datos de entrada y salida de la sumatoria
        ' y los mete en la tabla "modelos".
        For Each linea In Me.dtPatron.Rows
            ' First pass uses the primary operating point.
            unaEBEP(linea, miVzu, miVs)
            ' If either second value is nonzero, a second row is computed for the same size.
            ' Example: VZU 500 and VZUbis 800 can give two rows per diameter, one for each
            ' airflow.
            If miVzuBis <> 0 Or miVsBis <> 0 Then
                unaEBEP(linea, miVzuBis, miVsBis)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one result row for a candidate at one operating point and derives its velocities. It
    ''' then checks VK against limVs, looks up flow and radiated noise, and adds the row only if it
    ''' passes both level limits and a flow-noise row was found.
    ''' </summary>
    Private Sub unaEBEP(linea As DataRow, esteVZU As Integer, esteVS As Double)
        ' Copia los datos del regulador seleccionado
        Dim actModelo As DataRow

        ' The row comes from NewRow and stays detached until Rows.Add at the end, so any Exit Sub
        ' or failed check simply discards it without touching the table.
        actModelo = nuevalinea(Me.dtModelos)
        ' Copia los datos de la línea al mismo.
        actModelo.Item("MODELO") = linea.Item("MODELO")
        actModelo.Item("D") = linea.Item("D")

        ' Deriva el resto de datos a partir de los seleccionados.
        actModelo.Item("AREA") = Math.Round(Math.PI * (CInt(actModelo.Item("D")) - 3) ^ 2 / 4 / 1000000, 3)
        actModelo.Item("AIRE") = miAire
        actModelo.Item("MOTOR") = miMotor
        actModelo.Item("MOTORTEXTO") = miMotorTexto
        ' Only the exact text "SI" counts as yes; any other value, including Nothing, leaves the
        ' column empty.
        If miZSQ = "SI" Then
            actModelo.Item("ZSQ") = "ZS"
        Else
            actModelo.Item("ZSQ") = ""
        End If
        If miDS = "SI" Then
            actModelo.Item("DS") = "DS"
        Else
            actModelo.Item("DS") = ""
        End If

        ' Only one of each pair needs to be given. A zero VZU is derived from VS through VVarea
        ' with flag 0, and a zero VS gives VK from VZU with flag 1. Nonzero inputs are taken as
        ' they are.
        If esteVZU = 0 Then
            actModelo.Item("VZU") = calGen.VVarea(Math.PI * (CInt(actModelo.Item("D")) - 3) ^ 2 / 4, esteVS, 0) ' Velocidad del aire a VS en el área de la válvula, obviando el plug.
        Else
            actModelo.Item("VZU") = esteVZU
        End If

        If esteVS = 0 Then
            actModelo.Item("VK") = calGen.VVarea(Math.PI * (CInt(actModelo.Item("D")) - 3) ^ 2 / 4, esteVZU, 1) ' Velocidad estándar en el área de la válvula, obviando el plug.
        Else
            actModelo.Item("VK") = esteVS
        End If
        ' The airflow limits are derived from the VK limits with flag 0, the same conversion used
        ' for VZU from VS above.
        actModelo.Item("VZUmin") = calGen.VVarea(Math.PI * (CInt(actModelo.Item("D")) - 3) ^ 2 / 4, limVs(0), 0)
        actModelo.Item("VZUmax") = calGen.VVarea(Math.PI * (CInt(actModelo.Item("D")) - 3) ^ 2 / 4, limVs(1), 0)

        ' Must be set before the noise lookups, which read AP back from this row.
        actModelo.Item("AP") = miAP


        ' mira si está dentro de VK
        If actModelo.Item("VK") >= limVs(0) And actModelo.Item("VK") <= limVs(1) Then
            ' The VK range check above is inclusive, so a VK equal to either limit passes. Outside
            ' the range the row is dropped before any noise lookup.
            Dim regFlujo As DataRow
            Dim regRadiado As DataRow
            ' busca redondos
            regFlujo = buscaRedondoFlujo(actModelo)
            ' Both lookups run before either result is used. Each returns Nothing when the noise
            ' table has no exact row and cannot bracket the operating point.
            regRadiado = buscaRedondoRadiado(actModelo)
            ' busca Salida String - Flujo

            If regFlujo IsNot Nothing Then
                ' Mete los datos de Flujo-String
                actModelo.Item("F63str") = regFlujo.Item("f63")
                actModelo.Item("F125str") = regFlujo.Item("f125")
                actModelo.Item("F250str") = regFlujo.Item("f250")
                actModelo.Item("F500str") = regFlujo.Item("f500")
                actModelo.Item("F1000str") = regFlujo.Item("f1000")
                actModelo.Item("F2000str") = regFlujo.Item("f2000")
                actModelo.Item("F4000str") = regFlujo.Item("f4000")
                actModelo.Item("F8000str") = regFlujo.Item("f8000")

                ' Fija las bandas de frecuencia
                calGen.fijaSTR(actModelo, 15)

                ' LP from the matched or interpolated row becomes the flow level; fijaSTR has
                ' already run on the copied bands.
                actModelo.Item("LWAst") = regFlujo.Item("LP")

                ' The comparison is strict, so a level equal to LwaST is kept. Because the field
                ' starts at 0, LwaST must be set or any positive level rejects the row.
                If actModelo.Item("LWAst") > miLwaST Then
                    Exit Sub
                End If
            End If

            ' busca Salida Aerodynamic Breakout - Radiado
            If regRadiado IsNot Nothing Then
                ' Mete los datos de Radiado
                actModelo.Item("F63ab") = regRadiado.Item("f63")
                actModelo.Item("F125ab") = regRadiado.Item("f125")
                actModelo.Item("F250ab") = regRadiado.Item("f250")
                actModelo.Item("F500ab") = regRadiado.Item("f500")
                actModelo.Item("F1000ab") = regRadiado.Item("f1000")
                actModelo.Item("F2000ab") = regRadiado.Item("f2000")
                actModelo.Item("F4000ab") = regRadiado.Item("f4000")
                actModelo.Item("F8000ab") = regRadiado.Item("f8000")

                ' Fija las bandas de frecuencia
                calGen.fijaAB(actModelo, 15)

                ' Same step for the radiated level, after fijaAB has processed the ab bands.
                actModelo.Item("LWAab") = regRadiado.Item("LP")

                ' A level equal to LwaAB is kept; the same zero-default caveat applies as for
                ' LwaST.
                If actModelo.Item("LWAab") > miLwaAB Then
                    Exit Sub
                End If
            End If
            ' Inserta la línea
            ' The code is model and size, as clsMBM gives it.
            actModelo.Item("CODIGO") = $"{actModelo.Item("MODELO").ToString.Trim}-{actModelo.Item("D").ToString.Trim}"
            ' The description is the one the screen gives the project line (frmEBEP.GrabarLinea).
            actModelo.Item("TEXTO") = $"{actModelo.Item("MODELO").ToString.Trim}{vbNewLine}NW = {actModelo.Item("D").ToString.Trim}{vbNewLine}{actModelo.Item("AIRE").ToString.Trim}{vbNewLine}{actModelo.Item("DS").ToString.Trim} {actModelo.Item("ZSQ").ToString.Trim}"
            ' Example: MODELO "M" and D 200 give CODIGO "M-200", and TEXTO lists model, "NW =
            ' 200", air, then DS and ZSQ on separate lines. The row is added only when flow noise
            ' was found; missing radiated noise leaves the ab bands and LWAab at 0 and does not
            ' block it.
            If regFlujo IsNot Nothing Then
                dtModelos.Rows.Add(actModelo)
                ' The counter tracks only rows actually added.
                miConteo += 1
            End If
        End If


    End Sub


    ''' <summary>
    ''' Gives every typed column a default, so later reads and the noise filters never meet DBNull.
    ''' CODIGO and TEXTO stay null until unaEBEP fills them. The returned row is detached from the
    ''' table.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        ' Crea una nueva línea en el data table.
        nuevalinea = dtModelos.NewRow
        nuevalinea.Item("MODELO") = ""
        ' "Aire" matches the AIRE column because DataTable column names are case-insensitive.
        nuevalinea.Item("Aire") = ""
        nuevalinea.Item("D") = 0
        nuevalinea.Item("AREA") = 0
        nuevalinea.Item("VZU") = 0
        nuevalinea.Item("VZUmin") = 0
        nuevalinea.Item("VZUmax") = 0
        nuevalinea.Item("VK") = 0
        nuevalinea.Item("AP") = 0
        nuevalinea.Item("F63str") = 0
        nuevalinea.Item("F125str") = 0
        nuevalinea.Item("F250str") = 0
        nuevalinea.Item("F500str") = 0
        nuevalinea.Item("F1000str") = 0
        nuevalinea.Item("F2000str") = 0
        nuevalinea.Item("F4000str") = 0
        nuevalinea.Item("F8000str") = 0
        nuevalinea.Item("LWAst") = 0
        nuevalinea.Item("F63ab") = 0
        nuevalinea.Item("F125ab") = 0
        nuevalinea.Item("F250ab") = 0
        nuevalinea.Item("F500ab") = 0
        nuevalinea.Item("F1000ab") = 0
        nuevalinea.Item("F2000ab") = 0
        nuevalinea.Item("F4000ab") = 0
        nuevalinea.Item("F8000ab") = 0
        nuevalinea.Item("LWAab") = 0
        nuevalinea.Item("ZSQ") = ""
        nuevalinea.Item("DS") = ""
        nuevalinea.Item("FDS") = ""
        nuevalinea.Item("MOTOR") = ""
        nuevalinea.Item("MOTORTEXTO") = ""
        nuevalinea.Item("PRECIO") = 0
        nuevalinea.Item("PG") = ""

    End Function

    ''' <summary>
    ''' Returns the flow-noise row for the result row's operating point. It first tries an exact
    ''' match on model, air, ZSQ, diameter, VZU and AP. Otherwise it resolves the nearest tabulated
    ''' VZU below and above through buscaRedondoFlujoLimites and blends them with InterVZU. It
    ''' returns Nothing when either bracket cannot be built.
    ''' </summary>
    Public Function buscaRedondoFlujo(lineaACT As DataRow) As DataRow
        ' Con esta función se buscan las líneas de 63,125,250,500 y 1000 con
        ' una sola línea.
        Dim Modelo As String = "EBE"

        ' Air, diameter, VZU and AP are taken from the result row, so unaEBEP must fill them
        ' before calling.
        Dim Aire As String = lineaACT.Item("Aire")
        Dim Diametro As String = lineaACT.Item("D")
        ' VZU and AP are Double in the result row and become Integers here, so the filters compare
        ' whole numbers; a VZU of 512.6 is looked up as 513.
        Dim Vzu As Integer = lineaACT.Item("VZU")
        Dim AP As Integer = lineaACT.Item("AP")
        ' The raw ZSQ input is used here, not the "ZS" or empty text written into the row.
        Dim ZSQ As String = miZSQ

        ' Busca todas las lineas del frecuencimetro que cumple con las condiciones del
        ' modelo, aire, ZSQ, DS y diámetro
        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + Diametro + " AND VZU =" + CStr(Vzu) + " AND AP =" + CStr(AP)
        Dim actModelo As DataRow()
        ' On an exact match the first row found is returned without interpolation.
        actModelo = ruidoflujo.Tables(1).Select(filtro)
        If actModelo.Length > 0 Then
            buscaRedondoFlujo = actModelo(0)
            Exit Function
        Else
            Dim alM As DataRow
            Dim alMax As DataRow
            ' Example: target VZU 700 with tabulated 500 and 1000 gives VzuMin 500 and VzuMax
            ' 1000. The lower bracket is resolved first, and Nothing there skips the upper lookup.
            alM = buscaRedondoFlujoLimites(lineaACT, Modelo, Aire, ZSQ, Diametro, VzuMin(Modelo, Aire, ZSQ, Diametro, Vzu), AP)
            If alM Is Nothing Then
                buscaRedondoFlujo = Nothing
                Exit Function
            Else
                alMax = buscaRedondoFlujoLimites(lineaACT, Modelo, Aire, ZSQ, Diametro, VzuMax(Modelo, Aire, ZSQ, Diametro, Vzu), AP)
                If alMax Is Nothing Then
                    buscaRedondoFlujo = Nothing
                    Exit Function

                ElseIf (alM.Item("VK") = alMax.Item("VK") And alM.Item("VZU") = alMax.Item("VZU")) = True Then
                    ' Equal VK and VZU occur when the target VZU is itself tabulated, so both
                    ' brackets come from the same query; interpolating over a zero-width VZU span
                    ' is skipped.
                    buscaRedondoFlujo = alM
                    Exit Function
                Else
                    ' InterVZU uses the result row's own VZU as the target between the two
                    ' brackets' VZU values.
                    buscaRedondoFlujo = InterVZU(lineaACT, alM, alMax)
                    Exit Function
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' For one tabulated VZU, returns the row at exactly AP or, failing that, an InterAP blend of
    ''' the nearest rows below and above AP. There is no extrapolation: an AP outside the tabulated
    ''' range gives Nothing.
    ''' </summary>
    Public Function buscaRedondoFlujoLimites(lineaACT As DataRow, Modelo As String, Aire As String, ZSQ As String, Diametro As Integer, Vzu As Integer, AP As Integer) As DataRow


        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP =" + CStr(AP)
        Dim actModelo As DataRow()
        Dim actModeloMINlist As DataRow()
        Dim actModeloMAXlist As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow

        ' busca solo de ese AP
        actModelo = ruidoflujo.Tables(1).Select(filtro, "AP DESC")
        If actModelo.Length > 0 Then
            ' All rows found here share the same AP, so the sort only decides which duplicate is
            ' returned: the last one.
            buscaRedondoFlujoLimites = actModelo(actModelo.Length - 1)
            Exit Function
        End If

        ' busca el de menos AP
        actModeloMINlist = ruidoflujo.Tables(1).Select("modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP <" + CStr(AP), "AP DESC")
        ' busca el de mas AP
        actModeloMAXlist = ruidoflujo.Tables(1).Select("modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP >" + CStr(AP), "AP ASC")

        ' Example: tabulated AP 100, 200 and 400 with target 250 give a lower list starting at 200
        ' and an upper list starting at 400. A target of 50 leaves the lower list empty, so
        ' Nothing is returned.
        If actModeloMINlist.Length = 0 Or actModeloMAXlist.Length = 0 Then
            buscaRedondoFlujoLimites = Nothing
            Exit Function
        End If

        ' Because of the sort orders, element 0 of each list is the tabulated AP nearest to the
        ' target on that side.
        actModeloMIN = actModeloMINlist(0)
        actModeloMAX = actModeloMAXlist(0)
        ' The InterAP result keeps the lower row's VK and VZU, which buscaRedondoFlujo compares
        ' between its two brackets.
        buscaRedondoFlujoLimites = InterAP(lineaACT, actModeloMIN, actModeloMAX)
        Exit Function


    End Function

    ''' <summary>
    ''' Largest tabulated VZU not above the target for this model, air, ZSQ and diameter, across all
    ''' AP values. It returns 0 when none exists, and that 0 then goes into the Limites filter as
    ''' VZU = 0.
    ''' </summary>
    Public Function VzuMin(Modelo As String, Aire As String, ZSQ As String, Diametro As Integer, Vzu As Integer) As Integer

        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + CStr(Diametro) + " AND VZU <=" + CStr(Vzu)
        Dim actModelo As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow


        actModelo = ruidoflujo.Tables(1).Select(filtro, "VZU DESC")
        If actModelo.Length > 0 Then
            VzuMin = CInt(actModelo(0).Item("VZU"))
        Else
            VzuMin = 0
        End If

    End Function

    ''' <summary>
    ''' Smallest tabulated VZU not below the target; equals the target when it is tabulated, and 0
    ''' when every tabulated value is lower.
    ''' </summary>
    Public Function VzuMax(Modelo As String, Aire As String, ZSQ As String, Diametro As Integer, Vzu As Integer) As Integer

        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND ZSQ ='" + ZSQ + "' AND Diametro =" + CStr(Diametro) + " AND VZU >=" + CStr(Vzu)
        Dim actModelo As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow

        actModelo = ruidoflujo.Tables(1).Select(filtro, "VZU ASC")
        If actModelo.Length > 0 Then
            VzuMax = CInt(actModelo(0).Item("VZU"))
        Else
            VzuMax = 0
        End If

    End Function

    ''' <summary>
    ''' Same search as buscaRedondoFlujo but over the radiated data, with DS in place of ZSQ; the
    ''' result feeds the ab bands and LWAab.
    ''' </summary>
    Public Function buscaRedondoRadiado(lineaACT As DataRow) As DataRow
        ' Con esta función se buscan las líneas de 63,125,250,500 y 1000 con
        ' una sola línea.
        Dim Modelo As String = "EBE"

        Dim Aire As String = lineaACT.Item("Aire")
        ' The raw DS input is used as the filter value, not the "DS" or empty text in the row.
        Dim DS As String = miDS
        Dim Diametro As String = lineaACT.Item("D")
        Dim Vzu As Integer = lineaACT.Item("VZU")
        Dim AP As Integer = lineaACT.Item("AP")

        ' Busca todas las lineas del frecuencimetro que cumple con las condiciones del
        ' modelo, aire, DS y diámetro
        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + Diametro + " AND VZU =" + CStr(Vzu) + " AND AP =" + CStr(AP)
        Dim actModelo As DataRow()
        actModelo = ruidoradiado.Tables(1).Select(filtro)
        If actModelo.Length > 0 Then
            buscaRedondoRadiado = actModelo(0)
            Exit Function
        Else
            Dim alM As DataRow
            Dim alMax As DataRow
            ' Lower and upper VZU brackets come from the radiated data through the Ra variants, so
            ' flow and radiated brackets can differ for the same row.
            alM = buscaRedondoRadiadoLimites(lineaACT, Modelo, Aire, DS, Diametro, VzuMinRa(Modelo, Aire, DS, Diametro, Vzu), AP)
            If alM Is Nothing Then
                buscaRedondoRadiado = Nothing
                Exit Function
            Else
                alMax = buscaRedondoRadiadoLimites(lineaACT, Modelo, Aire, DS, Diametro, VzuMaxRa(Modelo, Aire, DS, Diametro, Vzu), AP)
                If alMax Is Nothing Then
                    buscaRedondoRadiado = Nothing
                    Exit Function

                ElseIf (alM.Item("VK") = alMax.Item("VK") And alM.Item("VZU") = alMax.Item("VZU")) = True Then
                    ' Same-point case, as in the flow search: both brackets share VK and VZU, so
                    ' no VZU interpolation is done.
                    buscaRedondoRadiado = alM
                    Exit Function
                Else
                    ' Blends the two radiated brackets over VZU, targeting the result row's VZU.
                    buscaRedondoRadiado = InterVZU(lineaACT, alM, alMax)
                    Exit Function
                End If
            End If
        End If


    End Function

    ''' <summary>
    ''' Radiated counterpart of buscaRedondoFlujoLimites: exact AP first, otherwise InterAP between
    ''' the nearest lower and higher AP, and Nothing if either side is missing.
    ''' </summary>
    Public Function buscaRedondoRadiadoLimites(lineaACT As DataRow, Modelo As String, Aire As String, DS As String, Diametro As Integer, Vzu As Integer, AP As Integer) As DataRow


        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP =" + CStr(AP)
        Dim actModelo As DataRow()
        Dim actModeloMINlist As DataRow()
        Dim actModeloMAXlist As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow

        ' busca solo de ese AP
        actModelo = ruidoradiado.Tables(1).Select(filtro, "AP DESC")
        If actModelo.Length > 0 Then
            ' All rows share the target AP, so only the choice among duplicates depends on the
            ' sort.
            buscaRedondoRadiadoLimites = actModelo(actModelo.Length - 1)
            Exit Function
        End If

        ' busca el de menos AP
        actModeloMINlist = ruidoradiado.Tables(1).Select("modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP <" + CStr(AP), "AP DESC")
        ' busca el de mas AP
        actModeloMAXlist = ruidoradiado.Tables(1).Select("modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + CStr(Diametro) + " AND VZU =" + CStr(Vzu) + " AND AP >" + CStr(AP), "AP ASC")

        ' No extrapolation: an AP below the lowest or above the highest tabulated value gives
        ' Nothing.
        If actModeloMINlist.Length = 0 Or actModeloMAXlist.Length = 0 Then
            buscaRedondoRadiadoLimites = Nothing
            Exit Function
        End If

        actModeloMIN = actModeloMINlist(0)
        actModeloMAX = actModeloMAXlist(0)
        buscaRedondoRadiadoLimites = InterAP(lineaACT, actModeloMIN, actModeloMAX)
        Exit Function


    End Function

    ''' <summary>
    ''' Largest radiated VZU not above the target for this model, air, DS and diameter, or 0 when
    ''' none exists.
    ''' </summary>
    Public Function VzuMinRa(Modelo As String, Aire As String, DS As String, Diametro As Integer, Vzu As Integer) As Integer

        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + CStr(Diametro) + " AND VZU <=" + CStr(Vzu)
        Dim actModelo As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow


        actModelo = ruidoradiado.Tables(1).Select(filtro, "VZU DESC")
        If actModelo.Length > 0 Then
            VzuMinRa = CInt(actModelo(0).Item("VZU"))
        Else
            VzuMinRa = 0
        End If

    End Function

    ''' <summary>
    ''' Smallest radiated VZU not below the target, or 0 when every tabulated value is lower.
    ''' </summary>
    Public Function VzuMaxRa(Modelo As String, Aire As String, DS As String, Diametro As Integer, Vzu As Integer) As Integer

        Dim filtro As String = "modelo ='" + Modelo + "' AND Aire ='" + Aire + "' AND DS ='" + DS + "' AND Diametro =" + CStr(Diametro) + " AND VZU >=" + CStr(Vzu)
        Dim actModelo As DataRow()
        Dim actModeloMIN As DataRow
        Dim actModeloMAX As DataRow

        actModelo = ruidoradiado.Tables(1).Select(filtro, "VZU ASC")
        If actModelo.Length > 0 Then
            VzuMaxRa = CInt(actModelo(0).Item("VZU"))
        Else
            VzuMaxRa = 0
        End If

    End Function

    ''' <summary>
    ''' Builds a one-row scratch table, so the blended values live in a DataRow that callers read by
    ''' column name like a noise-table row. The target is the result row's AP and the keys are the
    ''' two bracket rows' AP. Each band and LP goes through calGen.interpolar with a final argument
    ''' of 0.
    ''' </summary>
    Public Function InterAP(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow
        ' Obtiene los valores de las ap intermedias
        Dim NewDataTable As New DataTable()
        With NewDataTable.Columns
            ' The band and LP columns are Integer, so every interpolated value is stored as a
            ' whole number.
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
            .Add("LP", GetType(Integer))

        End With
        NewDataTable.AcceptChanges()

        Dim linActual As DataRow
        Dim linVK As DataRow

        ' Líneas donde se van a almacenar los datos intermedios
        ' crea las líneas de 
        linActual = NewDataTable.NewRow

        ' VK and VZU come from the lower row. Both brackets were found with the same VZU, and
        ' buscaRedondoFlujo compares these fields between its two results.
        linActual.Item("VK") = CDbl(linIN.Item("VK"))
        linActual.Item("VZU") = CDbl(linIN.Item("VZU"))
        linActual.Item("Ap") = CDbl(linAC.Item("AP"))
        linActual.Item("f63") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f63"), linSU.Item("f63"), 0)
        linActual.Item("f125") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f125"), linSU.Item("f125"), 0)
        linActual.Item("f250") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f250"), linSU.Item("f250"), 0)
        linActual.Item("f500") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f500"), linSU.Item("f500"), 0)
        linActual.Item("f1000") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f1000"), linSU.Item("f1000"), 0)
        linActual.Item("f2000") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f2000"), linSU.Item("f2000"), 0)
        linActual.Item("f4000") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f4000"), linSU.Item("f4000"), 0)
        linActual.Item("f8000") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("f8000"), linSU.Item("f8000"), 0)
        linActual.Item("LP") = calGen.interpolar(linAC.Item("AP"), linIN.Item("AP"), linSU.Item("AP"), linIN.Item("LP"), linSU.Item("LP"), 0)

        NewDataTable.Rows.Add(linActual)

        InterAP = linActual

    End Function

    ''' <summary>
    ''' Same pattern keyed on VZU. Its scratch table has no VK or VZU columns, so its rows carry
    ''' only the bands and LP, which is all unaEBEP reads.
    ''' </summary>
    Public Function InterVZU(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow
        ' Obtiene los valores de las VZU intermedias
        Dim NewDataTable As New DataTable()
        With NewDataTable.Columns
            .Add("f63", GetType(Integer))
            .Add("f125", GetType(Integer))
            .Add("f250", GetType(Integer))
            .Add("f500", GetType(Integer))
            .Add("f1000", GetType(Integer))
            .Add("f2000", GetType(Integer))
            .Add("f4000", GetType(Integer))
            .Add("f8000", GetType(Integer))
            .Add("LP", GetType(Integer))

        End With
        NewDataTable.AcceptChanges()
        ' Líneas donde se van a almacenar los datos intermedios
        ' crea las líneas de 
        Dim linActual As DataRow

        linActual = NewDataTable.NewRow

        ' The target is the result row's VZU, and the keys are the VZU values of the two bracket
        ' rows passed in.
        linActual.Item("f63") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f63"), linSU.Item("f63"), 0)
        linActual.Item("f125") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f125"), linSU.Item("f125"), 0)
        linActual.Item("f250") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f250"), linSU.Item("f250"), 0)
        linActual.Item("f500") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f500"), linSU.Item("f500"), 0)
        linActual.Item("f1000") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f1000"), linSU.Item("f1000"), 0)
        linActual.Item("f2000") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f2000"), linSU.Item("f2000"), 0)
        linActual.Item("f4000") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f4000"), linSU.Item("f4000"), 0)
        linActual.Item("f8000") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("f8000"), linSU.Item("f8000"), 0)
        linActual.Item("LP") = calGen.interpolar(linAC.Item("VZU"), linIN.Item("VZU"), linSU.Item("VZU"), linIN.Item("LP"), linSU.Item("LP"), 0)

        NewDataTable.Rows.Add(linActual)

        InterVZU = linActual

    End Function

    ''' <summary>
    ''' Same pattern keyed on VK, producing the eight bands only, with no LP column.
    ''' </summary>
    Public Function InterVS(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow
        ' Obtiene los valores de las VK intermedias
        Dim NewDataTable As New DataTable()
        With NewDataTable.Columns
            .Add("f63", GetType(Integer))
            .Add("f125", GetType(Integer))
            .Add("f250", GetType(Integer))
            .Add("f500", GetType(Integer))
            .Add("f1000", GetType(Integer))
            .Add("f2000", GetType(Integer))
            .Add("f4000", GetType(Integer))
            .Add("f8000", GetType(Integer))

        End With
        NewDataTable.AcceptChanges()
        ' Líneas donde se van a almacenar los datos intermedios
        ' crea las líneas de 
        Dim linActual As DataRow
        Dim linVZU As DataRow

        linActual = NewDataTable.NewRow

        linActual.Item("f63") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f63"), linSU.Item("f63"), 0)
        linActual.Item("f125") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f125"), linSU.Item("f125"), 0)
        linActual.Item("f250") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f250"), linSU.Item("f250"), 0)
        linActual.Item("f500") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f500"), linSU.Item("f500"), 0)
        linActual.Item("f1000") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f1000"), linSU.Item("f1000"), 0)
        linActual.Item("f2000") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f2000"), linSU.Item("f2000"), 0)
        linActual.Item("f4000") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f4000"), linSU.Item("f4000"), 0)
        linActual.Item("f8000") = calGen.interpolar(linAC.Item("VK"), linIN.Item("VK"), linSU.Item("VK"), linIN.Item("f8000"), linSU.Item("f8000"), 0)

        NewDataTable.Rows.Add(linActual)

        InterVS = linActual

    End Function

End Class
End Namespace
