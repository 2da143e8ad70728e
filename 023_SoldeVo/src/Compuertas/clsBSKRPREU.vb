' Selects and rates BSKRPREU gate sizes. The constructor loads the model catalogue, the texts and
' the empty table schemas. Iniciame then loads the coefficients and copies the matching pattern
' rows, and misModelos turns each pattern row into a rated result. Diameter, search mode, length,
' EJECUTA and ACTUADOR must be set before Iniciame, because llenaPatron reads them there; the
' operating point, limits, ASG and NuevoCodigo are read during misModelos. For each pattern row,
' unaBK derives VZU, VS, AP and two sound power levels from whichever input was given, spreads the
' levels over eight octave bands and keeps the row only if lineaValida accepts it. Kept rows go
' both into dtModelos and, as objects, into the list that getBSKRPREU returns.
Imports System.Math

Imports SoldeVo.Compuertas.clsGlobales
Imports SoldeVo.calculo
Imports SoldeVo.datos
Namespace Compuertas
Public Class clsBSKRPREU
    Implements IBSKRPREU
    Protected calGen As New clsGeneral
    Protected SLdata As New clsDatosBK

    '-------ARRAY STRUCT FRs---------
    Private Structure Frs
        Dim Modelo As String
        Dim F63 As Double
        Dim F125 As Double
        Dim F250 As Double
        Dim F500 As Double
        Dim F1000 As Double
        Dim F2000 As Double
        Dim F4000 As Double
        Dim F8000 As Double
    End Structure
    ''' <summary>
    ''' Built once in the constructor by cargaFrs and only read afterwards through showFrs.
    ''' </summary>
    Private listFrs As List(Of Frs)
    ''' <summary>
    ''' Holds the pattern rows for the current search; llenaPatron clears and refills it on each
    ''' Iniciame call.
    ''' </summary>
    Private dtPatron As DataTable
    Private dtModelos As DataTable
    ''' <summary>
    ''' Model catalogue loaded once in the constructor; llenaPatron only queries its second table
    ''' (index 1).
    ''' </summary>
    Private Compuertas As New DataSet
    ''' <summary>
    ''' Coefficient set loaded by Iniciame; buscaCoeBK searches its second table by NW and ASG.
    ''' </summary>
    Protected Coef As New DataSet
    Private listBSKRPREU As List(Of objBSKRPREU)
    ''' <summary>
    ''' Number of rows added to dtModelos since the last reset; Iniciame and llenaModelos both set
    ''' it back to zero.
    ''' </summary>
    Private miConteo As Integer

    'Global Varaibles
    Private miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' Becomes True when any computed row has VS above 10. The check runs before lineaValida, so a
    ''' row that is later rejected can still set it.
    ''' </summary>
    Private miVsOut As Boolean
    Private miModelo As String
    Private miLongitud As Integer
    Private miDiametro As Integer
    Private miDiametroX As Integer
    Private miVzu As Integer
    Private miVs As Double
    Private miAP As Double
    Private miLwa As Double
    Private miEJECUTA As String
    Private miACTUADOR As String
    Private miASG As String
    ''' <summary>
    ''' When True, lineaValida skips every range check, so the four limit arrays are never read.
    ''' </summary>
    Private todos As Boolean = False
    ''' <summary>
    ''' Each limit array is read by limites with the inclusive minimum at index 0 and the maximum at
    ''' index 1.
    ''' </summary>
    Private limVzu() As Double
    Private limVs() As Double
    Private limAP() As Double
    Private limLwa() As Double

    'TEXTOS
    Private _textos As New DataTable
    Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
    Private _lengua As String = lengList.First()
    Protected _xCodigo As String
    ''' <summary>
    ''' VS bounds that VzuLim converts into VZU bounds through the free area of the smallest and
    ''' largest diameter.
    ''' </summary>
    Private _VsLim As Double() = {2, 15}
    Private _AptLim As Integer() = {0, 200}
    Private _LwaLim As Integer() = {10, 75}

    Public WriteOnly Property Idioma() As String Implements IBSKRPREU.Idioma
        Set(value As String)
            _lengua = value
            ' Falls back to the English texts when the chosen language returns no rows, so
            ' busTexto always searches a filled table as long as the English texts exist.
            Me._textos = If(SLdata.sacaTextosBSKRPREU(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPREU("EN"), SLdata.sacaTextosBSKRPREU(_lengua))
        End Set
    End Property

    Public WriteOnly Property NuevoCodigo() As String Implements IBSKRPREU.NuevoCodigo
        Set(value As String)
            ' Must hold at least twelve dash-separated parts before misModelos, because nuevalinea
            ' reads parts 0 to 11 for every result row.
            _xCodigo = value
        End Set
    End Property

    Public ReadOnly Property VsOut() As Boolean Implements IBSKRPREU.VsOut
        Get
            Return miVsOut
        End Get
    End Property

    Public ReadOnly Property Mensaje() As String Implements IBSKRPREU.Mensaje
        Get
            Return Me.miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador() As Integer Implements IBSKRPREU.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total() As Integer Implements IBSKRPREU.Total
        Get
            Return miTotal
        End Get
    End Property

    Public WriteOnly Property Modelo() As String Implements IBSKRPREU.Modelo
        Set(ByVal value As String)
            miModelo = value
        End Set
    End Property

    ''' <summary>
    ''' Compared against the clsGlobales.BusquedaDiam values in llenaPatron; any other value adds no
    ''' NW clause.
    ''' </summary>
    Public WriteOnly Property DiametroX() As Integer Implements IBSKRPREU.DiametroX
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property
    Public WriteOnly Property Diametro() As Integer Implements IBSKRPREU.Diametro
        Set(ByVal value As Integer)
            ' Zero disables diameter filtering in llenaPatron, so every NW in the catalogue
            ' passes.
            miDiametro = value
        End Set
    End Property
    Public WriteOnly Property Longitud() As Integer Implements IBSKRPREU.Longitud
        Set(ByVal value As Integer)
            miLongitud = value
        End Set
    End Property
    Public WriteOnly Property VZU() As Integer Implements IBSKRPREU.VZU
        Set(ByVal value As Integer)
            miVzu = value
        End Set
    End Property
    ''' <summary>
    ''' VZU and VS are read together in unaBK: if either is non-zero, the other is derived from it
    ''' and both take priority over AP and Lwa.
    ''' </summary>
    Public WriteOnly Property VS() As Double Implements IBSKRPREU.VS
        Set(ByVal value As Double)
            miVs = value
        End Set
    End Property
    Public WriteOnly Property AP() As Double Implements IBSKRPREU.AP
        Set(ByVal value As Double)
            miAP = value
        End Set
    End Property
    Public WriteOnly Property Lwa() As Double Implements IBSKRPREU.Lwa
        Set(ByVal value As Double)
            miLwa = value
        End Set
    End Property

    Public WriteOnly Property ASG() As String Implements IBSKRPREU.ASG
        Set(value As String)
            miASG = value
        End Set
    End Property
    Public WriteOnly Property EJECUTA() As String Implements IBSKRPREU.EJECUTA
        Set(value As String)
            miEJECUTA = value
        End Set
    End Property
    Public WriteOnly Property ACTUADOR() As String Implements IBSKRPREU.ACTUADOR
        Set(value As String)
            miACTUADOR = value
        End Set
    End Property
    Public WriteOnly Property limitesVZU() As Double() Implements IBSKRPREU.limitesVZU
        Set(value As Double())
            limVzu = value
        End Set
    End Property
    Public WriteOnly Property limitesVS() As Double() Implements IBSKRPREU.limitesVS
        Set(value As Double())
            limVs = value
        End Set
    End Property
    Public WriteOnly Property limitesAP() As Double() Implements IBSKRPREU.limitesAP
        Set(value As Double())
            limAP = value
        End Set
    End Property
    Public WriteOnly Property limitesLWA() As Double() Implements IBSKRPREU.limitesLWA
        Set(value As Double())
            limLwa = value
        End Set
    End Property
    Public WriteOnly Property todosReg() As Boolean Implements IBSKRPREU.todosReg
        Set(value As Boolean)
            todos = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by RowToObject. A row whose copy into an object fails is still in getModelos, so this
    ''' list can be shorter than Contador.
    ''' </summary>
    Public ReadOnly Property getBSKRPREU() As List(Of objBSKRPREU) Implements IBSKRPREU.getBSKRPREU
        Get
            Return listBSKRPREU
        End Get
    End Property
    Public ReadOnly Property getModelos() As DataTable Implements IBSKRPREU.getModelos
        Get
            Return dtModelos
        End Get
    End Property
    ''' <summary>
    ''' dtPatron and dtModelos must be created before creaPatron and creaModelos add their columns.
    ''' Compuertas and the texts are loaded only here, while Coef waits for Iniciame.
    ''' </summary>
    Public Sub New()
        listFrs = cargaFrs()
        dtModelos = New DataTable
        dtPatron = New DataTable
        listBSKRPREU = New List(Of objBSKRPREU)
        Compuertas = SLdata.sacaModelosBSKRPREU()
        Me._textos = If(SLdata.sacaTextosBSKRPREU(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPREU("EN"), SLdata.sacaTextosBSKRPREU(_lengua))
        creaPatron()
        creaModelos()
    End Sub

    Public Sub Iniciame() Implements IBSKRPREU.Iniciame
        Coef = SLdata.sacaCoeBSKRPREU()
        ' Coef is only loaded here, so Iniciame must run before misModelos.
        llenaPatron()
        ' Only the count is reset here; dtModelos and the object list are cleared when misModelos
        ' runs llenaModelos.
        miConteo = 0
    End Sub
    Public Sub misModelos() Implements IBSKRPREU.misModelos
        llenaModelos()
    End Sub


    Private Sub creaPatron()
        Me.dtPatron.TableName = "PATRON"
        With dtPatron.Columns
            .Add("MODELO", GetType(String))
            .Add("NW", GetType(Integer))
            .Add("L", GetType(Integer))
            .Add("EJECUTA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("AREA", GetType(Double))
            .Add("PESO", GetType(Double))
        End With
        ' Marks the new column-only schema as unchanged; the table holds no rows yet.
        dtPatron.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Result schema: flow and pressure values, total sound levels, eight band levels for each of
    ''' the two level kinds, descriptive texts and the twelve x-parts that make up the code.
    ''' </summary>
    Private Sub creaModelos()
        Me.dtModelos.TableName = "COMPUERTAS"
        With dtModelos.Columns
            .Add("MODELO", GetType(String))
            .Add("NW", GetType(Integer))
            .Add("L", GetType(Integer))
            .Add("AREA", GetType(Double))
            .Add("LIBRE", GetType(Double))
            .Add("PESO", GetType(Integer))
            .Add("ASG", GetType(String))
            .Add("EJECUTA", GetType(String))
            .Add("ACTUADOR", GetType(String))
            .Add("AP", GetType(Integer))
            .Add("LWAstr", GetType(Integer))
            .Add("LWAab", GetType(Integer))
            .Add("VS", GetType(Double))
            .Add("VZU", GetType(Integer))
            .Add("F63str", GetType(Integer))
            .Add("F125str", GetType(Integer))
            .Add("F250str", GetType(Integer))
            .Add("F500str", GetType(Integer))
            .Add("F1000str", GetType(Integer))
            .Add("F2000str", GetType(Integer))
            .Add("F4000str", GetType(Integer))
            .Add("F8000str", GetType(Integer))
            .Add("F63ab", GetType(Integer))
            .Add("F125ab", GetType(Integer))
            .Add("F250ab", GetType(Integer))
            .Add("F500ab", GetType(Integer))
            .Add("F1000ab", GetType(Integer))
            .Add("F2000ab", GetType(Integer))
            .Add("F4000ab", GetType(Integer))
            .Add("F8000ab", GetType(Integer))
            .Add("DLLVERSION", GetType(String))
            .Add("PRECIO", GetType(Double))
            .Add("PG", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DC_TEXTO", GetType(String))
            .Add("xTipo", GetType(String))
            .Add("xEjecucion", GetType(String))
            .Add("xNW", GetType(String))
            .Add("xL", GetType(String))
            .Add("xMaterial", GetType(String))
            .Add("xBarniz", GetType(String))
            .Add("xClapeta", GetType(String))
            .Add("xTemperaturadisparo", GetType(String))
            .Add("xActuador", GetType(String))
            .Add("xAccesorio", GetType(String))
            .Add("xMarcoadicional", GetType(String))
            .Add("xModulocampo", GetType(String))
        End With
        dtModelos.AcceptChanges()
    End Sub

    Private Sub llenaPatron()
        ' Example: Diametro 200 with mode Menores and Longitud 500 gives "MODELO = 'BSKRPREU' AND
        ' NW <= 200 AND L = 500 AND EJECUTA = '…' AND ACTUADOR = '…'".
        Dim mySel As String = String.Format("MODELO = '{0}'", "BSKRPREU")

        If Me.miDiametro <> 0 Then
            Select Case miDiametroX
                Case clsGlobales.BusquedaDiam.Unico
                    mySel += " AND NW = " & miDiametro
                Case clsGlobales.BusquedaDiam.Menores
                    mySel += " AND NW <= " & miDiametro
                Case clsGlobales.BusquedaDiam.Mayores
                    mySel += " AND NW >= " & miDiametro
                Case Else

            End Select
        End If
        ' Length, EJECUTA and ACTUADOR always filter, even when the diameter filter is off.
        mySel += String.Format(" AND L = {0} AND EJECUTA = '{1}' AND ACTUADOR = '{2}'", miLongitud, miEJECUTA, miACTUADOR)

        Dim filas As DataRow() = Compuertas.Tables(1).Select(mySel)
        ' Cleared before the import so that repeated Iniciame calls replace the pattern rows
        ' instead of adding to them.
        dtPatron.Rows.Clear()
        For Each dtrow As DataRow In filas
            dtPatron.ImportRow(dtrow)
        Next
    End Sub

    Private Sub llenaModelos()
        ' The object list, dtModelos, the count and the VsOut flag reset here.
        listBSKRPREU.Clear()
        dtModelos.Rows.Clear()
        miConteo = 0
        miVsOut = False
        For Each dtrow As DataRow In dtPatron.Rows
            ' Each pattern row yields at most one result row. miAP is a Double passed to an
            ' Integer parameter, so any fraction is rounded by the implicit conversion.
            unaBK(dtrow, miVzu, miVs, Me.miAP, Me.miLwa)
        Next
    End Sub

    ''' <summary>
    ''' Gives every column a default, so a row for which no input value was given still holds zeros
    ''' rather than nulls. ACTUADOR and EJECUTA come from the current settings, and ASG is "ASG"
    ''' only when miASG is "SI".
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim retLinea As DataRow
        retLinea = dtModelos.NewRow
        retLinea("MODELO") = ""
        retLinea("NW") = 0
        retLinea("L") = 0
        retLinea("PESO") = 0
        retLinea("ACTUADOR") = miACTUADOR
        retLinea("EJECUTA") = miEJECUTA
        retLinea("ASG") = If(miASG = "SI", "ASG", "")
        retLinea("AREA") = 0
        retLinea("LIBRE") = 0
        retLinea("VZU") = 0
        retLinea("VS") = 0
        retLinea("AP") = 0
        retLinea("LWAstr") = 0
        retLinea("LWAab") = 0
        retLinea("F63str") = 0
        retLinea("F125str") = 0
        retLinea("F250str") = 0
        retLinea("F500str") = 0
        retLinea("F1000str") = 0
        retLinea("F2000str") = 0
        retLinea("F4000str") = 0
        retLinea("F8000str") = 0
        retLinea("F63ab") = 0
        retLinea("F125ab") = 0
        retLinea("F250ab") = 0
        retLinea("F500ab") = 0
        retLinea("F1000ab") = 0
        retLinea("F2000ab") = 0
        retLinea("F4000ab") = 0
        retLinea("F8000ab") = 0
        retLinea("PRECIO") = 0
        retLinea("CODIGO") = ""
        retLinea("TEXTO") = ""
        retLinea("DC_TEXTO") = ""
        ' Stamps each result row with the assembly version of the running library.
        retLinea("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        retLinea("PG") = ""
        ' Part order fixes the x-columns: 0 type, 1 execution, 2 NW, 3 L and so on up to 11. Fewer
        ' than twelve parts makes the indexing below throw out of unaBK.
        Dim microdigito As String() = _xCodigo.Split("-"c)
        retLinea("xTipo") = microdigito(0)
        retLinea("xEjecucion") = microdigito(1)
        retLinea("xNw") = microdigito(2)
        retLinea("xL") = microdigito(3)
        retLinea("xMaterial") = microdigito(4)
        retLinea("xBarniz") = microdigito(5)
        retLinea("xClapeta") = microdigito(6)
        retLinea("xTemperaturadisparo") = microdigito(7)
        retLinea("xActuador") = microdigito(8)
        retLinea("xAccesorio") = microdigito(9)
        retLinea("xMarcoadicional") = microdigito(10)
        retLinea("xModulocampo") = microdigito(11)

        Return retLinea
    End Function

    Private Sub unaBK(linea As DataRow, esteVZU As Integer, esteVS As Double, esteAPT As Integer, esteLWA As Double)
        Dim miLin As DataRow = nuevalinea(dtModelos)
        miLin("MODELO") = linea("MODELO")
        miLin("NW") = linea("NW")
        miLin("L") = linea("L")
        miLin("PESO") = linea("PESO")
        miLin("AREA") = linea("AREA")
        ' The free area is taken equal to the full AREA of the pattern row.
        miLin("LIBRE") = linea("AREA")
        ' Type, NW and L parts of the code come from the pattern row and override those from
        ' NuevoCodigo; the other nine parts keep the caller's values.
        miLin("xTipo") = linea("MODELO")
        miLin("xNW") = linea("NW")
        miLin("xL") = linea("L")
        Dim miCoeDN As DataRow = buscaCoeBK(miLin)

        ' Input priority is VZU or VS first, then Lwa, then AP. When all four are zero, no branch
        ' runs and the flow and pressure values stay at the zeros set by nuevalinea.
        If esteVZU <> 0 Or esteVS <> 0 Then
            If esteVZU = 0 Then
                ' Area is a circle of diameter NW minus 2; for NW 200 that is π·198²/4 ≈ 30791. As
                ' used here, the last argument 0 returns a VZU and 1 returns a VS.
                miLin("VZU") = calGen.VVarea(PI * Math.Pow(CInt(miLin("NW")) - 2, 2) / 4, esteVS, 0)
            Else
                miLin("VZU") = esteVZU
            End If
            If esteVS = 0 Then
                miLin("VS") = calGen.VVarea(PI * Math.Pow(CInt(miLin("NW")) - 2, 2) / 4, esteVZU, 1)
            Else
                miLin("VS") = esteVS
            End If
            ' Both levels follow f·ln(VZU) + offset, and AP follows f105·VZU^f106, each rounded by
            ' miRedondeo to 0 digits; Log needs VZU above zero.
            miLin("LWAstr") = calGen.miRedondeo(miCoeDN("f102") * Log(miLin("VZU")) + miCoeDN("f101"), 0)
            miLin("LWAab") = calGen.miRedondeo(miCoeDN("f202") * Log(miLin("VZU")) + miCoeDN("f201"), 0)
            miLin("AP") = calGen.miRedondeo(miCoeDN("f105") * miLin("VZU") ^ miCoeDN("f106"), 0)

        ElseIf esteLWA <> 0 Then
            miLin("LWAstr") = esteLWA
            ' Inverts the LWAstr formula, VZU = exp((LWAstr − f101) / f102), rounded before VS, AP
            ' and LWAab are derived from it.
            miLin("VZU") = calGen.miRedondeo(Math.Exp((miLin("LWAstr") - miCoeDN("f101")) / miCoeDN("f102")), 0)
            miLin("VS") = calGen.VVarea(PI * Math.Pow(CInt(miLin("NW")) - 2, 2) / 4, miLin("VZU"), 1)

            miLin("AP") = calGen.miRedondeo(miCoeDN("f105") * miLin("VZU") ^ miCoeDN("f106"), 0)
            miLin("LWAab") = calGen.miRedondeo(miCoeDN("f202") * Log(miLin("VZU")) + miCoeDN("f201"), 0)

        ElseIf esteAPT <> 0 Then
            miLin("AP") = esteAPT
            ' Inverts AP = f105·VZU^f106, giving VZU = (AP / f105)^(1 / f106), rounded before the
            ' rest is derived.
            miLin("VZU") = calGen.miRedondeo(Math.Exp((Log(miLin("AP") / miCoeDN("f105"))) / miCoeDN("f106")), 0)
            miLin("VS") = calGen.VVarea(PI * Math.Pow(CInt(miLin("NW")) - 2, 2) / 4, miLin("VZU"), 1)

            miLin("LWAstr") = calGen.miRedondeo(miCoeDN("f102") * Log(miLin("VZU")) + miCoeDN("f101"), 0)
            miLin("LWAab") = calGen.miRedondeo(miCoeDN("f202") * Log(miLin("VZU")) + miCoeDN("f201"), 0)
        End If

        ' Floor of 10 on the total level, applied before FrLwa so that the band values are based
        ' on it.
        If miLin("LWAstr") < 10 Then miLin("LWAstr") = 10

        ' LWAab is not floored yet at this point; lineaValida floors it later, after its bands
        ' have been computed. Every band still gets its own floor of 10.
        FrLwa(miLin)
        'comprobación
        If miLin("VS") > 10 Then miVsOut = True
        If lineaValida(miLin) Then
            ' Code and texts are built only for rows that are kept, from the x-parts already set
            ' on the row.
            miLin("CODIGO") = creaCodigo(miLin)
            miLin("TEXTO") = sacaTexto(miLin)
            miLin("DC_TEXTO") = sacaTextoDC(miLin)
            dtModelos.Rows.Add(miLin)
            miConteo += 1
            RowToObject(miLin)
        End If

    End Sub

    Private Function lineaValida(linACT As DataRow) As Boolean
        Try

            If Not revisaLineaNumeros(linACT) Then Return False
            ' Flooring here changes the row itself, so the stored row keeps the raised values.
            If linACT("LWAstr") < 10 Then linACT("LWAstr") = 10
            If linACT("LWAab") < 10 Then linACT("LWAab") = 10

            If Not todos Then
                ' A zero value skips its range check, so rows without a computed value are not
                ' rejected for it.
                If linACT("VZU") <> 0 Then
                    If Not limites(linACT("VZU"), limVzu) Then Return False
                End If

                If linACT("VS") <> 0 Then
                    If Not limites(linACT("VS"), limVs) Then Return False
                End If

                If linACT("AP") <> 0 Then
                    If Not limites(linACT("AP"), limAP) Then Return False
                End If

                If linACT("LWAstr") <> 0 Then
                    If Not limites(linACT("LWAstr"), limLwa) Then Return False
                End If

                If linACT("LWAab") <> 0 Then
                    If Not limites(linACT("LWAab"), limLwa) Then Return False
                End If
            End If


            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CInt throws on a value that cannot be converted, and the catch returns False; a value that
    ''' converts always passes IsNumeric.
    ''' </summary>
    Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try
            If Not IsNumeric(CInt(linACT("VZU"))) Then Return False
            If Not IsNumeric(CInt(linACT("VS"))) Then Return False
            If Not IsNumeric(CInt(linACT("AP"))) Then Return False
            If Not IsNumeric(CInt(linACT("LWAstr"))) Then Return False
            If Not IsNumeric(CInt(linACT("LWAab"))) Then Return False

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each band is the total level plus the band offset, rounded, then raised to at least 10.
    ''' Example: LWAstr 40 gives 49 at 63 Hz (49.3) and 25 at 8000 Hz, and LWAstr 20 gives 5 at 8000
    ''' Hz, stored as 10.
    ''' </summary>
    Private Sub FrLwa(ByRef miLin As DataRow)
        Dim loFR As Frs = showFrs(miLin("MODELO"))
        ' Math.Round rounds halves to even: LWAstr 41 plus the 1000 offset of −6.5 is 34.5, which
        ' becomes 34.
        Dim f64 As Integer = Math.Round(miLin("LWAstr") + loFR.F63, 0)
        Dim f125 As Integer = Math.Round(miLin("LWAstr") + loFR.F125, 0)
        Dim f250 As Integer = Math.Round(miLin("LWAstr") + loFR.F250, 0)
        Dim f500 As Integer = Math.Round(miLin("LWAstr") + loFR.F500, 0)
        Dim f1000 As Integer = Math.Round(miLin("LWAstr") + loFR.F1000, 0)
        Dim f2000 As Integer = Math.Round(miLin("LWAstr") + loFR.F2000, 0)
        Dim f4000 As Integer = Math.Round(miLin("LWAstr") + loFR.F4000, 0)
        Dim f8000 As Integer = Math.Round(miLin("LWAstr") + loFR.F8000, 0)
        miLin("f63str") = IIf(f64 < 10, 10, f64)
        miLin("f125str") = IIf(f125 < 10, 10, f125)
        miLin("f250str") = IIf(f250 < 10, 10, f250)
        miLin("f500str") = IIf(f500 < 10, 10, f500)
        miLin("f1000str") = IIf(f1000 < 10, 10, f1000)
        miLin("f2000str") = IIf(f2000 < 10, 10, f2000)
        miLin("f4000str") = IIf(f4000 < 10, 10, f4000)
        miLin("f8000str") = IIf(f8000 < 10, 10, f8000)

        f64 = Math.Round(miLin("LWAab") + loFR.F63, 0)
        f125 = Math.Round(miLin("LWAab") + loFR.F125, 0)
        f250 = Math.Round(miLin("LWAab") + loFR.F250, 0)
        f500 = Math.Round(miLin("LWAab") + loFR.F500, 0)
        f1000 = Math.Round(miLin("LWAab") + loFR.F1000, 0)
        f2000 = Math.Round(miLin("LWAab") + loFR.F2000, 0)
        f4000 = Math.Round(miLin("LWAab") + loFR.F4000, 0)
        f8000 = Math.Round(miLin("LWAab") + loFR.F8000, 0)
        miLin("f63ab") = IIf(f64 < 10, 10, f64)
        miLin("f125ab") = IIf(f125 < 10, 10, f125)
        miLin("f250ab") = IIf(f250 < 10, 10, f250)
        miLin("f500ab") = IIf(f500 < 10, 10, f500)
        miLin("f1000ab") = IIf(f1000 < 10, 10, f1000)
        miLin("f2000ab") = IIf(f2000 < 10, 10, f2000)
        miLin("f4000ab") = IIf(f4000 < 10, 10, f4000)
        miLin("f8000ab") = IIf(f8000 < 10, 10, f8000)
    End Sub

    Private Function cargaFrs() As List(Of Frs)
        ' Only one model has offsets; any other MODELO gets no entry.
        Return New List(Of Frs) From {
        New Frs() With {
            .Modelo = "BSKRPREU",
            .F63 = 9.3,
            .F125 = 7.4,
            .F250 = 1.1,
            .F500 = -3.1,
            .F1000 = -6.5,
            .F2000 = -10,
            .F4000 = -13,
            .F8000 = -15}
    }
    End Function
    Private Function showFrs(model As String) As Frs
        ' With no match, List.Find returns a default Frs with every offset 0, so every band then
        ' equals the total level.
        Return listFrs.Find(Function(fr) fr.Modelo = model)
    End Function

    Public ReadOnly Property Diametros() As String() Implements IBSKRPREU.Diametros
        Get
            ' The leading "0" is the Diametro value that turns the diameter filter off; VzuLim
            ' takes index 1 and the last entry as its default range.
            Return {"0", "100", "125", "140", "160", "180", _
                    "200", "224", "250", "280", "315", "355", _
                    "400", "450", "500"}
        End Get
    End Property

    Private ReadOnly Property Longitudes(modelo As String) As String() Implements IBSKRPREU.Longitudes
        Get
            ' Any model name containing "BSKRPREU-S" gets the longer pair of lengths; every other
            ' name gets the shorter pair.
            If modelo.Contains("BSKRPREU-S") Then
                Return {"580", "455"}

            Else
                Return {"500", "375"}
            End If
        End Get
    End Property

    ''' <summary>
    ''' Turns the VS range into a VZU range for a diameter window. Example: D 250 with "&lt;" keeps
    ''' DN1 at 100 and sets DN2 to 250; "=" with D 0 keeps 100 to 500.
    ''' </summary>
    Public ReadOnly Property VzuLim(D As Integer, Dx As String) As Integer() Implements IBSKRPREU.VzuLim
        Get
            Dim DN1 As Integer = Me.Diametros(1)
            Dim DN2 As Integer = Me.Diametros(Me.Diametros.Length - 1)
            Select Case Dx
                Case ">"
                    DN1 = D
                Case "<"
                    DN2 = D
                Case "="
                    If D <> 0 Then
                        DN1 = D
                        DN2 = D
                    End If
            End Select
            ' The lower bound uses the smallest diameter with the lowest VS, and the upper bound
            ' uses the largest diameter with the highest VS.
            Return {calGen.VVarea((PI * (DN1 - 2) ^ 2 / 4), Me.VsLim(0), 0),
                    calGen.VVarea((PI * (DN2 - 2) ^ 2 / 4), Me.VsLim(1), 0)}
        End Get

    End Property

    Public ReadOnly Property VsLim() As Double() Implements IBSKRPREU.VsLim
        Get
            Return _VsLim
        End Get
    End Property

    Public ReadOnly Property AptLim() As Integer() Implements IBSKRPREU.AptLim
        Get
            Return _AptLim
        End Get
    End Property

    Public ReadOnly Property LwaLim() As Integer() Implements IBSKRPREU.LwaLim
        Get
            Return _LwaLim
        End Get
    End Property


    ''' <summary>
    ''' Both ends are inclusive: with limits {2, 15}, a VS of 15 passes and 15.1 fails.
    ''' </summary>
    Private Function limites(valor As Double, valores As Double()) As Boolean
        If valor >= valores(0) And valor <= valores(1) Then
            Return True
        Else
            Return False
        End If
    End Function


#Region "Clase Compuerta"
    ''' <summary>
    ''' Properties are set by late binding on an Object. Any failure skips the whole object
    ''' silently, while the row stays in dtModelos.
    ''' </summary>
    Private Sub RowToObject(l As DataRow)
        Try
            Dim miObj As Object = New objBSKRPREU
            miObj.MODELO = l("MODELO")
            miObj.CODIGO = l("CODIGO")
            miObj.TEXTO = l("TEXTO")
            miObj.NW = l("NW")
            miObj.L = l("L")
            miObj.EJECUTA = l("EJECUTA")
            miObj.ACTUADOR = l("ACTUADOR")
            miObj.AREA = l("AREA")
            miObj.LIBRE = l("LIBRE")
            miObj.PESO = l("PESO")
            miObj.ASG = l("ASG")
            miObj.VS = l("VS")
            miObj.VZU = l("VZU")
            miObj.AP = l("AP")
            miObj.LWAstr = l("LWAstr")
            miObj.F63str = l("F63str")
            miObj.F125str = l("F125str")
            miObj.F250str = l("F250str")
            miObj.F500str = l("F500str")
            miObj.F1000str = l("F1000str")
            miObj.F2000str = l("F2000str")
            miObj.F4000str = l("F4000str")
            miObj.F8000str = l("F8000str")
            miObj.LWAab = l("LWAab")
            miObj.F63ab = l("F63ab")
            miObj.F125ab = l("F125ab")
            miObj.F250ab = l("F250ab")
            miObj.F500ab = l("F500ab")
            miObj.F1000ab = l("F1000ab")
            miObj.F2000ab = l("F2000ab")
            miObj.F4000ab = l("F4000ab")
            miObj.F8000ab = l("F8000ab")

            miObj.TIPO = l("xTipo")
            miObj.EJECUCION = l("xEjecucion")
            miObj.MATERIAL = l("xMaterial")
            miObj.BARNIZ = l("xBarniz")
            miObj.CLAPETA = l("xClapeta")
            miObj.TEMPERATURADISPARO = l("xTemperaturadisparo")
            miObj.ACTUADORES = l("xActuador")
            miObj.ACCESORIOS = l("xAccesorio")
            miObj.MARCOADICIONAL = l("xMarcoadicional")
            miObj.MODULOCAMPO = l("xModulocampo")


            miObj.DLLVERSION = l("DLLVERSION")
            listBSKRPREU.Add(miObj)
        Catch ex As Exception
            'No action
        End Try
    End Sub
#End Region
    Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
        ' Maps the row's "ASG" marker back to the "SI"/"NO" form used in the coefficient table.
        Dim myFiltro As String = String.Format("NW = {0} And ASG ='{1}'", l("NW"), If(l("ASG") = "ASG", "SI", "NO"))
        Dim Filas() As DataRow = Coef.Tables(1).Select(myFiltro)

        ' Exactly one matching coefficient row is required; zero or several matches return
        ' Nothing.
        If Filas.Length = 1 Then
            Return Filas(0)
        Else
            Return Nothing
        End If
    End Function

    Private Function creaCodigo(l As DataRow) As String
        ' Joins the twelve x-parts with dashes in the same order that nuevalinea splits
        ' NuevoCodigo, so a code can round-trip through both.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l("xTipo"), l("xEjecucion"), l("xNw"), l("xL"), l("xMaterial"), l("xBarniz"), l("xClapeta"),
                             l("xTemperaturadisparo"), l("xActuador"), l("xAccesorio"), l("xMarcoadicional"), l("xModulocampo"))
    End Function

    Private Function sacaTexto(l As DataRow) As String
        ' NW and L are not looked up by value: their text is a template stored under option "-",
        ' with the [NW] or [L] placeholder replaced by the row's value.
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}",
                             busTexto("TIPO", l("xTipo")), busTexto("EJECUCION", l("xEjecucion")), busTexto("NW", "-").Replace("[NW]", l("xNW")), busTexto("L", "-").Replace("[L]", l("xL")),
                             busTexto("MATERIAL", l("xMaterial")), busTexto("BARNIZ", l("xBarniz")), busTexto("CLAPETA", l("xClapeta")), busTexto("TEMPERATURADISPARO", l("xTemperaturadisparo")),
                             busTexto("ACTUADOR", l("xActuador")), busTexto("ACCESORIO", l("xAccesorio")), busTexto("MARCOADICIONAL", l("xMarcoadicional")), busTexto("MODULOCAMPO", l("xModulocampo")))
    End Function
    Private Function sacaTextoDC(l As DataRow) As String
        Dim micadenaDC As String = ""
        ' Starts from the weight template, with its [P] placeholder filled from PESO; the ASG text
        ' is appended only for ASG rows.
        micadenaDC = busTexto("DC_PESO", "-").Replace("[P]", l("PESO"))

        If l("ASG") = "ASG" Then micadenaDC += " | " & String.Format("{0}", busTexto("DC_ASG", "-"))

        Return micadenaDC
    End Function


    Public Function descripcion(codigo As String) As String Implements IBSKRPREU.descripcion
        ' Builds the same texts as sacaTexto but from a code string; the code must have at least
        ' twelve dash-separated parts.
        Dim xArray() As String = codigo.Split("-"c)
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                             busTexto("TIPO", xArray(0)), busTexto("EJECUCION", xArray(1)), busTexto("NW", "-").Replace("[NW]", xArray(2)), busTexto("L", "-").Replace("[L]", xArray(3)),
                             busTexto("MATERIAL", xArray(4)), busTexto("BARNIZ", xArray(5)), busTexto("CLAPETA", xArray(6)), busTexto("TEMPERATURADISPARO", xArray(7)),
                             busTexto("ACTUADOR", xArray(8)), busTexto("ACCESORIO", xArray(9)), busTexto("MARCOADICIONAL", xArray(10)), busTexto("MODULOCAMPO", xArray(11)))
    End Function

    Private Function busTexto(var As String, Optional opc As String = "-") As String
        ' Texts are keyed by variable name and option value in the table chosen by the language
        ' setting.
        Dim orow() As DataRow = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
        ' Exactly one match is required; zero or several matches return Nothing.
        If orow.Length = 1 Then
            Return orow(0)("texto")
        Else
            Return Nothing
        End If
    End Function
End Class
End Namespace
