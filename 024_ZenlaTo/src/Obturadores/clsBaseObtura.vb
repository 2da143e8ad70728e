' Base class for a model table: callers push parameters in through write-only properties, and the
' values are kept in protected fields. It also holds lower and upper limit pairs that lineaValida
' applies to fourteen numeric columns of a DataRow. Construction builds the column layout of
' dtModelos, so the table exists with its schema before any row is added or handed out by
' getModelos. Every limit array that lineaValida reads must be assigned before it runs, because
' index 0 is read as the lower bound and index 1 as the upper bound. lineaValida calls
' revisaLineaNumeros first and may then rewrite APT, LWA and -1000000 cells, so validating a row
' can also change it in place.
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaTo.datos
Imports ZenlaTo.calculo
Namespace Obturadores
Public Class clsBaseObtura
#Region "Variables"
    ''' <summary>
    ''' Field initializers run before the constructor body, so difPol and calGen already exist by
    ''' the time CreaTipos runs and in any code that follows.
    ''' </summary>
    Protected difPol As New calculo.clsDifPol
    Protected calGen As New calculo.clsGeneral
    ''' <summary>
    ''' Declared without New, so this stays Nothing until something assigns it through the protected
    ''' field.
    ''' </summary>
    Protected SLdata As datos.clsSacaDatosObturadores
    ''' <summary>
    ''' The table whose columns CreaTipos defines. getModelos hands out this same instance rather
    ''' than a copy.
    ''' </summary>
    Protected dtModelos As New DataTable
    ''' <summary>
    ''' Created empty. Nothing in this class adds dtModelos or any other table to it.
    ''' </summary>
    Protected Obturadores As New DataSet
    ''' <summary>
    ''' These counters and miMensaje are only exposed for reading through Contador, Total and
    ''' Mensaje. This class never assigns them, so they keep their default values unless set through
    ''' the protected fields.
    ''' </summary>
    Protected miConteo, miTotal As Integer
    Protected miMensaje As String

    ''' <summary>
    ''' These input fields are filled only by the write-only setters below, with no checking or
    ''' conversion. Only this class and classes derived from it can read them back.
    ''' </summary>
    Protected miTIPO As String
    ''' <summary>
    ''' Each pair, such as miNW and miNWx, is set by its own property. Nothing here keeps the two
    ''' members of a pair consistent with each other.
    ''' </summary>
    Protected miNW, miNWx, miB, miBx, miH, miHx, miL, miLx As Integer
    Protected miLargo As Integer
    Protected miAngulo, miVk As Double
    Protected miAire, miCompuerta, miTemperatura, miLama, miTecho, miSak, miOpc, miS, miVena As String
    ''' <summary>
    ''' The ArrayList setters store the caller's list reference. Items the caller later adds to or
    ''' removes from that list are therefore seen through these fields.
    ''' </summary>
    Protected miLamas As ArrayList
    Protected miRanuras As ArrayList
    Protected miRanura As Integer
    Protected miCaras As ArrayList

    'DATOS TERCICOS
    Protected miDV, miSS, miGD, miDS, miRS As String
    ''' <summary>
    ''' These values come in through setters and share names with the numeric columns that CreaTipos
    ''' creates and lineaValida checks. The fields are not copied into any row by this class.
    ''' </summary>
    Protected miVSTIRN As Double
    Protected miVleck, miVzu As Integer
    Protected miLwa, miAPT, miX, miY, miVMAX, miVMAXs, miVMAXm As Double
    Protected miATOH, miATOK, miXKR, miYH, miI, miTV As Double

    'Limites
    Protected limVs() As Integer
    ''' <summary>
    ''' Each limit array is expected to hold at least two entries, [0] as the lower bound and [1] as
    ''' the upper bound. Until its property is set it is Nothing, and indexing it then throws.
    ''' </summary>
    Protected limVSTIRN() As Double
    ''' <summary>
    ''' limVleck, limVzu, limApt and limLwa are Integer arrays, so their bounds are whole numbers.
    ''' The APT and LWA columns they are compared against are Double, and the comparison converts
    ''' between the types.
    ''' </summary>
    Protected limVleck() As Integer
    Protected limVzu() As Integer
    Protected limApt() As Integer
    Protected limLwa() As Integer
    Protected limX() As Double
    Protected limY() As Double
    Protected limVmax() As Double

    Protected limAth() As Double
    Protected limAtk() As Double
    Protected limXkr() As Double
    Protected limYh() As Double
    Protected limI() As Double
    Protected limTv() As Double

#End Region

#Region "Properties"

    '===========================================================================
    Public ReadOnly Property Mensaje As String
        Get
            ' Returns Nothing until miMensaje is given a value.
            Return miMensaje
        End Get
    End Property

    '===========================================================================
    Public ReadOnly Property Contador As Integer
        Get
            ' Returns 0 until miConteo is assigned.
            Return miConteo
        End Get
    End Property

    '===========================================================================
    Public ReadOnly Property Total As Integer
        Get
            Return miTotal
        End Get
    End Property

    '===========================================================================
    Public WriteOnly Property TIPO As String
        Set(ByVal value As String)
            ' Stores the value as given, with no validation, like every write-only setter in this
            ' region.
            miTIPO = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property NWx As Integer
        Set(ByVal value As Integer)
            ' NWx and NW write separate fields. Setting one does not change the other.
            miNWx = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property NW As Integer
        Set(ByVal value As Integer)
            miNW = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Bx As Integer
        Set(ByVal value As Integer)
            miBx = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property B As Integer
        Set(ByVal value As Integer)
            miB = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property H As Integer
        Set(ByVal value As Integer)
            miH = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Hx As Integer
        Set(ByVal value As Integer)
            miHx = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Lx As Integer
        Set(ByVal value As Integer)
            miLx = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property L As Integer
        Set(ByVal value As Integer)
            miL = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Angulo As Double
        Set(ByVal value As Double)
            ' Kept as Double here, while the ANGULO column built in CreaTipos is Integer.
            miAngulo = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Largo As Integer
        Set(ByVal value As Integer)
            miLargo = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vk As Double
        Set(ByVal value As Double)
            miVk = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Aire As String
        Set(ByVal value As String)
            miAire = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Compuerta As String
        Set(ByVal value As String)
            miCompuerta = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Temperatura As String
        Set(ByVal value As String)
            miTemperatura = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Lama As String
        Set(ByVal value As String)
            miLama = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Techo As String
        Set(ByVal value As String)
            miTecho = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vena As String
        Set(ByVal value As String)
            miVena = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Ranuras As ArrayList
        Set(ByVal value As ArrayList)
            ' Keeps the caller's list itself, not a copy.
            miRanuras = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Ranura As Integer
        Set(ByVal value As Integer)
            ' A single value held apart from the Ranuras list. The two are not linked.
            miRanura = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Caras As ArrayList
        Set(ByVal value As ArrayList)
            miCaras = value
        End Set
    End Property
    '===========================================================================
    Public WriteOnly Property Lamas As ArrayList
        Set(ByVal value As ArrayList)
            miLamas = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Sak As String
        Set(ByVal value As String)
            miSak = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property OPC As String
        Set(ByVal value As String)
            miOpc = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property S As String
        Set(ByVal value As String)
            miS = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property DV As String
        Set(ByVal value As String)
            miDV = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property SS As String
        Set(ByVal value As String)
            miSS = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property GD As String
        Set(ByVal value As String)
            miGD = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property DS As String
        Set(ByVal value As String)
            miDS = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property RS As String
        Set(ByVal value As String)
            miRS = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property VSTIRN As Double
        Set(ByVal value As Double)
            ' VSTIRN is a Double field, and its limits live in the Double array exposed by
            ' VSTIRNLim.
            miVSTIRN = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vleck As Integer
        Set(ByVal value As Integer)
            miVleck = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property VZU As Integer
        Set(ByVal value As Integer)
            miVzu = value
        End Set
    End Property


    '===========================================================================
    Public WriteOnly Property LWA As Double
        Set(ByVal value As Double)
            miLwa = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property APT As Double
        Set(ByVal value As Double)
            miAPT = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property X As Double
        Set(ByVal value As Double)
            miX = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Y As Double
        Set(ByVal value As Double)
            miY = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vmax As Double
        Set(ByVal value As Double)
            miVMAX = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vmaxs As Double
        Set(ByVal value As Double)
            miVMAXs = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Vmaxm As Double
        Set(ByVal value As Double)
            miVMAXm = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Atoh As Double
        Set(ByVal value As Double)
            miATOH = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Atok As Double
        Set(ByVal value As Double)
            miATOK = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Xkr As Double
        Set(ByVal value As Double)
            miXKR = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Yh As Double
        Set(ByVal value As Double)
            miYH = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property I As Double
        Set(ByVal value As Double)
            miI = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property Tv As Double
        Set(ByVal value As Double)
            miTV = value
        End Set
    End Property

    '===========================================================================
    Public WriteOnly Property limitesVS As Integer()
        Set(ByVal value As Integer())
            limVs = value
        End Set
    End Property

#End Region

#Region "Getters"
    '''' <summary>
    '''' Funcion que devuelve un datatable con la variable dtModelos
    '''' </summary>
    '''' <returns>Variables Obturadores</returns>
    Public Function getModelos() As DataTable
        ' Returns the shared instance. Rows or columns a caller adds to it change the table this
        ' object keeps.
        Return dtModelos
    End Function

#End Region

#Region "Metodos principales"

    '===========================================================================
    '''' <summary>
    '''' Constructor de la clase
    '''' </summary>
    Public Sub New()
        '*******************************
        'COnstructor de la clase
        '*******************************
        Me.CreaTipos()
    End Sub
    '===========================================================================

    '''' <summary>
    '''' Metodo que crea la tabla temporal para añadir los tipos
    '''' </summary>
    Private Sub CreaTipos()
        ' The name is set before any column is added, and it stays fixed for the life of the
        ' instance.
        dtModelos.TableName = "OBTURADORES"
        ' Each column's DataType controls what a row cell accepts. Assigning a value that cannot
        ' be converted to that type, such as text to an Integer column, throws when the row is
        ' filled.
        dtModelos.Columns.Add("TIPO", GetType(String))
        dtModelos.Columns.Add("NW", GetType(Integer))
        dtModelos.Columns.Add("H", GetType(Integer))
        dtModelos.Columns.Add("B", GetType(Integer))
        dtModelos.Columns.Add("L", GetType(Integer))
        dtModelos.Columns.Add("ANGULO", GetType(Integer))
        dtModelos.Columns.Add("AIRE", GetType(String))
        dtModelos.Columns.Add("VK", GetType(Double))
        dtModelos.Columns.Add("COMPUERTA", GetType(String))
        dtModelos.Columns.Add("MONTAJE", GetType(String))
        dtModelos.Columns.Add("TEMPERATURA", GetType(String))
        dtModelos.Columns.Add("LAMAS", GetType(String))
        dtModelos.Columns.Add("TECHO", GetType(String))
        dtModelos.Columns.Add("CARAS", GetType(Integer))
        dtModelos.Columns.Add("RANURAS", GetType(Integer))
        dtModelos.Columns.Add("SAK", GetType(String))
        dtModelos.Columns.Add("S", GetType(String))
        dtModelos.Columns.Add("OPCIONES", GetType(String))

        ' The numeric columns from VSTIRN to TV in this block carry the same names that
        ' revisaLineaNumeros and lineaValida index by. Renaming any of them makes those lookups
        ' throw, and the row is then reported invalid.
        dtModelos.Columns.Add("DV", GetType(String))
        dtModelos.Columns.Add("DS", GetType(Integer))
        dtModelos.Columns.Add("RS", GetType(String))
        dtModelos.Columns.Add("SS", GetType(String))
        dtModelos.Columns.Add("GD", GetType(String))
        dtModelos.Columns.Add("VSTIRN", GetType(Double))
        dtModelos.Columns.Add("VLECK", GetType(Integer))
        dtModelos.Columns.Add("VZU", GetType(Integer))
        dtModelos.Columns.Add("LWA", GetType(Double))
        dtModelos.Columns.Add("APT", GetType(Double))
        dtModelos.Columns.Add("X", GetType(Double))
        dtModelos.Columns.Add("Y", GetType(Double))
        dtModelos.Columns.Add("VMAX", GetType(Double))
        dtModelos.Columns.Add("VMAXS", GetType(Double))
        dtModelos.Columns.Add("VMAXM", GetType(Double))
        dtModelos.Columns.Add("ATOH", GetType(Double))
        dtModelos.Columns.Add("ATOK", GetType(Double))
        dtModelos.Columns.Add("XKR", GetType(Double))
        dtModelos.Columns.Add("YH", GetType(Double))
        dtModelos.Columns.Add("I", GetType(Double))
        dtModelos.Columns.Add("TV", GetType(Double))
        ' PRECIO and PG have no matching field or setter in this class.
        dtModelos.Columns.Add("PRECIO", GetType(Double))
        dtModelos.Columns.Add("PG", GetType(String))
        ' The table has no rows yet, so this only leaves it with no pending row changes.
        dtModelos.AcceptChanges()

    End Sub

    '===========================================================================
    '''' <summary>
    '''' Metodo para devolver la tabla con la información de los campos de las funciones vhdl
    '''' </summary>
    '''' <param name="tipo"></param>
    '''' <returns></returns>
    Public Function campofuncion(ByVal tipo As String) As DataTable
        ' Builds a new clsCamposFuncion for the given tipo on every call and returns its datos.
        ' Nothing is cached between calls.
        Try
            Return (New datos.clsCamposFuncion(tipo).datos)
        Catch ex As Exception
            ' Sends any failure from building or reading clsCamposFuncion back to the caller, so
            ' callers must handle the exception themselves.
            Throw ex
        End Try
    End Function

    '===========================================================================
    Public Property VSTIRNLim As Double()
        Get
            ' The getter hands back the stored array itself, so changing an element through it
            ' changes the limit lineaValida will use.
            Return limVSTIRN
        End Get
        Set(ByVal value As Double())
            ' Stores the caller's array by reference. The same applies to all the limit properties
            ' below.
            limVSTIRN = value
        End Set
    End Property
    '===========================================================================
    Public Property VLECKLim As Integer()
        Get
            ' Like every limit array, this must hold at least two elements for lineaValida.
            Return limVleck
        End Get
        Set(ByVal value As Integer())
            limVleck = value
        End Set
    End Property
    '===========================================================================
    Public Property VZULim As Integer()
        Get
            Return limVzu
        End Get
        Set(ByVal value As Integer())
            limVzu = value
        End Set
    End Property
    '===========================================================================
    Public Property AptLim As Integer()
        Get
            Return limApt
        End Get
        Set(ByVal value As Integer())
            limApt = value
        End Set
    End Property
    '===========================================================================
    Public Property LwaLim As Integer()
        Get
            Return limLwa
        End Get
        Set(ByVal value As Integer())
            limLwa = value
        End Set
    End Property
    '===========================================================================
    Public Property XLim As Double()
        Get
            Return limX
        End Get
        Set(ByVal value As Double())
            limX = value
        End Set
    End Property
    '===========================================================================
    Public Property YLim As Double()
        Get
            Return limY
        End Get
        Set(ByVal value As Double())
            limY = value
        End Set
    End Property
    '===========================================================================
    Public Property VmaxLim As Double()
        Get
            Return limVmax
        End Get
        Set(ByVal value As Double())
            limVmax = value
        End Set
    End Property
    '===========================================================================
    Public Property AthLim As Double()
        Get
            Return limAth
        End Get
        Set(ByVal value As Double())
            limAth = value
        End Set
    End Property
    '===========================================================================
    Public Property AtkLim As Double()
        Get
            Return limAtk
        End Get
        Set(ByVal value As Double())
            limAtk = value
        End Set
    End Property
    '===========================================================================
    Public Property XkrLim As Double()
        Get
            Return limXkr
        End Get
        Set(ByVal value As Double())
            limXkr = value
        End Set
    End Property
    '===========================================================================
    Public Property YhLim As Double()
        Get
            Return limYh
        End Get
        Set(ByVal value As Double())
            limYh = value
        End Set
    End Property
    '===========================================================================
    Public Property ILim As Double()
        Get
            Return limI
        End Get
        Set(ByVal value As Double())
            limI = value
        End Set
    End Property
    '===========================================================================
    Public Property TvLim As Double()
        Get
            Return limTv
        End Get
        Set(ByVal value As Double())
            limTv = value
        End Set
    End Property

    '===========================================================================
    ''' <summary>
    ''' Funcion que comprueba que la linea tiene valores validos para la tabla
    ''' </summary>
    ''' <param name="linACT"></param>
    ''' <returns>Devuelve si es valido o no</returns>
    Public Function lineaValida(ByVal linACT As DataRow) As Boolean
        ' Any exception raised in the checks makes the row invalid instead of reaching the caller.
        ' That includes a missing column, a limit array still Nothing, or an array with fewer than
        ' two elements.
        Try
            ' The type check runs first, so the comparisons below only see cells that CInt could
            ' convert.
            If Not revisaLineaNumeros(linACT) Then Return False

            'Limites
            If linACT("APT") > 0 And linACT("APT") < 5 Then
                ' APT values strictly between 0 and 5 are raised to 5. For example, 3 becomes 5,
                ' while 0, negatives and 5 itself stay as they are. The new value is written to
                ' the row even if a later check rejects it.
                linACT("APT") = 5
            End If

            If linACT("LWA") > 0 And linACT("LWA") < 15 Then
                ' LWA follows the same rule with 15 as the floor: 10 becomes 15, and 0 or 20 are
                ' left unchanged.
                linACT("LWA") = 15
            End If

            ' For this check a zero skips the lower bound but is still compared with the upper
            ' bound. With VLECKLim {10, 50}, the values 0 and 30 pass, while 5 fails (below 10)
            ' and 60 fails (above 50). VB Or evaluates both sides.
            If (linACT("VLECK") <> 0 AndAlso linACT("VLECK") < VLECKLim(0)) Or linACT("VLECK") > VLECKLim(1) Then
                Return False
            End If

            ' Same rule as VLECK, but against Double bounds.
            If (linACT("VSTIRN") <> 0 AndAlso linACT("VSTIRN") < VSTIRNLim(0)) Or linACT("VSTIRN") > VSTIRNLim(1) Then
                Return False
            End If

            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then
                Return False
            End If

            ' This check sees the APT value after the clamp above. With AptLim {8, 40}, an APT of
            ' 3 becomes 5 and is then rejected, because 5 < 8.
            If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
                Return False
            End If

            ' Also sees the clamped LWA value, so a raw 10 is tested as 15.
            If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
                Return False
            End If

            ' The grouping differs from the other checks here: a zero skips both bounds. With XLim
            ' {-2.5, 2.5}, 0 and 1 pass, while 3 and -3 fail.
            If (linACT("X") <> 0) AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
                Return False
            End If

            ' Y goes back to the VLECK rule. A zero is still rejected if YLim(1) is below 0.
            If (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
                Return False
            End If

            ' VMAX uses the same grouping as X, so a zero is never compared with either bound.
            If (linACT("VMAX") <> 0) AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
                Return False
            End If

            If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
                Return False
            End If

            If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
                Return False
            End If

            If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
                Return False
            End If

            If (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
                Return False
            End If

            If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
                Return False
            End If

            If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
                Return False
            End If

            ' This step is reached only after every check has passed. Any of the fourteen cells
            ' holding exactly -1000000 is then written back as 0, and the caller sees that change
            ' in its row.
            If linACT("VLECK") = -1000000 Then linACT("VLECK") = 0
            If linACT("VSTIRN") = -1000000 Then linACT("VSTIRN") = 0
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("YH") = -1000000 Then linACT("YH") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0

            ' True means every check passed, though APT, LWA or -1000000 cells may already have
            ' been rewritten.
            Return True
        Catch ex As Exception
            ' A caller cannot tell a value out of range apart from a missing column or an unset
            ' limit. Both come back as False.
            Return False
        End Try
    End Function

    '===========================================================================
    ''' <summary>
    ''' Función que revisa que la linea tiene las caracteristicas necesarias
    ''' </summary>
    ''' <param name="linACT"></param>
    ''' <returns></returns>
    Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
        ' CInt throws for DBNull, for text that is not a number, and for values outside the
        ' Integer range. The Catch below turns each of these into False.
        Try
            ' CInt rounds a Double to the nearest Integer, with halves going to the even value
            ' (2.5 becomes 2), so the fractional part of a cell is never examined. IsNumeric is
            ' then applied to that Integer.
            If Not CInt(linACT("VLECK")).IsNumeric Then Return False
            If Not CInt(linACT("VSTIRN")).IsNumeric Then Return False
            If Not CInt(linACT("VZU")).IsNumeric Then Return False
            If Not CInt(linACT("APT")).IsNumeric Then Return False
            If Not CInt(linACT("LWA")).IsNumeric Then Return False
            If Not CInt(linACT("X")).IsNumeric Then Return False
            If Not CInt(linACT("Y")).IsNumeric Then Return False
            If Not CInt(linACT("VMAX")).IsNumeric Then Return False
            If Not CInt(linACT("ATOH")).IsNumeric Then Return False
            If Not CInt(linACT("ATOK")).IsNumeric Then Return False
            If Not CInt(linACT("XKR")).IsNumeric Then Return False
            If Not CInt(linACT("YH")).IsNumeric Then Return False
            If Not CInt(linACT("I")).IsNumeric Then Return False
            If Not CInt(linACT("TV")).IsNumeric Then Return False

            ' Returns True only when all fourteen cells converted and none of the IsNumeric
            ' results was False.
            Return True
        Catch ex As Exception
            ' Any conversion failure in the checks above rejects the row.
            Return False
        End Try
    End Function

#End Region

End Class
End Namespace
