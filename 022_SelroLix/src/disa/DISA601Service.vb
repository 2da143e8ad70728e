' Builds performance rows for DISA-601 units from a catalog of combinations and from input values
' that callers set through the write-only properties. The constructor loads the combination,
' coefficient and velocity datasets once. llenaModelos then filters the combinations in miPatron,
' checks each against the length limits, and has unaDISA compute airflow, pressure, cooling and
' heating powers, water flows, pressure drops, sound level and velocities. Each result row that
' lineaValida accepts goes into dtModelos and, converted by DISA601RowToD601DTO, into the base
' class list _D601s. All steps read the shared mi* fields, so every input must be set before
' llenaModelos runs.
Imports SelroLix.D601
Imports SelroLix.datos
Imports SelroLix.interfaz601
Imports SelroLix.calculo
Imports SelroLix.disa
Namespace disa
''' <summary>
''' Keeps one calculation context per instance: inputs arrive through the property setters, results
''' are read back through getModelos, Contador and the base class lists, and the miVelocidad601
''' overloads recompute velocity figures for a row or DTO that already exists.
''' </summary>
Public Class DISA601Service

    Inherits D601.Services.D601BaseServices

    Implements IDISA601Service

    ''' <summary>
    ''' Multiplies flow times air temperature difference in the four air power formulas (Frio601,
    ''' Frio2Tubos601, CalorFrio601, Calor601).
    ''' </summary>
    Private Const AireD As Double = 1.2
    ''' <summary>
    ''' AguaD and AguaCE sit in the denominator of every water temperature rise: rise = |P/1000| /
    ''' (AguaCE * (Vw/3600) * AguaD).
    ''' </summary>
    Private Const AguaD As Double = 1
    Private Const AireCE As Double = 1
    Private Const AguaCE As Double = 4.2R

    ''' <summary>
    ''' Read only in the constructor, which takes the three datasets from it.
    ''' </summary>
    Protected SLdata As New D601datosService

    ''' <summary>
    ''' Receives the catalog rows that match the current filter; cleared and refilled on each
    ''' llenaModelos.
    ''' </summary>
    Private dtPatron As DataTable

    ''' <summary>
    ''' Holds only the result rows that passed lineaValida; getModelos hands out this same instance,
    ''' which the next llenaModelos clears.
    ''' </summary>
    Private dtModelos As DataTable
    ''' <summary>
    ''' Tables(1) is the combination catalog that miPatron filters.
    ''' </summary>
    Private disa As New DataSet
    ''' <summary>
    ''' Tables(1) holds one coefficient row per Modelo, USO, TOBERAS, LONGITUD, nBocas and DIAMETRO,
    ''' looked up by buscaCoe601.
    ''' </summary>
    Private Coef601 As New DataSet
    ''' <summary>
    ''' Tables(1) holds velocity coefficients keyed by TECHO, TOBERAS and LONGITUD, looked up by
    ''' buscaVel601.
    ''' </summary>
    Private Velo601 As New DataSet

    ''' <summary>
    ''' Number of rows accepted in the last llenaModelos, reset to 0 at its start.
    ''' </summary>
    Private miConteo As Integer
    Private miTotal As Integer
    Private miMensaje As String

    ''' <summary>
    ''' miUso picks the calculation branch in unaDISA: R, C, AA, AV or AC; any other value leaves
    ''' all power columns at zero.
    ''' </summary>
    Private miModelo As String
    Private miUso As String
    Private miToberas As String
    Private miNW As String

    ''' <summary>
    ''' The first digit of its decimal text is the key passed to VW_HLim for heating water flow
    ''' bounds, so a value of 4 and a value of 42 pick the same bounds.
    ''' </summary>
    Private miTubos As Integer

    Private miRanuras As Integer
    Private miLongitud As Integer
    Private miConexiones As Integer
    Private miDiametro As Integer

    ''' <summary>
    ''' Comparison mode for the length and diameter filters: 0 means equal, 1 means at most, 2 means
    ''' at least; any other value adds no condition.
    ''' </summary>
    Private miLongitudX As Integer
    Private miDiametroX As Integer

    Private miPsTemp As Double
    ''' <summary>
    ''' miPs and miV are alternatives: unaDISA derives the other from whichever one is nonzero, and
    ''' if both are zero or both nonzero, Vls and Ps stay at 0.
    ''' </summary>
    Private miPs As Double
    Private miV As Double
    ''' <summary>
    ''' The _F values feed the FRIO calculations and the _C values the CALOR ones; the ATW values
    ''' are the target water temperature rises.
    ''' </summary>
    Private miT1_F As Double
    Private miT2_F As Double
    Private miATW_F As Double
    Private miTr_F As Double
    Private miTw_F As Double
    ''' <summary>
    ''' A zero water flow makes the heat routines search for a flow instead of using a given one.
    ''' </summary>
    Private miVw_F As Double
    Private miT1_C As Double
    Private miT2_C As Double
    Private miATW_C As Double
    Private miTr_C As Double
    Private miTw_C As Double
    Private miVw_C As Double
    ''' <summary>
    ''' Copied into every row; X and Y must both be nonzero, and Lsu nonzero, for Velocidad601 to
    ''' compute anything.
    ''' </summary>
    Private miX As Double
    Private miY As Double
    Private miLsu As Double
    ''' <summary>
    ''' When False, unaDISA zeroes miPs for each row, so only V can then drive the calculation.
    ''' </summary>
    Private miCalcPs As Boolean

    Private miLamas As String
    Private miDifusor As String
    Private miConAirePos As String
    Private miConAire As String
    Private miConAgua As String
    Private miRemate As String
    Private miCarcasa As String
    Private misOpciones As String
    Private miBandeja As String

    ''' <summary>
    ''' Cleared at the start of each llenaModelos and returned by getDISA.
    ''' </summary>
    Private _listDisa As List(Of DISA601DTO)
    Private _lengua As String = "EN"

#Region " interfaz.IDISA601Service "

    ''' <summary>
    ''' Backing value for the CODIGO column of every new row, which revisaCodigoDTO later splits on
    ''' "-".
    ''' </summary>
    Private _NuevoCodigo As String




    ''' <summary>
    ''' Needs at least 23 dash-separated parts, since revisaCodigoDTO reads indexes up to 22; with
    ''' fewer, the DTO conversion returns Nothing.
    ''' </summary>
    Public Property NuevoCodigo As String Implements IDISA601Service.NuevoCodigo
        Get
            Return _NuevoCodigo
        End Get
        Set(value As String)
            _NuevoCodigo = value
        End Set
    End Property

    Public ReadOnly Property Mensaje As String Implements IDISA601Service.Mensaje
        Get
            Return miMensaje
        End Get
    End Property

    ''' <summary>
    ''' Count of rows accepted by the last llenaModelos.
    ''' </summary>
    Public ReadOnly Property Contador As Integer Implements IDISA601Service.Contador
        Get
            Return miConteo
        End Get
    End Property

    Public ReadOnly Property Total As Integer Implements IDISA601Service.Total
        Get
            Return miTotal
        End Get
    End Property

    ''' <summary>
    ''' False discards any Ps set earlier, for every row and every later run, until Ps is set again.
    ''' </summary>
    Public WriteOnly Property CalcPs As Boolean Implements IDISA601Service.CalcPs
        Set(value As Boolean)
            miCalcPs = value
        End Set
    End Property

    ''' <summary>
    ''' Written to the Modelo column; corAPW needs this text to contain "DISA-601", otherwise every
    ''' water pressure drop comes out as 0.
    ''' </summary>
    Public WriteOnly Property Modelo As String Implements IDISA601Service.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property

    ''' <summary>
    ''' One of R, C, AA, AV or AC; see unaDISA for what each runs.
    ''' </summary>
    Public WriteOnly Property Uso As String Implements IDISA601Service.Uso
        Set(value As String)
            miUso = value
        End Set
    End Property

    Public WriteOnly Property Tubos As Integer Implements IDISA601Service.Tubos
        Set(value As Integer)
            miTubos = value
        End Set
    End Property

    ''' <summary>
    ''' Always part of the catalog filter, even when 0.
    ''' </summary>
    Public WriteOnly Property Ranuras As Integer Implements IDISA601Service.Ranuras
        Set(value As Integer)
            miRanuras = value
        End Set
    End Property

    ''' <summary>
    ''' "*" turns off the nozzle filter; any other value must match TOBERAS exactly.
    ''' </summary>
    Public WriteOnly Property Toberas As String Implements IDISA601Service.Toberas
        Set(value As String)
            miToberas = value
        End Set
    End Property

    ''' <summary>
    ''' 0 turns off the length filter; otherwise LongitudX picks the comparison.
    ''' </summary>
    Public WriteOnly Property Longitud As Integer Implements IDISA601Service.Longitud
        Set(value As Integer)
            miLongitud = value

        End Set
    End Property

    Public WriteOnly Property NW As String Implements IDISA601Service.NW
        Set(value As String)
            miNW = value
        End Set
    End Property

    ''' <summary>
    ''' Always filtered on, and copied into every row instead of the catalog value; the equality
    ''' filter makes the two the same.
    ''' </summary>
    Public WriteOnly Property Conexiones As Integer Implements IDISA601Service.Conexiones
        Set(value As Integer)
            miConexiones = value
        End Set
    End Property

    ''' <summary>
    ''' 0 turns off the diameter filter; otherwise DiametroX picks the comparison.
    ''' </summary>
    Public WriteOnly Property Diametro As Integer Implements IDISA601Service.Diametro
        Set(value As Integer)
            miDiametro = value
        End Set
    End Property

    Public WriteOnly Property LongitudX As Integer Implements IDISA601Service.LongitudX
        Set(value As Integer)
            miLongitudX = value
        End Set
    End Property

    Public WriteOnly Property DiametroX As Integer Implements IDISA601Service.DiametroX
        Set(value As Integer)
            miDiametroX = value
        End Set
    End Property

    ''' <summary>
    ''' Used only when V is 0 and CalcPs is True; then Vls is derived from it.
    ''' </summary>
    Public WriteOnly Property Ps As Double Implements IDISA601Service.Ps
        Set(value As Double)
            miPs = value

        End Set
    End Property

    ''' <summary>
    ''' Used only when the effective Ps is 0; then Ps is derived from it for each row.
    ''' </summary>
    Public WriteOnly Property V As Double Implements IDISA601Service.V
        Set(value As Double)
            miV = value

        End Set
    End Property

    Public WriteOnly Property T1_F As Double Implements IDISA601Service.T1_F
        Set(value As Double)
            miT1_F = value
        End Set
    End Property

    Public WriteOnly Property T2_F As Double Implements IDISA601Service.T2_F
        Set(value As Double)
            miT2_F = value
        End Set
    End Property

    ''' <summary>
    ''' Target cooling water temperature rise, used as the stop value when VW_F is 0.
    ''' </summary>
    Public WriteOnly Property ATW_F As Double Implements IDISA601Service.ATW_F
        Set(value As Double)
            miATW_F = value
        End Set
    End Property

    Public WriteOnly Property TR_F As Double Implements IDISA601Service.TR_F
        Set(value As Double)
            miTr_F = value
        End Set
    End Property

    Public WriteOnly Property TW_F As Double Implements IDISA601Service.TW_F
        Set(value As Double)
            miTw_F = value
        End Set
    End Property

    ''' <summary>
    ''' Zero makes the cooling routines search for a flow between 50 and 401.
    ''' </summary>
    Public WriteOnly Property VW_F As Double Implements IDISA601Service.VW_F
        Set(value As Double)
            miVw_F = value
        End Set
    End Property

    Public WriteOnly Property T1_C As Double Implements IDISA601Service.T1_C
        Set(value As Double)
            miT1_C = value
        End Set
    End Property

    Public WriteOnly Property T2_C As Double Implements IDISA601Service.T2_C
        Set(value As Double)
            miT2_C = value
        End Set
    End Property

    ''' <summary>
    ''' Target heating water temperature difference; the AC branch overwrites this field with 0.
    ''' </summary>
    Public WriteOnly Property ATW_C As Double Implements IDISA601Service.ATW_C
        Set(value As Double)
            miATW_C = value
        End Set
    End Property

    Public WriteOnly Property TR_C As Double Implements IDISA601Service.TR_C
        Set(value As Double)
            miTr_C = value
        End Set
    End Property

    Public WriteOnly Property TW_C As Double Implements IDISA601Service.TW_C
        Set(value As Double)
            miTw_C = value
        End Set
    End Property

    ''' <summary>
    ''' Zero makes the heating routines search for a flow; the AC branch overwrites this field with
    ''' the cooling flow, and the value stays for later rows and runs.
    ''' </summary>
    Public WriteOnly Property VW_C As Double Implements IDISA601Service.VW_C
        Set(value As Double)
            miVw_C = value
        End Set
    End Property

    Public WriteOnly Property X As Double Implements IDISA601Service.X
        Set(value As Double)
            miX = value
        End Set
    End Property

    Public WriteOnly Property Y As Double Implements IDISA601Service.Y
        Set(value As Double)
            miY = value
        End Set
    End Property

    ''' <summary>
    ''' Feeds VmaxSu in Velocidad601; 0 skips that part.
    ''' </summary>
    Public WriteOnly Property Lsu As Double Implements IDISA601Service.Lsu
        Set(value As Double)
            miLsu = value
        End Set
    End Property

    Public WriteOnly Property Lamas As String Implements IDISA601Service.Lamas
        Set(value As String)
            miLamas = value
        End Set
    End Property

    Public WriteOnly Property Difusor As String Implements IDISA601Service.Difusor
        Set(value As String)
            miDifusor = value
        End Set
    End Property

    Public WriteOnly Property ConAirePos As String Implements IDISA601Service.ConAirePos
        Set(value As String)
            miConAirePos = value
        End Set
    End Property

    Public WriteOnly Property ConAire As String Implements IDISA601Service.ConAire
        Set(value As String)
            miConAire = value
        End Set
    End Property

    Public WriteOnly Property ConAgua As String Implements IDISA601Service.ConAgua
        Set(value As String)
            miConAgua = value
        End Set
    End Property

    Public WriteOnly Property Remate As String Implements IDISA601Service.Remate
        Set(value As String)
            miRemate = value
        End Set
    End Property

    Public WriteOnly Property Carcasa As String Implements IDISA601Service.Carcasa
        Set(value As String)
            miCarcasa = value
        End Set
    End Property

    Public WriteOnly Property Bandeja As String Implements IDISA601Service.Bandeja
        Set(value As String)
            miBandeja = value
        End Set
    End Property

    Public WriteOnly Property Opciones As String Implements IDISA601Service.Opciones
        Set(value As String)
            misOpciones = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same table instance that the next llenaModelos clears and refills.
    ''' </summary>
    Public ReadOnly Property getModelos As DataTable Implements IDISA601Service.getModelos
        Get
            Return dtModelos
        End Get
    End Property

    ''' <summary>
    ''' Returns the list object itself, which llenaModelos clears on each run.
    ''' </summary>
    Public ReadOnly Property getDISA As List(Of DISA601DTO) Implements IDISA601Service.getDISA
        Get
            Return _listDisa
        End Get
    End Property

    ''' <summary>
    ''' HR and ALTITUD are copied into every row; ALTITUD also feeds patm during the DTO conversion.
    ''' </summary>
    Public Property HR As Integer = 0 Implements IDISA601Service.HR

    Public Property ALTITUD As Integer = 0 Implements IDISA601Service.ALTITUD

#End Region

    ''' <summary>
    ''' Loads all three datasets once, so later catalog changes are not seen by this instance, and
    ''' builds both table schemas before any llenaModelos can import or add rows.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _listDisa = New List(Of DISA601DTO)
        dtModelos = New DataTable
        dtPatron = New DataTable

        disa = SLdata.sacaModelos()
        Coef601 = SLdata.sacaCoe601()
        Velo601 = SLdata.sacaVel601()
        creaPatron()
        creaModelos()
    End Sub

    ''' <summary>
    ''' Only these seven columns exist, and ImportRow copies only columns the two tables share, so
    ''' every other catalog column is dropped from dtPatron.
    ''' </summary>
    Private Sub creaPatron()
        'Tabla patron de combinaciones
        dtPatron.TableName = "PATRON"

        With dtPatron.Columns
            .Add("Modelo", GetType(String))
            .Add("RANURAS", GetType(Integer))
            .Add("TOBERAS", GetType(String))
            .Add("LONGITUD", GetType(Integer))
            .Add("NW", GetType(String))
            .Add("CONEXIONES", GetType(Integer))
            .Add("DIAMETRO", GetType(Integer))
        End With
        dtPatron.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Builds a DataTable.Select filter from the inputs and appends the matching catalog rows to
    ''' dtPatron. For example, Ranuras 2, Toberas "C", Longitud 1800 with LongitudX 1, Conexiones 2
    ''' and Diametro 0 give "Modelo = 'DISA-601' AND RANURAS=2 AND TOBERAS ='C'  AND longitud &lt;=
    ''' 1800 AND conexiones = 2". It does not clear dtPatron, so llenaModelos clears it first.
    ''' </summary>
    Private Sub miPatron()
        Try
            Dim miFiltro As String
            miFiltro = "Modelo = 'DISA-601'" & " AND RANURAS=" & miRanuras

            If miToberas <> "*" Then
                miFiltro = miFiltro & " AND TOBERAS ='" & miToberas & "' "
            End If

            '----- Longitud
            If miLongitud <> 0 Then
                ' Nothing is added for a LongitudX outside 0 to 2, so the length is then
                ' unrestricted.
                Select Case miLongitudX
                    Case 0
                        miFiltro = miFiltro & " AND longitud = " & miLongitud
                    Case 1
                        miFiltro = miFiltro & " AND longitud <= " & miLongitud
                    Case 2
                        miFiltro = miFiltro & " AND longitud >= " & miLongitud
                End Select
            End If

            ' Added every time, so Conexiones must be set to a value that exists in the catalog.
            miFiltro = miFiltro & " AND conexiones = " & miConexiones

            '----- Diametro
            If miDiametro <> 0 Then
                ' Same three modes as the length filter, driven by DiametroX.
                Select Case miDiametroX
                    Case 0
                        miFiltro = miFiltro & " AND diametro = " & miDiametro
                    Case 1
                        miFiltro = miFiltro & " AND diametro <= " & miDiametro
                    Case 2
                        miFiltro = miFiltro & " AND diametro >= " & miDiametro
                End Select
            End If
            ' An empty result leaves dtPatron empty, and llenaModelos then produces no rows.
            Dim lasLineas() As DataRow = disa.Tables(1).Select(miFiltro)

            For Each unaLinea As DataRow In lasLineas
                dtPatron.ImportRow(unaLinea)
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Defines every column the calculation reads or writes; inputs, intermediate values and
    ''' results share the row. Lookups elsewhere use other casings ("PotenciaAire_C", "Vebo", "PS"),
    ''' which resolve because DataRow lookup by name falls back to case-insensitive matching.
    ''' </summary>
    Private Sub creaModelos()
        'Tabla con la selección de logitudes validas para la simulación del DISA601.
        dtModelos.TableName = "DISA"

        With dtModelos.Columns
            .Add("Modelo", GetType(String))
            .Add("USO", GetType(String))
            .Add("TUBOS", GetType(Integer))
            .Add("RANURAS", GetType(Integer))
            .Add("TOBERAS", GetType(String))
            .Add("LONGITUD", GetType(Integer))
            .Add("LG", GetType(Integer))
            .Add("NW", GetType(String))
            .Add("CONEXIONES", GetType(Integer))
            .Add("DIAMETRO", GetType(Integer))
            .Add("ALTITUD", GetType(Integer))
            .Add("HR", GetType(Integer))
            .Add("Ps", GetType(Double))
            .Add("Vls", GetType(Double))
            .Add("Vmh", GetType(Double))
            .Add("VeBo", GetType(Double))
            .Add("Lwa", GetType(Double))
            .Add("T1_f", GetType(Double))
            .Add("T2_f", GetType(Double))
            .Add("Tw_f", GetType(Double))
            .Add("Vw_f", GetType(Double))
            .Add("PotenciaTotal_f", GetType(Double))
            .Add("PotenciaAire_f", GetType(Double))
            .Add("PotenciaAgua_F", GetType(Double))
            .Add("SaltoTermicoAgua_f", GetType(Double))
            .Add("PerdidaCargaAgua_f", GetType(Double))
            .Add("T1_c", GetType(Double))
            .Add("T2_c", GetType(Double))
            .Add("Tw_c", GetType(Double))
            .Add("Vw_c", GetType(Double))
            .Add("PotenciaTotal_c", GetType(Double))
            .Add("PotenciaAire_c", GetType(Double))
            .Add("PotenciaAgua_C", GetType(Double))
            .Add("SaltoTermicoAgua_c", GetType(Double))
            .Add("PerdidaCargaAgua_c", GetType(Double))
            .Add("X", GetType(Double))
            .Add("Y", GetType(Double))
            .Add("Lpa", GetType(Double))
            .Add("Lsu", GetType(Double))
            .Add("VmaxTe", GetType(Double))
            .Add("VmaxPa", GetType(Double))
            .Add("VmaxSu", GetType(Double))
            .Add("TV", GetType(Double))
            .Add("I", GetType(Double))
            .Add("Xkr", GetType(Double))
            .Add("Xw", GetType(Double))
            .Add("LAMAS", GetType(String))
            .Add("DIFUSOR", GetType(String))
            .Add("CONAIREPOS", GetType(String))
            .Add("CONAIRE", GetType(String))
            .Add("CONAGUA", GetType(String))
            .Add("REMATE", GetType(String))
            .Add("CARCASA", GetType(String))
            .Add("BANDEJACONDENSADOS", GetType(String))
            .Add("OPCIONES", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DLLVERSION", GetType(String))
            .Add("PRECIO", GetType(Double))
            .Add("PG", GetType(String))
        End With
        dtModelos.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Gives every numeric column 0 and every text column an empty string, so the arithmetic in
    ''' later steps never meets DBNull. The row is created detached and is added to the table only
    ''' once unaDISA has validated it.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim miNuevaLinea As DataRow = dtModelos.NewRow

        miNuevaLinea("Modelo") = ""
        miNuevaLinea("USO") = ""
        miNuevaLinea("TUBOS") = 0
        miNuevaLinea("RANURAS") = 0
        miNuevaLinea("TOBERAS") = ""
        miNuevaLinea("LONGITUD") = 0
        miNuevaLinea("LG") = 0
        miNuevaLinea("NW") = ""
        miNuevaLinea("CONEXIONES") = 0
        miNuevaLinea("DIAMETRO") = 0
        miNuevaLinea("ALTITUD") = 0
        miNuevaLinea("HR") = 0
        miNuevaLinea("Ps") = 0
        miNuevaLinea("Vls") = 0
        miNuevaLinea("Vmh") = 0
        miNuevaLinea("VeBo") = 0
        miNuevaLinea("Lwa") = 0
        miNuevaLinea("T1_f") = 0
        miNuevaLinea("T2_f") = 0
        miNuevaLinea("Tw_f") = 0
        miNuevaLinea("Vw_f") = 0
        miNuevaLinea("PotenciaTotal_c") = 0
        miNuevaLinea("PotenciaAire_c") = 0
        miNuevaLinea("PotenciaAgua_C") = 0
        miNuevaLinea("SaltoTermicoAgua_c") = 0
        miNuevaLinea("PerdidaCargaAgua_c") = 0
        miNuevaLinea("T1_c") = 0
        miNuevaLinea("T2_c") = 0
        miNuevaLinea("Tw_c") = 0
        miNuevaLinea("Vw_c") = 0
        miNuevaLinea("PotenciaTotal_f") = 0
        miNuevaLinea("PotenciaAire_f") = 0
        miNuevaLinea("PotenciaAgua_F") = 0
        miNuevaLinea("SaltoTermicoAgua_f") = 0
        miNuevaLinea("PerdidaCargaAgua_f") = 0
        miNuevaLinea("X") = 0
        miNuevaLinea("Y") = 0
        miNuevaLinea("Lpa") = 0
        miNuevaLinea("Lsu") = 0
        miNuevaLinea("VmaxTe") = 0
        miNuevaLinea("VmaxPa") = 0
        miNuevaLinea("VmaxSu") = 0
        miNuevaLinea("TV") = 0
        miNuevaLinea("I") = 0
        miNuevaLinea("Xkr") = 0
        miNuevaLinea("Xw") = 0
        ' revisaCodigoDTO reads the code back from this column, so NuevoCodigo must be set before
        ' llenaModelos.
        miNuevaLinea("CODIGO") = NuevoCodigo
        miNuevaLinea("TEXTO") = ""
        ' Stamps each row with the version of the assembly that holds this class.
        miNuevaLinea("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        miNuevaLinea("PRECIO") = 0
        miNuevaLinea("PG") = ""

        Return miNuevaLinea
    End Function

    ''' <summary>
    ''' Runs a full selection: it clears the previous results, filters the catalog and computes one
    ''' candidate row per combination that passes the length check. Contador, getModelos and the
    ''' base class lists reflect only this run afterwards.
    ''' </summary>
    Public Sub llenaModelos() Implements IDISA601Service.llenaModelos
        'Recorremos la selección de combinaciones para generar los modelos y los datos
        ' que irán en cada uno de ellos.

        miConteo = 0
        ' Only _listDisa, dtPatron and dtModelos are cleared here; _D601s is not cleared in this
        ' method.
        _listDisa.Clear()
        dtPatron.Clear()
        dtModelos.Clear()


        miPatron()


        For Each liE1 As DataRow In dtPatron.Rows

            ' CInt rounds half to even, so a length of 1800 gives "18", 900 gives "09" and 1850
            ' gives "18".
            CodigoDTO.NL = CInt(liE1("LONGITUD") / 100).ToString.PadLeft(2, "0"c)
            CodigoDTO.ModeloTobera = liE1("TOBERAS")
            ' A combination is computed only when _D601Limites.TieneLmin gives a true result for
            ' the code built from its length and nozzle.
            If _D601Limites.TieneLmin(CodigoDTO) Then
                unaDISA(liE1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Computes one candidate row from a catalog combination. The steps run in order: copy inputs,
    ''' derive flow and pressure, run the heat routines for the use, compute the sound level, round,
    ''' compute velocities, then validate. Any exception, such as a missing coefficient or velocity
    ''' row, is caught here, so that combination is left out and the loop goes on.
    ''' </summary>
    Private Sub unaDISA(linea As DataRow)
        Try

            Dim l As DataRow = nuevalinea(dtModelos)
            l("Modelo") = miModelo
            l("USO") = miUso
            l("TUBOS") = miTubos

            'linea

            l("RANURAS") = linea("RANURAS")
            l("TOBERAS") = linea("TOBERAS")
            l("LONGITUD") = linea("LONGITUD")
            ' For example, LONGITUD 1800 gives LG 1792.
            l("LG") = linea("LONGITUD") - 8
            l("CONEXIONES") = miConexiones
            l("DIAMETRO") = linea("DIAMETRO")

            l("ALTITUD") = ALTITUD
            l("HR") = HR

            l("T1_f") = miT1_F
            l("T2_f") = miT2_F
            l("Tw_f") = miTw_F
            l("Vw_f") = miVw_F

            ' Holds the target rise for now; the heat routines replace it with a computed value.
            l("SaltoTermicoAgua_f") = miATW_F

            l("T1_c") = miT1_C
            l("T2_c") = miT2_C
            l("Tw_c") = miTw_C
            l("Vw_c") = miVw_C

            l("SaltoTermicoAgua_C") = miATW_C

            l("X") = miX
            l("Y") = miY
            l("Lsu") = miLsu

            Dim DiametroTobera As Double
            DiametroTobera = 0.029
            ' The nozzle letter picks the factor: B 0.0132, C 0.0243, D 0.0365, E 0.0617, and any
            ' other letter 0.126, so the 0.029 assigned just before is always replaced.
            DiametroTobera = If(l("TOBERAS").ToString = "B", 0.0132,
                                If(l("TOBERAS").ToString = "C", 0.0243,
                                If(l("TOBERAS").ToString = "D", 0.0365,
                                If(l("TOBERAS").ToString = "E", 0.0617,
                                 0.126))))

            ' When no single FRIO coefficient row matches, Kb is Nothing, the next line throws,
            ' and the row is dropped.
            Dim Kb As DataRow = buscaCoe601(l)
            Dim nToberas As Integer = Kb("nToberas")
            Dim newToberas As Integer = Kb("newToberas")
            ' For example, nozzle C with newToberas 10 gives 0.0243 * 10 = 0.243.
            Dim areaUnitaria As Double = DiametroTobera * newToberas

            ' This changes the shared field, so Ps stays 0 for all later rows as well.
            If miCalcPs = False Then
                miPs = 0
                miPsTemp = 0
            End If

            ' With an area of 0.243 and Ps 100, Vls = 0.243 * 10 = 2.43.
            If miPs <> 0 AndAlso miV = 0 Then
                l("Vls") = areaUnitaria * Math.Sqrt(miPs)
                l("Ps") = miPs
            End If
            ' This is the inverse of the branch above: V 2.43 over an area of 0.243 gives Ps 100.
            ' miPs itself stays 0, so the next row takes this branch again.
            If miV <> 0 AndAlso miPs = 0 Then
                l("Ps") = (miV / areaUnitaria) ^ 2
                miPsTemp = l("Ps")
                l("Vls") = miV
            End If

            ' Vmh is Vls times 3.6 (2.43 gives 8.748); VeBo is computed from this unrounded value.
            l("Vmh") = l("Vls") * 3.6
            l("VeBo") = VelocidadAire(l("Vmh"), l("CONEXIONES"), l("Diametro"))


            ' R runs cooling with the two-tube correction; C runs corrected heating with water
            ' bounds from VW_HLim; AA runs plain cooling and heating, each with its own
            ' coefficient set; AV runs both corrected routines. AC runs cooling first, then
            ' heating with the cooling flow and a zero target, using VW_KLim bounds. Because
            ' miVw_C is then nonzero, CalorFrio601 takes its fixed-flow branch.
            If miUso = "R" Then
                Frio2Tubos601(l, buscaCoe601(l, "FRIO"))
            ElseIf miUso = "C" Then
                CalorFrio601(l, buscaCoe601(l, "FRIO"), Me.VW_HLim(miTubos.ToString.Substring(0, 1)))
            ElseIf miUso = "AA" Then
                Frio601(l, buscaCoe601(l, "FRIO"))
                Calor601(l, buscaCoe601(l, "CALOR"))
            ElseIf miUso = "AV" Then
                Frio2Tubos601(l, buscaCoe601(l, "FRIO"))
                CalorFrio601(l, buscaCoe601(l, "FRIO"), Me.VW_HLim(miTubos.ToString.Substring(0, 1)))
            ElseIf miUso = "AC" Then
                Frio2Tubos601(l, buscaCoe601(l, "FRIO"))
                miATW_C = 0
                l("SaltoTermicoAgua_C") = miATW_C
                ' Must follow Frio2Tubos601, which set or searched Vw_F.
                miVw_C = l("Vw_F")

                CalorFrio601(l, buscaCoe601(l, "FRIO"), Me.VW_KLim)
            End If
            ' The sound level always comes from the FRIO coefficients and the Ps computed above.
            l("Lwa") = Lwa601(LpaH601(l("Ps"), buscaCoe601(l, "FRIO")))


            ' Rounding happens before Velocidad601 and lineaValida, so the limits are checked
            ' against the rounded values.
            l("Vls") = Math.Round(l("Vls"), 1)
            l("Vmh") = Math.Round(l("Vmh"), 0)
            l("Ps") = Math.Round(l("Ps"), 0)
            l("VeBo") = Math.Round(l("Vebo"), 1)

            ' If X and Y, or Lsu, are nonzero and no single velocity row matches, this throws and
            ' the row is dropped.
            Velocidad601(l)

            ' Only accepted rows are counted and converted; when the conversion fails, Nothing is
            ' added to _D601s.
            If lineaValida(l) Then
                dtModelos.Rows.Add(l)
                miConteo += 1
                _D601s.Add(DISA601RowToD601DTO(l))

                ' The flag is only ever raised here, never cleared, so it stays True once any
                ' accepted row has VeBo above vL_critica.
                If Me.VelocidadBoca = False AndAlso CBool(l("vebo") > vL_critica) Then
                    Me.VelocidadBoca = True
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the rejection rules in order, and the first failing rule decides. Ps and Vmh must
    ''' lie within PsLim and VLim. A nonzero LWAfilter caps LWA, and nonzero power filters set a
    ''' floor on the total power of each side the use covers. Water temperatures must stay on the
    ''' right side of T2, and any nonzero water flow must be inside its bounds.
    ''' </summary>
    Private Function lineaValida(linACT As DataRow) As Boolean

        ' PsLim and VLim are indexed as (0) lower and (1) upper bound, both inclusive.
        If linACT("PS") < PsLim(0) Or linACT("PS") > PsLim(1) Then
            'Descartamos la línea por no estar dentro de los limites de Pesfuerzo estático.
            Return False
        ElseIf linACT("Vmh") < VLim(0) Or linACT("Vmh") > VLim(1) Then
            'Descartamos la línea por no estar dentro de los limites de Caudal.
            Return False
        ElseIf LWAfilter <> 0 AndAlso linACT("LWA") > LWAfilter Then
            Return False
        ElseIf linACT("USO").Equals("C") = False AndAlso QT_Kfilter <> 0 AndAlso linACT("PotenciaTotal_f") < QT_Kfilter Then
            Return False
        ElseIf linACT("USO").Equals("R") = False AndAlso QT_Hfilter <> 0 AndAlso linACT("PotenciaTotal_c") < QT_Hfilter Then
            Return False
        ElseIf linACT("USO") <> "C" AndAlso (linACT("TW_F") + linACT("SaltoTermicoAgua_F")) > linACT("T2_F") Then
            Return False
        ElseIf linACT("USO") <> "R" AndAlso (linACT("TW_C") - linACT("SaltoTermicoAgua_C")) < linACT("T2_C") Then
            Return False
        ElseIf linACT("USO") = "R" AndAlso linACT("VW_F") <> 0 AndAlso (linACT("VW_F") < VW_KLim(0) Or linACT("VW_F") > VW_KLim(1)) Then
            Return False
        ElseIf linACT("USO") = "C" AndAlso linACT("VW_C") <> 0 AndAlso (linACT("VW_C") < Me.VW_HLim(miTubos.ToString.Substring(0, 1))(0) Or linACT("VW_C") > Me.VW_HLim(miTubos.ToString.Substring(0, 1))(1)) Then
            Return False
        ElseIf linACT("USO").ToString.StartsWith("A") Then
            ' Every A use checks cooling flow against VW_KLim. AC also checks heating flow against
            ' VW_KLim, because its heating flow is the cooling flow; AA and AV check heating flow
            ' against VW_HLim.
            If linACT("VW_F") <> 0 AndAlso (linACT("VW_F") < VW_KLim(0) Or linACT("VW_F") > VW_KLim(1)) Then
                Return False
            ElseIf linACT("USO").ToString.Equals("AC") Then
                If linACT("VW_C") <> 0 AndAlso (linACT("VW_C") < VW_KLim(0) Or linACT("VW_C") > VW_KLim(1)) Then
                    Return False
                End If
            ElseIf linACT("VW_C") <> 0 AndAlso (linACT("VW_C") < Me.VW_HLim(miTubos.ToString.Substring(0, 1))(0) Or linACT("VW_C") > Me.VW_HLim(miTubos.ToString.Substring(0, 1))(1)) Then
                Return False
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Finds the coefficient row for the row's nozzle, length, connections and diameter and for the
    ''' given use. It returns Nothing unless exactly one row matches, so both a missing and a
    ''' duplicated entry make the caller fail when it reads a column.
    ''' </summary>
    Private Function buscaCoe601(linACT As DataRow, Optional tipoUso As String = "FRIO") As DataRow
        Dim siEncontrado As Boolean = False
        Dim lineaEncontrada As DataRow
        Dim miModelo As String = "DISA-601"
        ' The local miModelo hides the field, so the model part of the filter is always
        ' "DISA-601", and CONEXIONES is matched against nBocas.
        Dim miFiltro As String = "Modelo ='" & miModelo & "' AND USO ='" & tipoUso & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" &
                " AND LONGITUD =" & linACT("LONGITUD") &
            " AND nBocas =" & linACT("CONEXIONES") &
            " AND DIAMETRO =" & linACT("DIAMETRO")

        Dim lasLineas() As DataRow = Coef601.Tables(1).Select(miFiltro)
        If lasLineas.Length = 1 Then
            lineaEncontrada = lasLineas(0)
        Else
            lineaEncontrada = Nothing
        End If
        Return lineaEncontrada
    End Function

    ''' <summary>
    ''' Computes cooling powers without the two-tube correction. For example, Vls 2.43 with T1_F 26
    ''' and T2_F 24 gives 2.43 * 1.2 * 2 = 5.832 for the air side, stored later as −6. A fixed water
    ''' flow gives the power and the rise directly; a zero flow triggers the search.
    ''' </summary>
    Private Sub Frio601(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)

        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
            ' With a water power of −2100 and a flow of 180: 2.1 / (4.2 * 0.05 * 1) = 10.
            l("SaltoTermicoAgua_f") = (Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD))
        Else
            'iteraciones para ajustar el caudal de agua.
            Dim a As Double
            ' The target comes from the row, where unaDISA copied miATW_F.
            a = l("SaltoTermicoAgua_f")
            Dim cal As Double = 0
            ' Searches water flows from 50 to 401 l/h in 1 l/h steps. It stops at the first flow
            ' whose temperature rise is at or below the target. If none
            ' qualifies, VW_f is left at 401. The target itself stays in SaltoTermicoAgua_f.
            For i As Integer = 50 To 401
                l("VW_f") = i
                l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
                cal = (Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (i / 3600) * AguaD))
                If cal <= a Then
                    Exit For
                End If
            Next
        End If

        ' Must follow the flow search, because ApW reads Vw_f; the R-HT coefficients differ from
        ' the R-H ones used by Frio2Tubos601.
        l("PerdidaCargaAgua_f") = ApW(l, "R", "R-HT")
        ' The air and water powers are rounded and then negated, and the total is the sum of the
        ' two stored values.
        l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
        l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)

        l("PerdidaCargaAgua_f") = Math.Round(l("PerdidaCargaAgua_f"), 1)

    End Sub

    ''' <summary>
    ''' Works like Frio601 but scales the water power by a factor built from a cubic in water flow
    ''' and from the power per effective length (LONGITUD − 110, over 1000). At a flow of 100 the
    ''' slope is about 1.005e-4; a power of −1000 with LONGITUD 1810 gives −1000/1.7, about −588,
    ''' negated to 588, so the factor is 1 + 0.0591 − 0.008 = 1.0511 and the power becomes about
    ''' −1051.
    ''' </summary>
    Private Sub Frio2Tubos601(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_f") = l("Vls") * AireD * (miT1_F - miT2_F)

        If miVw_F <> 0 Then
            l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
            'Correción a 2 tubos.
            Dim miPendiente As Double
            miPendiente = -0.000000000000340741 * (miVw_F ^ 3) + 0.00000000042333 * (miVw_F ^ 2) - 0.000000313278 * miVw_F + 0.000127948
            ' LONGITUD 110 would make the divisor zero; Double division then gives Infinity or NaN
            ' instead of an exception.
            l("PotenciaAgua_F") = l("PotenciaAgua_F") * (1 + miPendiente * (-1 * (l("PotenciaAgua_F") / ((l("LONGITUD") - 110) / 1000))) - 0.008)


            l("SaltoTermicoAgua_f") = (Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (miVw_F / 3600) * AguaD))
        Else
            'iteraciones para ajustar el caudal de agua.
            Dim a As Double
            a = l("SaltoTermicoAgua_f")
            Dim cal As Double = 0
            ' Same search as in Frio601, but each trial power gets the two-tube correction before
            ' it is compared, and a flow that never qualifies is left at 401.
            For i As Integer = 50 To 401
                l("VW_f") = i
                l("PotenciaAgua_F") = potencia601(l, c, "FRIO")
                'Correción a 2 tubos.
                Dim miPendiente As Double
                miPendiente = -0.000000000000340741 * (i ^ 3) + 0.00000000042333 * (i ^ 2) - 0.000000313278 * i + 0.000127948
                l("PotenciaAgua_F") = l("PotenciaAgua_F") * (1 + miPendiente * (-1 * (l("PotenciaAgua_F") / ((l("LONGITUD") - 110) / 1000))) - 0.008)


                cal = (Math.Abs(l("PotenciaAgua_F") / 1000) / (AguaCE * (i / 3600) * AguaD))
                If cal <= a Then
                    Exit For
                End If
            Next
        End If

        ' This pressure drop uses the R-H coefficients.
        l("PerdidaCargaAgua_f") = ApW(l, "R", "R-H")
        l("PotenciaAire_f") = -1 * Math.Round(l("PotenciaAire_f"), 0)
        l("PotenciaAgua_F") = -1 * Math.Round(l("PotenciaAgua_F"), 0)
        l("PotenciaTotal_f") = l("PotenciaAire_f") + l("PotenciaAgua_F")
        l("SaltoTermicoAgua_f") = Math.Round(l("SaltoTermicoAgua_f"), 1)

        l("PerdidaCargaAgua_f") = Math.Round(l("PerdidaCargaAgua_f"), 1)

    End Sub

    ''' <summary>
    ''' Computes heating powers with the same cubic slope as Frio2Tubos601, but with the power term
    ''' not negated, and then applies the length factor of CalorFrioPotencia601. The flow search
    ''' runs over the bounds passed in, up to one above the upper bound. If no flow qualifies, VW_C
    ''' ends above the range, and lineaValida then rejects the row with those same bounds.
    ''' </summary>
    Private Sub CalorFrio601(ByRef l As DataRow, c As DataRow, wLimT() As Integer)
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)

        If miVw_C <> 0 Then
            l("VW_C") = miVw_C
            l("PotenciaAgua_C") = potencia601(l, c, "CALOR")

            'Corrección Calor-Frío.
            Dim miPendiente As Double
            miPendiente = -0.000000000000340741 * (miVw_C ^ 3) + 0.00000000042333 * (miVw_C ^ 2) - 0.000000313278 * miVw_C + 0.000127948
            l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + miPendiente * (1 * (l("PotenciaAgua_C") / ((l("LONGITUD") - 110) / 1000))) - 0.008)
            ' CInt rounds both length and power to whole numbers before the factor is applied, so
            ' only the listed lengths have a factor.
            l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia601(CInt(CDbl(l("LONGITUD"))), CInt(l("PotenciaAgua_C"))), 0)

            l("SaltoTermicoAgua_C") = (Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD))
        Else
            'iteraciones para ajustar el caudal de agua.
            Dim a As Double
            a = l("SaltoTermicoAgua_C")
            Dim cal As Double = 0
            ' Unlike the cooling searches, SaltoTermicoAgua_C is overwritten on every step, so
            ' after the loop it holds the rise actually reached, not the target.
            For i As Integer = wLimT(0) To wLimT(1) + 1
                l("VW_C") = i
                l("PotenciaAgua_C") = potencia601(l, c, "CALOR")

                'Corrección Calor-Frío.
                Dim miPendiente As Double
                miPendiente = -0.000000000000340741 * (i ^ 3) + 0.00000000042333 * (i ^ 2) - 0.000000313278 * i + 0.000127948
                l("PotenciaAgua_C") = l("PotenciaAgua_C") * (1 + miPendiente * (1 * (l("PotenciaAgua_C") / ((l("LONGITUD") - 110) / 1000))) - 0.008)
                l("PotenciaAgua_C") = Math.Round(CalorFrioPotencia601(CInt(CDbl(l("LONGITUD"))), CInt(l("PotenciaAgua_C"))), 0)


                l("SaltoTermicoAgua_C") = (Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (i / 3600) * AguaD))
                cal = (Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (i / 3600) * AguaD))
                If cal <= a Then
                    Exit For
                End If
            Next
        End If

        ' Heating air power is not negated, unlike the cooling side; the pressure drop uses the
        ' C-H coefficients.
        l("PerdidaCargaAgua_C") = ApW(l, "C", "C-H")
        l("PotenciaAire_C") = Math.Round(l("PotenciaAire_C"), 0)

        l("PotenciaTotal_C") = l("PotenciaAire_C") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_C") = Math.Round(l("SaltoTermicoAgua_C"), 1)

        l("PerdidaCargaAgua_C") = Math.Round(l("PerdidaCargaAgua_C"), 1)

    End Sub

    ''' <summary>
    ''' Computes plain heating powers without any correction. The flow search covers 40 to 241,
    ''' leaves the target in SaltoTermicoAgua_C, and leaves VW_C at 241 when nothing qualifies.
    ''' </summary>
    Private Sub Calor601(ByRef l As DataRow, c As DataRow)
        l("PotenciaAire_C") = l("Vls") * AireD * (miT1_C - miT2_C)

        If miVw_C <> 0 Then
            l("PotenciaAgua_C") = potencia601(l, c, "CALOR")
            l("SaltoTermicoAgua_c") = (Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (miVw_C / 3600) * AguaD))
        Else
            'iteraciones para ajustar el caudal de agua.
            Dim a As Double
            a = l("SaltoTermicoAgua_C")
            Dim cal As Double = 0
            For i As Integer = 40 To 241
                l("VW_C") = i
                l("PotenciaAgua_C") = potencia601(l, c, "CALOR")
                cal = (Math.Abs(l("PotenciaAgua_C") / 1000) / (AguaCE * (i / 3600) * AguaD))
                If cal <= a Then
                    Exit For
                End If
            Next
        End If

        ' Uses the C-HT pressure drop coefficients.
        l("PerdidaCargaAgua_c") = ApW(l, "C", "C-HT")
        l("PotenciaAire_c") = Math.Round(l("PotenciaAire_c"), 0)
        l("PotenciaAgua_C") = Math.Round(l("PotenciaAgua_C"), 0)
        l("PotenciaTotal_c") = l("PotenciaAire_c") + l("PotenciaAgua_C")
        l("SaltoTermicoAgua_c") = Math.Round(l("SaltoTermicoAgua_c"), 1)

        l("PerdidaCargaAgua_c") = Math.Round(l("PerdidaCargaAgua_c"), 1)

    End Sub

    ''' <summary>
    ''' Evaluates five cubics in Vls, using coefficient columns G400 to G003 of the given row. Their
    ''' values are the coefficients of a quartic in water flow, and the quartic is divided by 10,
    ''' multiplied by (T2 − Tw) and by RND, then negated. The tipoUso argument chooses between the
    ''' _F and _C values of the row; the caller chooses the coefficient row separately.
    ''' </summary>
    Private Function potencia601(l As DataRow, c As DataRow, tipoUso As String) As Double
        Dim miVls As Double
        Dim miVw As Double
        Dim miT2 As Double
        Dim miTw As Double
        miVls = l("Vls")
        miVw = If(tipoUso = "FRIO", l("Vw_F"), l("Vw_C"))
        miT2 = If(tipoUso = "FRIO", l("T2_F"), l("T2_C"))
        miTw = If(tipoUso = "FRIO", l("Tw_F"), l("Tw_C"))

        Dim E2 As Double
        Dim E1 As Double
        Dim E0 As Double
        Dim c1 As Double
        Dim c0 As Double
        Dim ct As Integer
        E2 = c("G403") * miVls ^ 3 + c("G402") * miVls ^ 2 + c("G401") * miVls + c("G400")
        E1 = c("G303") * miVls ^ 3 + c("G302") * miVls ^ 2 + c("G301") * miVls + c("G300")
        E0 = c("G203") * miVls ^ 3 + c("G202") * miVls ^ 2 + c("G201") * miVls + c("G200")
        c1 = c("G103") * miVls ^ 3 + c("G102") * miVls ^ 2 + c("G101") * miVls + c("G100")
        c0 = c("G003") * miVls ^ 3 + c("G002") * miVls ^ 2 + c("G001") * miVls + c("G000")
        ct = 10

        Return CDbl(((E2 * miVw ^ 4 + E1 * miVw ^ 3 + E0 * miVw ^ 2 + c1 * miVw + c0) / ct * (miT2 - miTw)) * c("RND")) * -1
    End Function

    ''' <summary>
    ''' Multiplies a power by a factor keyed on exact length, one entry every 300 from 900 to 3000;
    ''' for example, 1800 gives p * 0.965.
    ''' </summary>
    Private Function CalorFrioPotencia601(l As Integer, p As Double) As Double
        Dim correccion As New Hashtable
        correccion.Add(900, 0.958)
        correccion.Add(1200, 0.961)
        correccion.Add(1500, 0.963)
        correccion.Add(1800, 0.965)
        correccion.Add(2100, 0.967)
        correccion.Add(2400, 0.969)
        correccion.Add(2700, 0.971)
        correccion.Add(3000, 0.972)

        Return p * correccion(l)

    End Function

    ''' <summary>
    ''' Lets a caller recompute the velocity columns of an existing row with new X, Y and Lsu. A
    ''' missing velocity coefficient row throws straight to the caller.
    ''' </summary>
    Public Sub miVelocidad601(l As DataRow, laX As Double, laY As Double, laLsu As Double) Implements IDISA601Service.miVelocidad601
        l("X") = laX
        l("Y") = laY
        l("Lsu") = laLsu
        Velocidad601(l)
    End Sub

    Private Sub Velocidad601(ByRef l As DataRow)
        'Calculo autoridad de medición
        Dim a As DataRow

        'diferenciasde Te
        Dim DifETP As Double = Math.Abs(l("T2_f") - l("T1_f"))
        ' Both differences come from the cooling values; for example, T1_f 26, T2_f 24 and Tw_f 7
        ' give DifETP 2, so Xkr stays 0 because both must exceed 3.
        Dim DifRW As Double = Math.Abs(l("T2_f") - l("Tw_f"))
        l("VmaxTe") = 0
        l("VmaxSu") = 0
        l("TV") = 0
        l("I") = 0
        l("Xkr") = 0
        l("Xw") = 0
        If l("X") <> 0 And l("Y") <> 0 Then
            a = buscaVel601(l, "SI")

            l("VmaxTe") = Math.Round(((l("X") + l("Y")) / (a("f101") * ((l("Vmh") * a("fk1")) ^ a("f103")))) ^ (1 / a("f102")), 2)

            If l("VmaxTe") < 0.01 Or l("VmaxTe") > 1.5 Then
                l("VmaxTe") = 0
            End If
            l("TV") = Math.Round(a("f301") * (l("X") + l("Y")) ^ a("f302"), 2)
            l("I") = Math.Round(a("f401") * (l("X") + l("Y")) ^ a("f402"), 1)

            'cambio de condiciones para extraer Xkr y Xw
            If l("USO") <> "C" AndAlso (DifETP > 3 And DifRW > 3) Then
                ' This local VeBo is a scale factor from the water flow and DifRW; it is separate
                ' from the VeBo column.
                Dim VeBo As Double
                VeBo = (a("fk2") * l("Vw_f") + a("fk22")) * DifRW + (a("fk3") * l("Vw_f") + (a("fk33")))
                l("Xkr") = Math.Round(((l("Vmh") * a("fk1")) / (a("f201") * DifETP ^ a("f203"))) ^ (1 / a("f202")) * VeBo, 2)
                l("Xw") = Math.Round(l("Xkr") * a("fw2"), 2)
            End If
        End If

        If l("Lsu") <> 0 Then
            a = buscaVel601(l, "NO")
            l("VmaxSu") = Math.Round((l("Lsu") / (a("f101") * ((l("Vmh") * a("fk1")) ^ a("f103")))) ^ (1 / a("f102")), 2)

            If l("VmaxSu") < 0.04 Or l("VmaxSu") > 1 Then
                l("VmaxSu") = 0
            End If
            'cambio de condiciones para extraer Xkr EN SU para incluir en descarga.

            If l("USO") <> "C" AndAlso (DifETP > 3 And DifRW > 3) Then
                ' Xkr from the SI coefficients takes precedence; the NO coefficients fill it only
                ' when it is still 0.
                If l("Xkr") = 0 Then
                    Dim VeBo As Double
                    VeBo = (a("fk2") * l("Vw_f") + a("fk22")) * DifRW + (a("fk3") * l("Vw_f") + (a("fk33")))
                    l("Xkr") = Math.Round(((l("Vmh") * a("fk1")) / (a("f201") * DifETP ^ a("f203"))) ^ (1 / a("f202")) * VeBo, 2)
                    l("Xw") = Math.Round(l("Xkr") * a("fw2"), 2)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Same exact-one-match rule as buscaCoe601, keyed by ceiling flag, nozzle and length.
    ''' </summary>
    Private Function buscaVel601(linACT As DataRow, Techo As String) As DataRow
        Dim siEncontrado As Boolean = False
        Dim lineaEncontrada As DataRow
        Dim miFiltro As String = "Modelo ='DISA-601' AND TECHO='" & Techo & "' AND TOBERAS ='" & linACT("TOBERAS") & "'" &
                " AND LONGITUD =" & linACT("LONGITUD")

        Dim lasLineas() As DataRow = Velo601.Tables(1).Select(miFiltro)
        If lasLineas.Length = 1 Then
            lineaEncontrada = lasLineas(0)
        Else
            lineaEncontrada = Nothing
        End If
        Return lineaEncontrada
    End Function

#Region "metodos d601"


    ''' <summary>
    ''' DTO counterpart of the row overload above: it sets X, Y and LSU, then recomputes the
    ''' velocity fields in place.
    ''' </summary>
    Public Sub miVelocidad601(D601 As D601.D601DTO, laX As Double, laY As Double, laLsu As Double) Implements IDISA601Service.miVelocidad601
        D601.X = laX
        D601.Y = laY
        D601.LSU = laLsu
        Velocidad601(D601)

    End Sub

    Private Sub Velocidad601(ByRef elD601 As D601.D601DTO)
        'Calculo autoridad de medición
        Dim a As DataRow

        'diferenciasde Te
        Dim DifETP = Math.Abs(elD601.TR_K - elD601.TP_K)
        ' The fields mirror the row version: TP_K holds T1_f, TR_K holds T2_f, TW1_K holds Tw_f,
        ' VZU holds Vmh and VW_K holds Vw_f, so both overloads give the same results for the same
        ' data.
        Dim DifRW = Math.Abs(elD601.TR_K - elD601.TW1_K)
        elD601.VmaxTE = 0
        elD601.VmaxSU = 0
        elD601.TV = 0
        elD601.I = 0
        elD601.XKR = 0
        elD601.XW = 0
        If elD601.X <> 0 And elD601.Y <> 0 Then
            a = buscaVel601(elD601, "SI")

            elD601.VmaxTE = Math.Round(((elD601.X + elD601.Y) / (a("f101") * ((elD601.VZU * a("fk1")) ^ a("f103")))) ^ (1 / a("f102")), 2)

            If elD601.VmaxTE < 0.01 Or elD601.VmaxTE > 1.5 Then
                elD601.VmaxTE = 0
            End If
            elD601.TV = Math.Round(a("f301") * (elD601.X + elD601.Y) ^ a("f302"), 2)
            elD601.I = Math.Round(a("f401") * (elD601.X + elD601.Y) ^ a("f402"), 1)

            'cambio de condiciones para extraer Xkr y Xw
            If elD601.USO <> "C" AndAlso (DifETP > 3 And DifRW > 3) Then
                Dim VeBo As Double
                VeBo = (a("fk2") * elD601.VW_K + a("fk22")) * DifRW + (a("fk3") * elD601.VW_K + (a("fk33")))
                elD601.XKR = Math.Round(((elD601.VZU * a("fk1")) / (a("f201") * DifETP ^ a("f203"))) ^ (1 / a("f202")) * VeBo, 2)
                elD601.XW = Math.Round(elD601.XKR * a("fw2"), 2)
            End If
        End If

        If elD601.LSU <> 0 Then
            a = buscaVel601(elD601, "NO")
            elD601.VmaxSU = Math.Round((elD601.LSU / (a("f101") * ((elD601.VZU * a("fk1")) ^ a("f103")))) ^ (1 / a("f102")), 2)

            If elD601.VmaxSU < 0.04 Or elD601.VmaxSU > 1 Then
                elD601.VmaxSU = 0
            End If
            'cambio de condiciones para extraer Xkr EN SU para incluir en descarga.

            If elD601.USO <> "C" AndAlso (DifETP > 3 And DifRW > 3) Then
                If elD601.XKR = 0 Then
                    Dim VeBo As Double
                    VeBo = (a("fk2") * elD601.VW_K + a("fk22")) * DifRW + (a("fk3") * elD601.VW_K + (a("fk33")))
                    elD601.XKR = Math.Round(((elD601.VZU * a("fk1")) / (a("f201") * DifETP ^ a("f203"))) ^ (1 / a("f202")) * VeBo, 2)
                    elD601.XW = Math.Round(elD601.XKR * a("fw2"), 2)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Builds the same filter as the row overload, from MODELOTOBERA and LONGITUD.
    ''' </summary>
    Private Function buscaVel601(DISA601 As D601.D601DTO, Techo As String) As DataRow
        Dim siEncontrado As Boolean = False
        Dim lineaEncontrada As DataRow
        Dim miFiltro As String = "Modelo ='DISA-601' AND TECHO='" & Techo & "' AND TOBERAS ='" & DISA601.MODELOTOBERA & "'" &
                " AND LONGITUD =" & DISA601.LONGITUD

        Dim lasLineas() As DataRow = Velo601.Tables(1).Select(miFiltro)
        If lasLineas.Length = 1 Then
            lineaEncontrada = lasLineas(0)
        Else
            lineaEncontrada = Nothing
        End If
        Return lineaEncontrada
    End Function

#End Region

    ''' <summary>
    ''' Pressure drop = (c0*L + c1) * flow^(c2*L³ + c3*L² + c4*L + c5), with the flow rounded to an
    ''' Integer. With the R-HT set, L 1800 and a flow of 200, the exponent is about 1.787 and the
    ''' multiplier about 9.2e-4, which gives about 11.9.
    ''' </summary>
    Private Function ApW(l As DataRow, variables As String, regimen As String) As Double

        Dim coeficiente() As Double = corAPW(l, regimen)

        Dim miCaudal As Integer
        If variables = "C" Then
            miCaudal = l("Vw_C")
        Else
            miCaudal = l("Vw_F")
        End If

        Return (coeficiente(0) * l("LONGITUD") + (coeficiente(1))) * miCaudal ^ (coeficiente(2) * l("LONGITUD") ^ 3 + coeficiente(3) * l("LONGITUD") ^ 2 + coeficiente(4) * l("LONGITUD") + coeficiente(5))

    End Function

    ''' <summary>
    ''' Returns six coefficients for the regime: C-HT, R-HT, or the shared C-H/R-H set. Any other
    ''' regime, or a model text without "DISA-601", leaves all six at 0, and ApW then returns 0 *
    ''' flow^0 = 0.
    ''' </summary>
    Private Function corAPW(l As DataRow, regimen As String) As Double()
        Dim coe(5) As Double 'Coeficientes Perdida De carga

        If l("Modelo").ToString.Contains("DISA-601") And regimen = "C-HT" Then
            coe(0) = 0.000000168282
            coe(1) = 0.0000056131
            coe(2) = -0.00000000000337383
            coe(3) = 0.0000000268371
            coe(4) = -0.0000781541
            coe(5) = 1.85249
        ElseIf l("Modelo").ToString.Contains("DISA-601") And regimen = "R-HT" Then
            coe(0) = 0.000000501429
            coe(1) = 0.0000176643
            coe(2) = -0.00000000000371503
            coe(3) = 0.0000000298942
            coe(4) = -0.0000888773
            coe(5) = 1.87164
        ElseIf l("Modelo").ToString.Contains("DISA-601") And (regimen = "C-H" Or regimen = "R-H") Then
            coe(0) = 0.000000668206
            coe(1) = 0.0000247476
            coe(2) = -0.00000000000356048
            coe(3) = 0.0000000292769
            coe(4) = -0.0000886336
            coe(5) = 1.87284
        End If

        Return coe

    End Function

    ''' <summary>
    ''' Derives a flow velocity from the flow and the internal diameter ((flow/3,600,000) /
    ''' (π·d²/4)) and a mean water temperature between inlet and outlet. The outlet is inlet minus
    ''' rise for "C" and inlet plus rise otherwise. It then passes these, with the straight length
    ''' and the weighted fitting count from k, to clsGeneral.PerdidaCargaTuberiaAgua.
    ''' </summary>
    Private Function PerdidaCargaAgua(l As DataRow, k As DataRow, variables As String) As Double
        Dim miTw1 As Double
        Dim miTw2 As Double
        Dim miCaudal As Integer
        If variables = "C" Then
            miTw1 = l("Tw_c")
            miTw2 = l("Tw_c") - l("SaltoTermicoAgua_c")
            miCaudal = l("Vw_c")
        Else
            miTw1 = l("Tw_f")
            miTw2 = l("Tw_f") + l("SaltoTermicoAgua_f")
            miCaudal = l("Vw_f")
        End If


        Dim miTwMedia As Double = calGen.TempMediaAgua(miTw1, miTw2)
        Dim miDiam As Double = k("DintAgua")

        Dim miVelocidad As Double = (miCaudal / 3600000) / (Math.PI * miDiam ^ 2 / 4)
        Dim miNSing As Double = k("NSing") * k("FactSing")
        Dim miLongTramoRecto As Double = k("NTramosRectos") * k("LongTramoRecto") / 1000

        Return clsGeneral.PerdidaCargaTuberiaAgua(miVelocidad, miDiam, miTwMedia, miLongTramoRecto, miNSing)
    End Function


    Private Function LpaH601(Ps As Integer, k As DataRow) As Integer
        ' Ps arrives as an Integer. A Ps of 0 makes Math.Log return negative infinity, the
        ' conversion to Integer overflows, and the catch in unaDISA drops the row. Results below
        ' 15 are raised to 15.
        Dim miLpa As Integer = Math.Round(k("Lwp01") * Math.Log(Ps) + k("Lwp02") + k("Lwp03"), 0)
        Return Convert.ToInt32(Math.Round(If(miLpa < 15, 15, miLpa), 0))
    End Function

    ''' <summary>
    ''' For example, an Lpa of 30 gives 38.
    ''' </summary>
    Private Function Lwa601(Lpa As Integer) As Integer
        Return Lpa + 8
    End Function

    ''' <summary>
    ''' Copies the row into a D601DTO with fixed GAMA "D601", MODELO "A" and VIASIMPULSION 2. TL2 is
    ''' computed only for the sides the use covers. It then builds the code, grid code and text from
    ''' the parsed CODIGO. Any exception, including a Nothing from revisaCodigoDTO, makes it return
    ''' Nothing.
    ''' </summary>
    Public Function DISA601RowToD601DTO(l As DataRow) As D601.D601DTO Implements IDISA601Service.DISA601RowToD601DTO

        Try
            Dim DTO As New D601.D601DTO
            DTO.GAMA = "D601"
            DTO.MODELO = "A"
            DTO.VIASIMPULSION = 2
            DTO.NL = CInt(l("LONGITUD") / 100).ToString.PadLeft(2, "0"c)
            DTO.LONGITUD = l("LONGITUD")
            DTO.MODELOTOBERA = l("TOBERAS")
            DTO.INSTALACION = l("TUBOS")
            DTO.BOCAS = l("CONEXIONES")
            DTO.BOCADIAMETRO = l("DIAMETRO")
            DTO.USO = l("USO")



            DTO.PS = l("Ps")
            DTO.VZU = l("Vmh")
            DTO.VeBo = l("VeBo")
            DTO.LWA = l("LWA")
            DTO.HR = l("HR")
            DTO.ALTITUD = l("ALTITUD")
            DTO.TW1_K = l("Tw_f")
            ' The cooling outlet is inlet plus rise (7 + 5 = 12), while the heating outlet below
            ' is inlet minus rise (45 − 5 = 40).
            DTO.TW2_K = l("Tw_f") + l("SaltoTermicoAgua_f")
            DTO.TP_K = l("T1_f")
            DTO.TR_K = l("T2_f")
            DTO.VW_K = l("Vw_f")
            DTO.QW_K = l("PotenciaAgua_f")
            DTO.QL_K = l("PotenciaAire_f")
            DTO.QT_K = l("PotenciaTotal_f")
            DTO.PAW_K = l("PerdidaCargaAgua_f")
            If DTO.USO.Equals("C") = False Then
                DTO.TL2_K = TL2(DTO.QW_K, DTO.VW_K, DTO.TR_K, VI(DTO.VZU, DTO.MODELOTOBERA), rhoLR(DTO.TR_K, patm(DTO.ALTITUD)), "R", DTO.TP_K, DTO.VZU)
            End If

            DTO.TW1_H = l("Tw_c")
            DTO.TW2_H = l("Tw_c") - l("SaltoTermicoAgua_c")
            DTO.TP_H = l("T1_c")
            DTO.TR_H = l("T2_c")
            DTO.VW_H = l("Vw_c")
            DTO.QW_H = l("PotenciaAgua_c")
            DTO.QL_H = l("PotenciaAire_c")
            DTO.QT_H = l("PotenciaTotal_c")
            DTO.PAW_H = l("PerdidaCargaAgua_c")
            If DTO.USO.Equals("R") = False Then
                DTO.TL2_H = TL2(DTO.QW_H, DTO.VW_H, DTO.TR_H, VI(DTO.VZU, DTO.MODELOTOBERA), rhoLR(DTO.TR_H, patm(DTO.ALTITUD)), "C", DTO.TP_H, DTO.VZU)
            End If

            DTO.X = l("X")
            DTO.Y = l("Y")
            DTO.VmaxTE = l("VmaxTe")
            DTO.LSU = l("Lsu")
            DTO.VmaxSU = l("VmaxSu")

            DTO.XKR = l("Xkr")
            DTO.XW = l("Xw")
            DTO.TV = l("TV")
            DTO.I = l("I")
            DTO.CODIGODTO = revisaCodigoDTO(l)


            ' For example, ViasImpulsion "2" and Instalacion "4" give "D601-A-2-4".
            DTO.CODIGOGRID = DTO.GAMA & "-" & DTO.MODELO & "-" & DTO.CODIGODTO.ViasImpulsion & "-" & DTO.CODIGODTO.Instalacion
            DTO.CODIGO = _D601Textos.creaCodigo(DTO.CODIGODTO)
            DTO.TEXTO = _D601Textos.sacaTexto(DTO.CODIGODTO)
            DTO.DLLVERSION = Me.GetType.Assembly.GetName.Version.ToString

            revisaVarDTO(DTO)


            Return DTO
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Splits CODIGO on "-" and fills the code fields by position. Positions 3, 4, 11 and 17 are
    ''' not read from the split; length, nozzle, LG and BocaAire come from the row instead. Fewer
    ''' than 23 parts throw, and Nothing is returned.
    ''' </summary>
    Public Function revisaCodigoDTO(l As DataRow) As D601.D601CodigoDTO
        Try

            Dim vCod() As String = l("CODIGO").Split("-")
            Dim miCodigoDTO As New D601.D601CodigoDTO

            miCodigoDTO.Gama = vCod(0)
            miCodigoDTO.Modelo = vCod(1)
            miCodigoDTO.ViasImpulsion = vCod(2)
            miCodigoDTO.NL = CInt(l("LONGITUD") / 100).ToString.PadLeft(2, "0"c)
            miCodigoDTO.ModeloTobera = l("TOBERAS")
            miCodigoDTO.Instalacion = vCod(5)
            miCodigoDTO.AcabadoBateria = vCod(6)
            miCodigoDTO.PosicionCnxH = vCod(7)
            miCodigoDTO.Anchura = vCod(8)
            miCodigoDTO.Remate = vCod(9)
            miCodigoDTO.Variante = vCod(10)
            ' LG is the text of TieneLmin's result, padded with zeros to four characters.
            miCodigoDTO.LG = _D601Limites.TieneLmin(miCodigoDTO).ToString.PadLeft(4, "0"c)
            miCodigoDTO.Prolongacion = vCod(12)
            miCodigoDTO.Rejilla = vCod(13)
            miCodigoDTO.ColorElementos = vCod(14)
            miCodigoDTO.ColorCarcasa = vCod(15)
            miCodigoDTO.PosicionBoca = vCod(16)
            ' Diameter 98 gives 1, 123 gives 2, 148 gives 3, and any other diameter gives 4.
            miCodigoDTO.BocaAire = CInt(If(l("DIAMETRO").Equals(98), 1, If(l("DIAMETRO").Equals(123), 2, If(l("DIAMETRO").Equals(148), 3, 4))))
            miCodigoDTO.Retorno = vCod(18)
            miCodigoDTO.BocaRetorno = vCod(19)
            miCodigoDTO.Filtro = vCod(20)
            miCodigoDTO.Lamas = vCod(21)
            miCodigoDTO.Condensados = vCod(22)

            Return miCodigoDTO
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class
End Namespace
