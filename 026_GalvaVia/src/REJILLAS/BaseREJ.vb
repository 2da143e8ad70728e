' Base implementation of IRejillas that holds the input parameters for a grille selection, a
' shared result table and the list of result DTOs that derived product classes build on. The
' constructor picks an embedded XML text catalogue by the runtime class name and loads it into
' _xTextos, so oTxt can look up texts in the language chosen through Idioma. It then defines the
' column layout of dtModelos. Callers pass inputs through write-only properties and the limit
' arrays. The public methods support a row cycle: addLin creates a row with the table's schema,
' lineaValida checks and normalises it, and RowToObject copies it into listRejillas. misModelos
' and Descripcion are empty hooks here that derived classes override.
Imports System.Linq
Imports System.Xml.Serialization
Imports GalvaVia.REJILLAS.CuadroFN
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports GalvaVia.REJILLAS.CuadroFN.Services
Imports GalvaVia.REJILLAS.DTOs
Imports GalvaVia.REJILLAS.Textos
Imports GalvaVia.REJILLAS.Textos.DTOs

Namespace REJILLAS

    ''' <summary>
    ''' Protected fields are the state shared with derived classes; this class stores inputs and
    ''' converts rows but performs no model search itself.
    ''' </summary>
    Public Class BaseREJ
        Implements IRejillas

        'NUEVOS PARAMETROS
        Protected calGen As New calculo.General
        ''' <summary>
        ''' Text catalogue replaced by one of the ChargeTextos methods in the constructor. It stays
        ''' Nothing when the runtime class name matches none of the names tested there, and then
        ''' oTxt returns Nothing for every lookup.
        ''' </summary>
        Private _xTextos As List(Of TextoDTO)
        ''' <summary>
        ''' Not created here, so it is Nothing until a derived class assigns it.
        ''' </summary>
        Protected SLdata As datos.DatosRejillas
        ''' <summary>
        ''' Result table whose columns CreaTipos defines during construction; getModelos hands out
        ''' this same instance rather than a copy.
        ''' </summary>
        Protected dtModelos As New DataTable
        Protected Rejillas As New DataSet
        ''' <summary>
        ''' Typed copies of result rows, appended by RowToObject and exposed by getRejillas. Nothing
        ''' in this class clears it, so repeated runs on one instance add to the same list.
        ''' </summary>
        Protected listRejillas As List(Of RejillaDTO) = New List(Of RejillaDTO)
        ''' <summary>
        ''' Progress and status values set by derived classes; Contador, Total and Mensaje only read
        ''' them, so they report 0 and Nothing until then.
        ''' </summary>
        Protected miConteo As Integer
        Protected miTotal As Integer
        Protected miMensaje As String

        'Properties
        Protected miTIPO As String
        ''' <summary>
        ''' Input values stored by the write-only properties below. The setters do no validation or
        ''' conversion, so derived classes receive exactly what the caller assigned.
        ''' </summary>
        Protected miNW As Integer
        Protected miNWx As Integer
        Protected miB As Integer
        Protected miBx As Integer
        Protected miH As Integer
        Protected miHx As Integer
        Protected miL As Integer
        Protected miLx As Integer
        Protected miLargo As Integer
        Protected miSepara As Double
        Protected miVk As Double
        Protected miAire As String
        Protected miCompuerta As Integer
        Protected miTemperatura As String
        Protected miLama As String
        Protected miTecho As String
        Protected miSak As String
        Protected miOpc As String
        Protected miS As String
        Protected miVena As String
        Protected miLamas As String
        Protected miRanuras As String
        Protected miCaras As String
        Protected miDV As String
        Protected miSS As String
        Protected miGD As String
        Protected miDS As String
        Protected miRS As String
        Protected miAK As String
        Protected miAKTexto As String
        Protected miVSTIRN As Double
        Protected miVzu As Integer
        Protected miLwa As Double
        Protected miAPT As Double
        Protected miX As Double
        Protected miY As Double
        Protected miVMAX As Double
        Protected miVMAXs As Double
        Protected miVMAXm As Double
        Protected miATOH As Double
        Protected miATOK As Double
        Protected miXKR As Double
        Protected miYH As Double
        Protected miI As Double
        Protected miTV As Double
        ''' <summary>
        ''' Holds the array reference passed to limitesVS, not a copy, so later changes the caller
        ''' makes to that array are seen through this field.
        ''' </summary>
        Protected limVs() As Integer
        ''' <summary>
        ''' Accepted language codes; the first entry, "EN", is both the fallback used by Idioma and
        ''' the initial value of _lengua.
        ''' </summary>
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"})
        ''' <summary>
        ''' Works only because field initialisers run in declaration order and lengList is declared
        ''' first; moving this line above lengList would call First on Nothing and fail at
        ''' construction.
        ''' </summary>
        Private _lengua As String = lengList.First()
        ''' <summary>
        ''' Code passed in through NuevoCodigo, kept for derived classes.
        ''' </summary>
        Protected _xCodigo As String

        'METODOS PARA LOS PARAMETROS DE ENTRADA
        Public WriteOnly Property NuevoCodigo() As String Implements IRejillas.NuevoCodigo
            Set(value As String)
                _xCodigo = value
            End Set
        End Property

        ''' <summary>
        ''' Only exact, case-sensitive matches against lengList are accepted; anything else,
        ''' including Nothing, resets the language to the first entry. For example "ES" is kept as
        ''' given, while "es" or "ESP" falls back to "EN", and oTxt then looks up "EN" texts.
        ''' </summary>
        Public WriteOnly Property Idioma() As String Implements IRejillas.Idioma
            Set(value As String)
                If lengList.Contains(value) Then
                    _lengua = value
                Else
                    _lengua = lengList.First()
                End If
            End Set
        End Property

        Public ReadOnly Property Mensaje() As String Implements IRejillas.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador() As Integer Implements IRejillas.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total() As Integer Implements IRejillas.Total
            Get
                Return miTotal
            End Get
        End Property

        Public WriteOnly Property TIPO() As String Implements IRejillas.TIPO
            Set(value As String)
                miTIPO = value
            End Set
        End Property
        ''' <summary>
        ''' NWx and NW, Bx and B, Hx and H, and Lx and L are separate inputs kept in separate
        ''' fields; setting one never changes its pair.
        ''' </summary>
        Public WriteOnly Property NWx() As Integer Implements IRejillas.NWx
            Set(value As Integer)
                miNWx = value
            End Set
        End Property
        Public WriteOnly Property NW() As Integer Implements IRejillas.NW
            Set(value As Integer)
                miNW = value
            End Set
        End Property
        Public WriteOnly Property Bx() As Integer Implements IRejillas.Bx
            Set(value As Integer)
                miBx = value
            End Set
        End Property
        Public WriteOnly Property B() As Integer Implements IRejillas.B
            Set(value As Integer)
                miB = value
            End Set
        End Property

        Public WriteOnly Property H() As Integer Implements IRejillas.H
            Set(value As Integer)
                miH = value
            End Set
        End Property
        Public WriteOnly Property Hx() As Integer Implements IRejillas.Hx
            Set(value As Integer)
                miHx = value
            End Set
        End Property
        Public WriteOnly Property Lx() As Integer Implements IRejillas.Lx
            Set(value As Integer)
                miLx = value
            End Set
        End Property
        Public WriteOnly Property L() As Integer Implements IRejillas.L
            Set(value As Integer)
                miL = value
            End Set
        End Property
        Public WriteOnly Property Separa() As Double Implements IRejillas.Separa
            Set(value As Double)
                miSepara = value
            End Set
        End Property
        Public WriteOnly Property Largo() As Integer Implements IRejillas.Largo
            Set(value As Integer)
                miLargo = value
            End Set
        End Property

        ''' <summary>
        ''' The numeric setters from here to Tv only store values. Range checks on the matching
        ''' names happen in lineaValida, and only against DataRow cells, not these fields.
        ''' </summary>
        Public WriteOnly Property Vk() As Double Implements IRejillas.Vk
            Set(value As Double)
                miVk = value
            End Set
        End Property
        Public WriteOnly Property Aire() As String Implements IRejillas.Aire
            Set(value As String)
                miAire = value
            End Set
        End Property
        Public WriteOnly Property Compuerta() As Integer Implements IRejillas.Compuerta
            Set(value As Integer)
                miCompuerta = value
            End Set
        End Property
        Public WriteOnly Property Temperatura() As String Implements IRejillas.Temperatura
            Set(value As String)
                miTemperatura = value
            End Set
        End Property
        Public WriteOnly Property Lama() As String Implements IRejillas.Lama
            Set(value As String)
                miLama = value
            End Set
        End Property

        Public WriteOnly Property Techo() As String Implements IRejillas.Techo
            Set(value As String)
                miTecho = value
            End Set
        End Property

        Public WriteOnly Property Vena() As String Implements IRejillas.Vena
            Set(value As String)
                miVena = value
            End Set
        End Property
        Public WriteOnly Property Ranuras() As String Implements IRejillas.Ranuras
            Set(value As String)
                miRanuras = value
            End Set
        End Property
        Public WriteOnly Property Caras() As String Implements IRejillas.Caras
            Set(value As String)
                miCaras = value
            End Set
        End Property
        Public WriteOnly Property Lamas() As String Implements IRejillas.Lamas
            Set(value As String)
                miLamas = value
            End Set
        End Property

        Public WriteOnly Property Sak() As String Implements IRejillas.Sak
            Set(value As String)
                miSak = value
            End Set
        End Property

        Public WriteOnly Property OPC() As String Implements IRejillas.OPC
            Set(value As String)
                miOpc = value
            End Set
        End Property
        Public WriteOnly Property S() As String Implements IRejillas.S
            Set(value As String)
                miS = value
            End Set
        End Property

        Public WriteOnly Property DV() As String Implements IRejillas.DV
            Set(value As String)
                miDV = value
            End Set
        End Property

        Public WriteOnly Property SS() As String Implements IRejillas.SS
            Set(value As String)
                miSS = value
            End Set
        End Property
        Public WriteOnly Property GD() As String Implements IRejillas.GD
            Set(value As String)
                miGD = value
            End Set
        End Property
        Public WriteOnly Property DS() As String Implements IRejillas.DS
            Set(value As String)
                miDS = value
            End Set
        End Property
        Public WriteOnly Property RS() As String Implements IRejillas.RS
            Set(value As String)
                miRS = value
            End Set
        End Property
        Public WriteOnly Property AK() As String Implements IRejillas.AK
            Set(value As String)
                miAK = value
            End Set
        End Property
        Public WriteOnly Property AKTexto() As String Implements IRejillas.AKTexto
            Set(value As String)
                miAKTexto = value
            End Set
        End Property

        Public WriteOnly Property VSTIRN() As Double Implements IRejillas.VSTIRN
            Set(value As Double)
                miVSTIRN = value
            End Set
        End Property

        Public WriteOnly Property VZU() As Integer Implements IRejillas.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        Public WriteOnly Property LWA() As Double Implements IRejillas.LWA
            Set(value As Double)
                miLwa = value
            End Set
        End Property
        Public WriteOnly Property APT() As Double Implements IRejillas.APT
            Set(value As Double)
                miAPT = value
            End Set
        End Property
        Public WriteOnly Property X() As Double Implements IRejillas.X
            Set(value As Double)
                miX = value
            End Set
        End Property
        Public WriteOnly Property Y() As Double Implements IRejillas.Y
            Set(value As Double)
                miY = value
            End Set
        End Property
        Public WriteOnly Property Vmax() As Double Implements IRejillas.Vmax
            Set(value As Double)
                miVMAX = value
            End Set
        End Property
        Public WriteOnly Property Vmaxs() As Double Implements IRejillas.Vmaxs
            Set(value As Double)
                miVMAXs = value
            End Set
        End Property
        Public WriteOnly Property Vmaxm() As Double Implements IRejillas.Vmaxm
            Set(value As Double)
                miVMAXm = value
            End Set
        End Property
        Public WriteOnly Property Atoh() As Double Implements IRejillas.Atoh
            Set(value As Double)
                miATOH = value
            End Set
        End Property
        Public WriteOnly Property Atok() As Double Implements IRejillas.Atok
            Set(value As Double)
                miATOK = value
            End Set
        End Property
        Public WriteOnly Property Xkr() As Double Implements IRejillas.Xkr
            Set(value As Double)
                miXKR = value
            End Set
        End Property
        Public WriteOnly Property Yh() As Double Implements IRejillas.Yh
            Set(value As Double)
                miYH = value
            End Set
        End Property
        Public WriteOnly Property I() As Double Implements IRejillas.I
            Set(value As Double)
                miI = value
            End Set
        End Property
        Public WriteOnly Property Tv() As Double Implements IRejillas.Tv
            Set(value As Double)
                miTV = value
            End Set
        End Property
        ''' <summary>
        ''' The array is stored by reference, so the caller should not reuse it for other data after
        ''' assigning it.
        ''' </summary>
        Public WriteOnly Property limitesVS() As Integer() Implements IRejillas.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property

        'METODOS PARA LOS PARAMETROS DE SALIDA
        Public ReadOnly Property getModelos() As DataTable Implements IRejillas.getModelos
            Get
                ' Returns the live table, so rows a caller adds or edits through it are visible to
                ' this instance and to derived classes.
                Return dtModelos
            End Get
        End Property
        Public Overridable ReadOnly Property getRejillas() As List(Of RejillaDTO) Implements IRejillas.getRejillas
            Get
                ' Overridable, so a derived class may return a different list; the base version
                ' returns the list filled by RowToObject.
                Return listRejillas
            End Get
        End Property

        ''' <summary>
        ''' Limit pairs for lineaValida, index 0 being the lower bound and index 1 the upper. All
        ''' start as Nothing. lineaValida reads every one of them except VkLim and VSTIRNLim, so
        ''' those twelve must be assigned before any row is checked, or every row is rejected.
        ''' </summary>
        Public Property VkLim As Double() Implements IRejillas.VkLim
        Public Property VSTIRNLim As Double() Implements IRejillas.VSTIRNLim
        Public Property VZULim As Integer() Implements IRejillas.VZULim
        Public Property AptLim As Integer() Implements IRejillas.AptLim
        Public Property LwaLim As Integer() Implements IRejillas.LwaLim
        Public Property XLim As Double() Implements IRejillas.XLim
        Public Property YLim As Double() Implements IRejillas.YLim
        Public Property VmaxLim As Double() Implements IRejillas.VmaxLim
        Public Property AthLim As Double() Implements IRejillas.AthLim
        Public Property AtkLim As Double() Implements IRejillas.AtkLim
        Public Property XkrLim As Double() Implements IRejillas.XkrLim
        Public Property YhLim As Double() Implements IRejillas.YhLim
        Public Property ILim As Double() Implements IRejillas.ILim
        Public Property TvLim As Double() Implements IRejillas.TvLim

        ''' <summary>
        ''' Checks one result row and normalises it in place, returning True when it may be kept.
        ''' The cell comparisons use late-bound Object operators on the DataRow values. Any
        ''' exception, whether thrown on purpose for an out-of-range value or raised by a missing
        ''' column, a DBNull cell or a Nothing limit array, ends in the catch and returns False.
        ''' </summary>
        Public Function lineaValida(linACT As DataRow) As Boolean Implements IRejillas.lineaValida
            Try
                ' Cells that CInt cannot convert are rejected before any comparison, so the range
                ' tests below never see text or DBNull.
                If Not (revisaLineaNumeros(linACT)) Then
                    Throw New Exception
                End If
                'aumentado vmin
                If (linACT("APT") > 0) And (linACT("APT") < 5) Then
                    ' A positive APT below 5 is raised to 5 before the range checks, so 3 becomes
                    ' 5 and must then satisfy AptLim. The row keeps this change even if a later
                    ' check rejects it.
                    linACT("APT") = 5
                End If
                ' Same floor for LWA at 15: 12 becomes 15, while 0 and negative values are left as
                ' they are.
                If (linACT("LWA") > 0) And (linACT("LWA") < 15) Then
                    linACT("LWA") = 15
                End If
                'aumentado vmin

                If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then
                    ' Rejects a nonzero VZU below VZULim(0) or any VZU above VZULim(1). With
                    ' VZULim = {10, 500}, VZU 0 and 250 pass while 5 and 600 fail. The checks that
                    ' follow use the same pattern with their own arrays.
                    Throw New Exception
                End If
                If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
                    Throw New Exception
                End If
                If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
                    Throw New Exception
                End If
                ' X differs from the pattern above: the whole range test sits behind the nonzero
                ' test, so 0 skips the upper bound as well as the lower one. VMAX is tested the
                ' same way.
                If (linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1))) Then
                    Throw New Exception
                End If
                If (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
                    Throw New Exception
                End If
                If (linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1))) Then
                    Throw New Exception
                End If
                ' An array shorter than two elements raises IndexOutOfRangeException here, which
                ' the catch turns into a False result like any failed range check.
                If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
                    Throw New Exception
                End If
                If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
                    Throw New Exception
                End If
                If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
                    Throw New Exception
                End If
                If (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
                    Throw New Exception
                End If
                If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
                    Throw New Exception
                End If
                If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
                    Throw New Exception
                End If
                ' The -1000000 value is turned into 0 only after every range check has passed, so
                ' the check sees -1000000 while the stored row ends up with 0. Each of the twelve
                ' columns is handled the same way.
                If linACT("VZU") = -1000000 Then
                    linACT("VZU") = 0
                End If
                If linACT("APT") = -1000000 Then
                    linACT("APT") = 0
                End If
                If linACT("LWA") = -1000000 Then
                    linACT("LWA") = 0
                End If
                If linACT("X") = -1000000 Then
                    linACT("X") = 0
                End If
                If linACT("Y") = -1000000 Then
                    linACT("Y") = 0
                End If
                If linACT("VMAX") = -1000000 Then
                    linACT("VMAX") = 0
                End If
                If linACT("ATOH") = -1000000 Then
                    linACT("ATOH") = 0
                End If
                If linACT("ATOK") = -1000000 Then
                    linACT("ATOK") = 0
                End If
                If linACT("XKR") = -1000000 Then
                    linACT("XKR") = 0
                End If
                If linACT("YH") = -1000000 Then
                    linACT("YH") = 0
                End If
                If linACT("I") = -1000000 Then
                    linACT("I") = 0
                End If
                If linACT("TV") = -1000000 Then
                    linACT("TV") = 0
                End If
                ' VMIT is derived last, from the final VMAX: a VMAX of 4.0 gives 2.0, while 0 or a
                ' negative VMAX gives 0. It is overwritten on every accepted row whatever VMIT
                ' held before.
                linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

                Return True
            Catch ex As Exception
                ' Callers only see True or False; the reason a row was rejected is not recorded.
                Return False
            End Try

        End Function
        ''' <summary>
        ''' IsNumeric on the result of CInt is always True, so the effective test is whether CInt
        ''' can convert each of the twelve cells. DBNull, non-numeric text or a value outside the
        ''' Integer range throws and gives False. A cell such as 12.7 passes, because CInt only
        ''' rounds it for the test and the row itself is not changed.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                If IsNumeric(CInt(linACT("VZU"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("APT"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("LWA"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("X"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("Y"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("VMAX"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("ATOH"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("ATOK"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("XKR"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("YH"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("I"))) = False Then
                    Throw New Exception
                End If
                If IsNumeric(CInt(linACT("TV"))) = False Then
                    Throw New Exception
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function
        ''' <summary>
        ''' Defines the schema once per instance; running it again would throw
        ''' DuplicateNameException because the columns already exist. The column names here must
        ''' match those used by addLin, lineaValida and RowToObject, or those methods fail on the
        ''' missing name.
        ''' </summary>
        Private Sub CreaTipos()

            dtModelos.TableName = "REJILLAS"
            ' Crear la tabla principal
            dtModelos.Columns.Add("TIPO", GetType(String))
            dtModelos.Columns.Add("NW", GetType(Integer))
            dtModelos.Columns.Add("H", GetType(Integer))
            dtModelos.Columns.Add("B", GetType(Integer))
            dtModelos.Columns.Add("L", GetType(Integer))
            dtModelos.Columns.Add("SEPARA", GetType(Double))
            dtModelos.Columns.Add("AIRE", GetType(String))
            dtModelos.Columns.Add("VK", GetType(Double))
            dtModelos.Columns.Add("COMPUERTA", GetType(Integer))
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
            dtModelos.Columns.Add("VSTIRN", GetType(Double))
            dtModelos.Columns.Add("VZU", GetType(Integer))
            dtModelos.Columns.Add("LWA", GetType(Double))
            dtModelos.Columns.Add("APT", GetType(Double))
            dtModelos.Columns.Add("X", GetType(Double))
            dtModelos.Columns.Add("Y", GetType(Double))
            dtModelos.Columns.Add("VMIT", GetType(Double))
            dtModelos.Columns.Add("VMAX", GetType(Double))
            dtModelos.Columns.Add("VMAXS", GetType(Double))
            dtModelos.Columns.Add("VMAXM", GetType(Double))
            dtModelos.Columns.Add("ATOH", GetType(Double))
            dtModelos.Columns.Add("ATOK", GetType(Double))
            dtModelos.Columns.Add("XKR", GetType(Double))
            dtModelos.Columns.Add("YH", GetType(Double))
            dtModelos.Columns.Add("I", GetType(Double))
            dtModelos.Columns.Add("TV", GetType(Double))
            dtModelos.Columns.Add("F63str", GetType(Integer))
            dtModelos.Columns.Add("F125str", GetType(Integer))
            dtModelos.Columns.Add("F250str", GetType(Integer))
            dtModelos.Columns.Add("F500str", GetType(Integer))
            dtModelos.Columns.Add("F1000str", GetType(Integer))
            dtModelos.Columns.Add("F2000str", GetType(Integer))
            dtModelos.Columns.Add("F4000str", GetType(Integer))
            dtModelos.Columns.Add("F8000str", GetType(Integer))
            dtModelos.Columns.Add("PRECIO", GetType(Double))
            dtModelos.Columns.Add("PG", GetType(String))
            dtModelos.Columns.Add("DLLVERSION", GetType(String))
            dtModelos.Columns.Add("CODIGO", GetType(String))
            dtModelos.Columns.Add("TEXTO", GetType(String))
            dtModelos.Columns.Add("DC_TEXTO", GetType(String))
            dtModelos.Columns.Add("AK_CODIGO", GetType(String))
            dtModelos.Columns.Add("AK_TEXTO", GetType(String))
            dtModelos.AcceptChanges()

        End Sub
        ''' <summary>
        ''' Creates a row from the table passed in, which shadows the dtModelos field, and gives
        ''' every column an empty string or zero so later reads and conversions never meet DBNull.
        ''' The row is not added to any table; the caller must call Rows.Add. The passed table must
        ''' have every column set here, or the first missing name throws.
        ''' </summary>
        Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IRejillas.addLin
            Dim fila As DataRow = dtModelos.NewRow
            fila("TIPO") = ""
            fila("NW") = 0
            fila("H") = 0
            fila("B") = 0
            fila("L") = 0
            fila("SEPARA") = 0
            fila("AIRE") = ""
            fila("VK") = 0
            fila("COMPUERTA") = 0
            fila("MONTAJE") = ""
            fila("TEMPERATURA") = ""
            fila("LAMAS") = ""
            fila("TECHO") = ""
            fila("CARAS") = 0
            fila("RANURAS") = 0
            fila("SAK") = ""
            fila("S") = ""
            fila("OPCIONES") = ""
            fila("DV") = ""
            fila("DS") = 0
            fila("RS") = ""
            fila("SS") = ""
            fila("GD") = ""
            fila("VSTIRN") = 0
            fila("VZU") = 0
            fila("LWA") = 0
            fila("APT") = 0
            fila("X") = 0
            fila("Y") = 0
            fila("VMIT") = 0
            fila("VMAX") = 0
            fila("VMAXS") = 0
            fila("VMAXM") = 0
            fila("ATOH") = 0
            fila("ATOK") = 0
            fila("XKR") = 0
            fila("YH") = 0
            fila("I") = 0
            fila("TV") = 0
            fila("F63str") = 0
            fila("F125str") = 0
            fila("F250str") = 0
            fila("F500str") = 0
            fila("F1000str") = 0
            fila("F2000str") = 0
            fila("F4000str") = 0
            fila("F8000str") = 0
            fila("PRECIO") = 0
            fila("PG") = ""
            fila("DLLVERSION") = ""
            fila("CODIGO") = ""
            fila("TEXTO") = ""
            fila("DC_TEXTO") = ""
            fila("AK_CODIGO") = ""
            fila("AK_TEXTO") = ""
            ' Replaces the blank DLLVERSION set above with the version of the assembly that
            ' defines the runtime class, so a derived class built in another assembly reports that
            ' assembly's version.
            fila("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
            Return fila
        End Function

        ''' <summary>
        ''' Copies one row into a new RejillaDTO and appends it to listRejillas. Only MONTAJE is
        ''' guarded against DBNull. A DBNull or unconvertible value in any other column throws, the
        ''' exception is swallowed, and the row is silently left out of the list without any
        ''' message.
        ''' </summary>
        Public Overridable Sub RowToObject(row As DataRow) Implements IRejillas.RowToObject
            Try
                Dim rej As New RejillaDTO
                rej.TIPO = CStr(row("TIPO"))
                rej.NW = CInt(row("NW"))
                rej.H = CInt(row("H"))
                rej.B = CInt(row("B"))
                rej.L = CInt(row("L"))
                rej.SEPARA = CDbl(row("SEPARA"))
                rej.AIRE = CStr(row("AIRE"))
                rej.VK = CDbl(row("VK"))
                rej.COMPUERTA = CInt(row("COMPUERTA"))
                rej.MONTAJE = CStr(If(DBNull.Value.Equals(row("MONTAJE")), [String].Empty, row("MONTAJE")))
                rej.TEMPERATURA = CStr(row("TEMPERATURA"))
                rej.LAMAS = CStr(row("LAMAS"))
                rej.TECHO = CStr(row("TECHO"))
                rej.CARAS = CInt(row("CARAS"))
                rej.RANURAS = CInt(row("RANURAS"))
                rej.SAK = CStr(row("SAK"))
                rej.S = CStr(row("S"))
                rej.OPCIONES = CStr(row("OPCIONES"))
                rej.DV = CStr(row("DV"))
                rej.DS = CInt(row("DS"))
                rej.RS = CStr(row("RS"))
                rej.SS = CStr(row("SS"))
                rej.GD = CStr(row("GD"))
                rej.VSTIRN = CDbl(row("VSTIRN"))
                rej.VZU = CInt(row("VZU"))
                ' LWA and APT are Double columns but are converted with CInt, which rounds halves
                ' to the nearest even integer: 15.5 becomes 16 and 14.5 becomes 14.
                rej.LWA = CInt(row("LWA"))
                rej.APT = CInt(row("APT"))
                rej.X = CDbl(row("X"))
                rej.Y = CDbl(row("Y"))
                rej.VMIT = CDbl(row("VMIT"))
                rej.VMAX = CDbl(row("VMAX"))
                rej.VMAXS = CDbl(row("VMAXS"))
                rej.VMAXM = CDbl(row("VMAXM"))
                rej.ATOH = CDbl(row("ATOH"))
                rej.ATOK = CDbl(row("ATOK"))
                rej.XKR = CDbl(row("XKR"))
                rej.YH = CDbl(row("YH"))
                rej.I = CDbl(row("I"))
                rej.TV = CDbl(row("TV"))
                rej.F63str = CInt(row("F63str"))
                rej.F125str = CInt(row("F125str"))
                rej.F250str = CInt(row("F250str"))
                rej.F500str = CInt(row("F500str"))
                rej.F1000str = CInt(row("F1000str"))
                rej.F2000str = CInt(row("F2000str"))
                rej.F4000str = CInt(row("F4000str"))
                rej.F8000str = CInt(row("F8000str"))
                rej.PRECIO = CDbl(row("PRECIO"))
                rej.PG = CStr(row("PG"))
                rej.DLLVERSION = CStr(row("DLLVERSION"))
                rej.CODIGO = CStr(row("CODIGO"))
                rej.TEXTO = CStr(row("TEXTO"))
                rej.DC_TEXTO = CStr(row("DC_TEXTO"))
                rej.AK_CODIGO = CStr(row("AK_CODIGO"))
                rej.AK_TEXTO = CStr(row("AK_TEXTO"))
                listRejillas.Add(rej)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Builds a CamposFuncion service for the given type and returns its cuadros list; any
        ''' error from the service is passed on to the caller rather than hidden.
        ''' </summary>
        Public Function cuadroFN(ByVal tipo As String) As List(Of ObjCuadroFn) Implements IRejillas.cuadroFN

            Try
                Dim serviceCuadroFn As New GalvaVia.REJILLAS.CuadroFN.Services.CamposFuncion(tipo)
                Return serviceCuadroFn.cuadros
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' The base version returns an empty string for any code; derived classes override it to
        ''' describe a code.
        ''' </summary>
        Public Overridable Function Descripcion(ByVal codigo As String) As String Implements IRejillas.Descripcion
            Return ""
        End Function

        ''' <summary>
        ''' Each ChargeTextos method opens an embedded resource of the assembly that contains this
        ''' class by its full manifest name, deserialises it with a product-specific wrapper type
        ''' and replaces _xTextos. An unknown resource name yields a null stream, so the
        ''' StreamReader constructor throws and the error escapes the constructor.
        ''' </summary>
        Private Sub ChargeTextosAL(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                ' The XML must match the structure of this wrapper type; a mismatch makes
                ' Deserialize throw InvalidOperationException, again out of the constructor.
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(ALTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), ALTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosBSG(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(BSGTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), BSGTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosIBQ(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(IBQTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), IBQTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosIBR(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(IBRTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), IBRTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosKG(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(KGTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), KGTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosKGRR(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(KGRRTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), KGRRTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosLK(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(LKTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), LKTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosPA(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(PATextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), PATextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosDBBRR(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(DBBRRTextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), DBBRRTextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub
        Private Sub ChargeTextosWGA(File As String)
            Using reader As New System.IO.StreamReader(Reflection.Assembly.
                    GetExecutingAssembly().GetManifestResourceStream(File))
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(WGATextosDTO(Of TextoDTO)))
                Dim result = CType(serializer.Deserialize(reader), WGATextosDTO(Of TextoDTO))
                _xTextos = result.TextosList
            End Using
        End Sub

        ''' <summary>
        ''' Returns the text for the current _lengua whose Var and Opc equal the arguments.
        ''' Comparisons ignore case and trim the stored values only, so an argument with surrounding
        ''' spaces never matches. Zero matches, more than one match, a Nothing catalogue or a
        ''' Nothing field all end in the catch, so the caller receives Nothing and must handle it.
        ''' </summary>
        Friend Function oTxt(Var As String, Optional Opc As String = "--") As String
            Dim fnTxt As String
            Try
                ' And is used rather than AndAlso, so all three comparisons run for every entry,
                ' and a Nothing field in any entry makes the whole lookup fail.
                fnTxt = _xTextos.Single(Function(txt) txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) _
                                           And txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) _
                                           And txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                fnTxt = Nothing
            End Try
            Return fnTxt
        End Function

        ''' <summary>
        ''' TypeName(Me) gives the runtime class name without namespace, so when a derived class is
        ''' constructed this base constructor already sees the derived name. Only classes named
        ''' exactly IBQ, IBR, KG, KGRR, AL, BSG, LK, PA, DBBRR or WGA load a catalogue; any other
        ''' name, including BaseREJ itself, loads none. Field initialisers have already created
        ''' dtModelos and listRejillas before this body runs, and CreaTipos is called after the
        ''' texts are loaded.
        ''' </summary>
        Public Sub New()

            If TypeName(Me) = "IBQ" Then
                ChargeTextosIBQ("GalvaVia.RejillasTextosIBQ.xml")
            ElseIf TypeName(Me) = "IBR" Then
                ChargeTextosIBR("GalvaVia.RejillasTextosIBR.xml")
            ElseIf TypeName(Me) = "KG" Then
                ChargeTextosKG("GalvaVia.RejillasTextosKG.xml")
            ElseIf TypeName(Me) = "KGRR" Then
                ChargeTextosKGRR("GalvaVia.RejillasTextosKGRR.xml")
            ElseIf TypeName(Me) = "AL" Then
                ChargeTextosAL("GalvaVia.RejillasTextosAL.xml")
            ElseIf TypeName(Me) = "BSG" Then
                ChargeTextosBSG("GalvaVia.RejillasTextosBSG.xml")
            ElseIf TypeName(Me) = "LK" Then
                ChargeTextosLK("GalvaVia.RejillasTextosLK.xml")
            ElseIf TypeName(Me) = "PA" Then
                ChargeTextosPA("GalvaVia.RejillasTextosPA.xml")
            ElseIf TypeName(Me) = "DBBRR" Then
                ChargeTextosDBBRR("GalvaVia.RejillasTextosDBBRR.xml")
            ElseIf TypeName(Me) = "WGA" Then
                ChargeTextosWGA("GalvaVia.RejillasTextosWGA.xml")
            End If
            CreaTipos()
        End Sub
        ''' <summary>
        ''' Does nothing in the base class; derived classes override it through IRejillas.
        ''' </summary>
        Public Overridable Sub misModelos() Implements IRejillas.misModelos

        End Sub
    End Class

End Namespace
