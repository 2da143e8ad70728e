' Holds the inputs for a valve model search and screens candidate result rows against numeric
' limits. The constructor builds an empty DataTable named VALVULAS, and getModelos hands that
' table out by reference. Write-only properties store each search input in a protected field for
' inheriting code to read. lineaValida first calls revisaLineaNumeros to confirm that each checked
' column converts to Integer, then raises small APT and LWA values, applies the range checks and
' finally turns the value -1000000 into 0. The limit arrays behind VZULim through TvLim must be
' set before lineaValida runs, or every row is reported invalid.
Imports System.Collections
Imports SoldeVo.calculo
Imports SoldeVo.datos
Imports SoldeVo.gen
Imports SoldeVo.Valvulas

Namespace Valvulas
    ''' <summary>
    ''' Fields are Protected so that inheriting classes read the inputs directly; the public surface
    ''' is almost entirely setters plus the limit arrays.
    ''' </summary>
    Public Class clsBaseValvulas
        Protected calGen As New clsGeneral
        ''' <summary>
        ''' SLdata is declared but never created here, so it stays Nothing until assigned. Its type
        ''' reads a base name's .xml and .xsd files and returns a copy of the resulting DataSet.
        ''' </summary>
        Protected SLdata As clsSacaDatosValvulas
        ''' <summary>
        ''' Result table whose columns are defined once, by CreaTipos in the constructor.
        ''' </summary>
        Protected dtModelos As New DataTable
        Protected Valvulas As New DataSet
        ''' <summary>
        ''' These back Contador, Total and Mensaje. Nothing in this class assigns them, so they read
        ''' 0 and Nothing unless other code sets them.
        ''' </summary>
        Protected miConteo, miTotal As Integer
        Protected miMensaje As String
        Protected miTIPO As String
        Protected miNW, miNWx As Integer
        Protected miB, miBx As Integer
        Protected miH, miHx As Integer
        Protected miL, miLx As Integer
        Protected miLargo As Integer
        Protected miSepara As Double
        Protected miVk As Double
        Protected miAire, miCompuerta, miTemperatura As String
        Protected miLama, miTecho As String
        Protected miSak, miOpc, miS, miVena As String
        ''' <summary>
        ''' The ArrayList setters keep the caller's own list object, not a copy. Any later change
        ''' the caller makes to that list is seen through these fields.
        ''' </summary>
        Protected miLamas As ArrayList
        Protected miRanuras As ArrayList
        Protected miRanura As Integer

        Protected miCaras As ArrayList
        Protected miDV, miSS, miGD, miDS, miRS As String
        Protected miVzu As Integer
        Protected miLwa, miAPT As Double
        Protected miX, miY As Double
        Protected miVMAX, miVMAXs, miVMAXm As Double
        Protected miATOH, miATOK As Double
        Protected miXKR, miYH As Double
        Protected miI, miTV As Double
        Public ReadOnly Property Mensaje As String
            Get
                Mensaje = miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador() As Integer
            Get
                Contador = miConteo
            End Get
        End Property
        Public ReadOnly Property Total() As Integer
            Get
                Total = miTotal
            End Get
        End Property
        ''' <summary>
        ''' The setters from here on have no getters and do no validation. Each only stores its
        ''' value, so an input never set keeps its default of 0, 0.0 or Nothing.
        ''' </summary>
        Public WriteOnly Property TIPO As String
            Set(ByVal value As String)
                miTIPO = value
            End Set
        End Property
        Public WriteOnly Property NWx() As Integer
            Set(ByVal Value As Integer)
                miNWx = Value
            End Set
        End Property
        Public WriteOnly Property NW() As Integer
            Set(ByVal Value As Integer)
                miNW = Value
            End Set
        End Property
        Public WriteOnly Property Bx() As Integer
            Set(ByVal Value As Integer)
                miBx = Value
            End Set
        End Property
        Public WriteOnly Property B() As Integer
            Set(ByVal Value As Integer)
                miB = Value
            End Set
        End Property
        Public WriteOnly Property H() As Integer
            Set(ByVal Value As Integer)
                miH = Value
            End Set
        End Property
        Public WriteOnly Property Hx() As Integer
            Set(ByVal Value As Integer)
                miHx = Value
            End Set
        End Property
        Public WriteOnly Property Lx() As Integer
            Set(ByVal Value As Integer)
                miLx = Value
            End Set
        End Property
        Public WriteOnly Property L() As Integer
            Set(ByVal Value As Integer)
                miL = Value
            End Set
        End Property
        Public WriteOnly Property Separa As Double
            Set(value As Double)
                miSepara = value
            End Set
        End Property
        Public WriteOnly Property Largo As Integer
            Set(value As Integer)
                miLargo = value
            End Set
        End Property
        Public WriteOnly Property Vk As Double
            Set(value As Double)
                miVk = value
            End Set
        End Property
        Public WriteOnly Property Aire As String
            Set(value As String)
                miAire = value
            End Set
        End Property
        Public WriteOnly Property Compuerta As String
            Set(value As String)
                miCompuerta = value
            End Set
        End Property
        Public WriteOnly Property Temperatura As String
            Set(value As String)
                miTemperatura = value
            End Set
        End Property
        Public WriteOnly Property Lama As String
            Set(value As String)
                miLama = value
            End Set
        End Property
        Public WriteOnly Property Techo As String
            Set(value As String)
                miTecho = value
            End Set
        End Property
        Public WriteOnly Property Vena As String
            Set(value As String)
                miVena = value
            End Set
        End Property
        Public WriteOnly Property Ranuras As ArrayList
            Set(value As ArrayList)
                miRanuras = value
            End Set
        End Property
        Public WriteOnly Property Ranura As Integer
            Set(value As Integer)
                miRanura = value
            End Set
        End Property
        Public WriteOnly Property Caras As ArrayList
            Set(value As ArrayList)
                miCaras = value
            End Set
        End Property
        Public WriteOnly Property Lamas As ArrayList
            Set(value As ArrayList)
                miLamas = value
            End Set
        End Property
        Public WriteOnly Property Sak As String
            Set(value As String)
                miSak = value
            End Set
        End Property
        Public WriteOnly Property OPC As String
            Set(value As String)
                miOpc = value
            End Set
        End Property
        Public WriteOnly Property S As String
            Set(value As String)
                miS = value
            End Set
        End Property

        Public WriteOnly Property DV As String
            Set(value As String)
                miDV = value
            End Set
        End Property
        Public WriteOnly Property SS As String
            Set(value As String)
                miSS = value
            End Set
        End Property
        Public WriteOnly Property GD As String
            Set(value As String)
                miGD = value
            End Set
        End Property
        ''' <summary>
        ''' The DS column in dtModelos is typed Integer even though this property takes a String.
        ''' Any text moved from here into that column must be a whole number.
        ''' </summary>
        Public WriteOnly Property DS As String
            Set(value As String)
                miDS = value
            End Set
        End Property
        Public WriteOnly Property RS As String
            Set(value As String)
                miRS = value
            End Set
        End Property
        Public WriteOnly Property VZU As Integer
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        ''' <summary>
        ''' The LWA column in dtModelos is typed Integer while this field is Double.
        ''' </summary>
        Public WriteOnly Property LWA As Double
            Set(value As Double)
                miLwa = value
            End Set
        End Property
        Public WriteOnly Property APT As Double
            Set(value As Double)
                miAPT = value
            End Set
        End Property
        Public WriteOnly Property X As Double
            Set(value As Double)
                miX = value
            End Set
        End Property
        Public WriteOnly Property Y As Double
            Set(value As Double)
                miY = value
            End Set
        End Property
        Public WriteOnly Property Vmax As Double
            Set(value As Double)
                miVMAX = value
            End Set
        End Property
        Public WriteOnly Property Vmaxs As Double
            Set(value As Double)
                miVMAXs = value
            End Set
        End Property
        Public WriteOnly Property Vmaxm As Double
            Set(value As Double)
                miVMAXm = value
            End Set
        End Property
        Public WriteOnly Property Atoh As Double
            Set(value As Double)
                miATOH = value
            End Set
        End Property
        Public WriteOnly Property Atok As Double
            Set(value As Double)
                miATOK = value
            End Set
        End Property
        Public WriteOnly Property Xkr As Double
            Set(value As Double)
                miXKR = value
            End Set
        End Property
        Public WriteOnly Property Yh As Double
            Set(value As Double)
                miYH = value
            End Set
        End Property
        Public WriteOnly Property I As Double
            Set(value As Double)
                miI = value
            End Set
        End Property
        Public WriteOnly Property Tv As Double
            Set(value As Double)
                miTV = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the table instance itself. Rows a caller adds or edits therefore change this
        ''' object's table.
        ''' </summary>
        Public Function getModelos() As DataTable
            Return dtModelos
        End Function
        ' Limites de moldeos
        Protected limVs() As Integer
        Public WriteOnly Property limitesVS As Integer()
            Set(ByVal value As Integer())
                limVs = value
            End Set
        End Property

        ''' <summary>
        ''' Schema is built at construction, so every instance starts with the same VALVULAS columns
        ''' and no rows.
        ''' </summary>
        Public Sub New()
            CreaTipos()
        End Sub

        Private Sub CreaTipos()

            dtModelos.TableName = "VALVULAS"

            ' Columnas boobeadas del modelo. 
            dtModelos.Columns.Add("TIPO", GetType(String))
            ' lineaValida and revisaLineaNumeros read these column names as strings. Renaming a
            ' column means changing those strings as well.
            dtModelos.Columns.Add("NW", GetType(Integer))
            dtModelos.Columns.Add("H", GetType(Integer))
            dtModelos.Columns.Add("B", GetType(Integer))
            dtModelos.Columns.Add("L", GetType(Integer))
            dtModelos.Columns.Add("SEPARA", GetType(Double))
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
            dtModelos.Columns.Add("DV", GetType(String))
            dtModelos.Columns.Add("DS", GetType(Integer))
            dtModelos.Columns.Add("RS", GetType(String))
            dtModelos.Columns.Add("SS", GetType(String))
            dtModelos.Columns.Add("GD", GetType(String))
            dtModelos.Columns.Add("VZU", GetType(Integer))
            dtModelos.Columns.Add("VZUpu", GetType(Integer))
            dtModelos.Columns.Add("LWA", GetType(Integer))
            dtModelos.Columns.Add("LP10A", GetType(Integer))
            dtModelos.Columns.Add("APT", GetType(Double))
            dtModelos.Columns.Add("X", GetType(Double))
            dtModelos.Columns.Add("Y", GetType(Double))
            ' Only VMAX among these three is range-checked by lineaValida; VMAXS and VMAXM are
            ' carried without checks.
            dtModelos.Columns.Add("VMAX", GetType(Double))
            dtModelos.Columns.Add("VMAXS", GetType(Double))
            dtModelos.Columns.Add("VMAXM", GetType(Double))
            dtModelos.Columns.Add("ATOH", GetType(Double))
            dtModelos.Columns.Add("ATOK", GetType(Double))
            dtModelos.Columns.Add("XKR", GetType(Double))
            dtModelos.Columns.Add("YH", GetType(Double))
            dtModelos.Columns.Add("I", GetType(Double))
            dtModelos.Columns.Add("TV", GetType(Double))
            dtModelos.Columns.Add("PRECIO", GetType(Double))
            dtModelos.Columns.Add("PG", GetType(String))


            ' The table leaves the constructor with columns only, so AcceptChanges has no rows to
            ' commit at this point.
            dtModelos.AcceptChanges()

        End Sub

        ''' <summary>
        ''' Builds a clsCamposFuncion for the given tipo and returns its datos table. An exception
        ''' from building the object or reading the property is thrown on to the caller.
        ''' </summary>
        Public Function campofuncion(ByVal tipo As String) As DataTable
            Try
                Dim dtcampofuncion As DataTable = New clsCamposFuncion(tipo).datos
                Return dtcampofuncion
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' lineaValida reads each limit array as a pair: index 0 is the lowest allowed value and
        ''' index 1 the highest, both inclusive. An array with fewer than two elements, or one never
        ''' set, throws inside lineaValida and makes it return False.
        ''' </summary>
        Protected limVzu() As Integer
        Public Property VZULim As Integer()
            Get
                Return limVzu
            End Get
            Set(ByVal value As Integer())
                limVzu = value
            End Set
        End Property
        Protected limApt() As Integer
        Public Property AptLim As Integer()
            Get
                Return limApt
            End Get
            Set(ByVal value As Integer())
                limApt = value
            End Set
        End Property
        Protected limLwa() As Integer
        Public Property LwaLim As Integer()
            Get
                Return limLwa
            End Get
            Set(ByVal value As Integer())
                limLwa = value
            End Set
        End Property
        ''' <summary>
        ''' The limits for X and the columns after it are Double arrays. The limits for VZU, APT and
        ''' LWA are Integer arrays.
        ''' </summary>
        Protected limX() As Double
        Public Property XLim As Double()
            Get
                Return limX
            End Get
            Set(ByVal value As Double())
                limX = value
            End Set
        End Property
        Protected limY() As Double
        Public Property YLim As Double()
            Get
                Return limY
            End Get
            Set(ByVal value As Double())
                limY = value
            End Set
        End Property
        Protected limVmax() As Double
        Public Property VmaxLim As Double()
            Get
                Return limVmax
            End Get
            Set(ByVal value As Double())
                limVmax = value
            End Set
        End Property


        Protected limAth() As Double
        Public Property AthLim As Double()
            Get
                Return limAth
            End Get
            Set(ByVal value As Double())
                limAth = value
            End Set
        End Property

        Protected limAtk() As Double
        Public Property AtkLim As Double()
            Get
                Return limAtk
            End Get
            Set(ByVal value As Double())
                limAtk = value
            End Set
        End Property

        Protected limXkr() As Double
        Public Property XkrLim As Double()
            Get
                Return limXkr
            End Get
            Set(ByVal value As Double())
                limXkr = value
            End Set
        End Property


        Protected limYh() As Double
        Public Property YhLim As Double()
            Get
                Return limYh
            End Get
            Set(ByVal value As Double())
                limYh = value
            End Set
        End Property

        Protected limI() As Double
        Public Property ILim As Double()
            Get
                Return limI
            End Get
            Set(ByVal value As Double())
                limI = value
            End Set
        End Property

        Protected limTv() As Double
        Public Property TvLim As Double()
            Get
                Return limTv
            End Get
            Set(ByVal value As Double())
                limTv = value
            End Set
        End Property
        ''' <summary>
        ''' Checks one candidate row and edits it in place. The APT and LWA raises happen before the
        ''' range checks, so a row rejected later still keeps those raised values. The -1000000
        ''' resets are applied only to rows that pass every check.
        ''' </summary>
        Public Function lineaValida(ByVal linACT As DataRow) As Boolean
            Try
                ' Conversion is checked first, so the late-bound comparisons below can assume each
                ' checked column converts to a number.
                If Not revisaLineaNumeros(linACT) Then Return False
                ' A positive APT below 5 becomes 5 and is then tested against AptLim; for example
                ' 3 becomes 5. Zero and negative values are left unchanged. LWA works the same way
                ' with 15. The And operator evaluates both comparisons.
                If linACT.Item("APT") > 0 And linACT.Item("APT") < 5 Then linACT.Item("APT") = 5
                If linACT.Item("LWA") > 0 And linACT.Item("LWA") < 15 Then linACT.Item("LWA") = 15

                ' AndAlso binds tighter than Or, so this reads (VZU <> 0 AndAlso VZU < low) Or VZU
                ' > high. Zero therefore skips only the lower bound, while the upper bound is
                ' always checked. With VZULim = {10, 50}: 0 passes, 5 fails low, 60 fails high.
                If CInt(linACT.Item("VZU")) <> 0 AndAlso linACT.Item("VZU") < VZULim(0) Or linACT.Item("VZU") > VZULim(1) Then Return False
                If CInt(linACT.Item("APT")) <> 0 AndAlso linACT.Item("APT") < AptLim(0) Or linACT.Item("APT") > AptLim(1) Then Return False
                If CInt(linACT.Item("LWA")) <> 0 AndAlso linACT.Item("LWA") < LwaLim(0) Or linACT.Item("LWA") > LwaLim(1) Then Return False

                ' Here the parentheses make a zero X skip both bounds, so X = 0 passes whatever
                ' XLim holds.
                If linACT.Item("X") <> 0 AndAlso (linACT.Item("X") < XLim(0) Or linACT.Item("X") > XLim(1)) Then Return False
                ' This uses the same unparenthesised form as VZU, so zero skips only the lower
                ' bound. With YLim = {-5, -1}, Y = 0 is rejected because 0 > -1.
                If linACT.Item("Y") <> 0 AndAlso linACT.Item("Y") < YLim(0) Or linACT.Item("Y") > YLim(1) Then Return False

                ' VMAX uses the parenthesised form, so a zero VMAX skips both bounds, as with X.
                If linACT.Item("VMAX") <> 0 AndAlso (linACT.Item("VMAX") < VmaxLim(0) Or linACT.Item("VMAX") > VmaxLim(1)) Then Return False
                ' ATOH through TV use the unparenthesised form, so a zero value in these columns
                ' is still tested against the upper limit.
                If linACT.Item("ATOH") <> 0 AndAlso linACT.Item("ATOH") < AthLim(0) Or linACT.Item("ATOH") > AthLim(1) Then Return False
                If linACT.Item("ATOK") <> 0 AndAlso linACT.Item("ATOK") < AtkLim(0) Or linACT.Item("ATOK") > AtkLim(1) Then Return False
                If linACT.Item("XKR") <> 0 AndAlso linACT.Item("XKR") < XkrLim(0) Or linACT.Item("XKR") > XkrLim(1) Then Return False
                If linACT.Item("YH") <> 0 AndAlso linACT.Item("YH") < YhLim(0) Or linACT.Item("YH") > YhLim(1) Then Return False
                If linACT.Item("I") <> 0 AndAlso linACT.Item("I") < ILim(0) Or linACT.Item("I") > ILim(1) Then Return False
                If linACT.Item("TV") <> 0 AndAlso linACT.Item("TV") < TvLim(0) Or linACT.Item("TV") > TvLim(1) Then Return False

                ' These resets run only after all range checks pass. A -1000000 value is nonzero,
                ' so it reaches this point only if the column's lower limit is at or below
                ' -1000000.
                If linACT.Item("VZU") = -1000000 Then linACT.Item("VZU") = 0
                If linACT.Item("APT") = -1000000 Then linACT.Item("APT") = 0
                If linACT.Item("LWA") = -1000000 Then linACT.Item("LWA") = 0
                If linACT.Item("X") = -1000000 Then linACT.Item("X") = 0
                If linACT.Item("Y") = -1000000 Then linACT.Item("Y") = 0
                If linACT.Item("VMAX") = -1000000 Then linACT.Item("VMAX") = 0
                If linACT.Item("ATOH") = -1000000 Then linACT.Item("ATOH") = 0
                If linACT.Item("ATOK") = -1000000 Then linACT.Item("ATOK") = 0
                If linACT.Item("XKR") = -1000000 Then linACT.Item("XKR") = 0
                If linACT.Item("YH") = -1000000 Then linACT.Item("YH") = 0
                If linACT.Item("I") = -1000000 Then linACT.Item("I") = 0
                If linACT.Item("TV") = -1000000 Then linACT.Item("TV") = 0

            Catch ex As Exception
                ' Any exception is reported as an invalid row instead of being passed on. That
                ' covers DBNull or text in a late-bound comparison and a missing or short limit
                ' array.
                Return False
            End Try
            Return True
        End Function
        ''' <summary>
        ''' Reports whether each of the twelve range-checked columns converts to Integer, and leaves
        ''' the row unchanged. IsNumeric of an Integer is always True, so only CInt decides the
        ''' result. DBNull, non-numeric text or a value beyond the Integer range throws and yields
        ''' False. For example, X = 2.5 converts to 2 and passes, while X = 3E9 overflows and fails.
        ''' Text columns such as TIPO are not examined.
        ''' </summary>
        Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
            Try
                If Not IsNumeric(CInt(linACT.Item("VZU"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("APT"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("LWA"))) Then Return False

                If Not IsNumeric(CInt(linACT.Item("X"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("Y"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("VMAX"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("ATOH"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("ATOK"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("XKR"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("YH"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("I"))) Then Return False
                If Not IsNumeric(CInt(linACT.Item("TV"))) Then Return False
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function
    End Class
End Namespace
