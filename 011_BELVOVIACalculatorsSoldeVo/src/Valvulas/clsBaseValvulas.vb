' Holds the input parameters and limit ranges for a valve search, builds an empty model table with
' a fixed column layout, and checks candidate rows against those ranges. A second class loads
' valve data sets from paired XML and XSD files. The setters only store values in protected
' fields. lineaValida reads the limit-array properties and the row's columns by name, so each
' limit array it reads must hold at least two elements before rows are checked. lineaValida calls
' revisaLineaNumeros first and then writes to the row it is given, so a caller's rows can change
' even when the check fails.
Imports BELVOVIA.Calculators.SoldeVo.gen
Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.SoldeVo.Datos
Imports BELVOVIA.Calculators.Extensions

Namespace Valvulas


''' <summary>
''' Shared state for valve selection: input fields, the model table schema, limit pairs and the row
''' check. Every field is Protected, so a derived class can read any value set through the public
''' setters.
''' </summary>
Public Class clsBaseValvulas

    Protected calGen As New calculo.clsGeneral
    Protected SLdata As clsSacaDatosValvulas
    ''' <summary>
    ''' Has columns but no rows. getModelos returns this same instance rather than a copy, so rows a
    ''' caller adds end up in this object's table.
    ''' </summary>
    Protected dtModelos As New DataTable
    Protected Valvulas As New DataSet

    ''' <summary>
    ''' Counter, total and message are Protected, so only this class or a derived class can change
    ''' them. The public properties just below only read them.
    ''' </summary>
    Protected miConteo As Integer
    Protected miTotal As Integer
    Protected miMensaje As String
    Public ReadOnly Property Mensaje() As String
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador() As Integer
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total() As Integer
        Get
            Return miTotal
        End Get
    End Property
    ''' <summary>
    ''' Each write-only setter from here down copies its value into the protected field beside it
    ''' with no checks or conversion. Out-of-range or empty input is stored exactly as given and
    ''' cannot be read back through the public surface.
    ''' </summary>
    Protected miTIPO As String
    Public WriteOnly Property TIPO() As String
        Set(ByVal Value As String)
            miTIPO = Value
        End Set
    End Property
    Protected miNW As Integer
    ''' <summary>
    ''' The fields are declared out of step with their setters, but NWx writes miNWx and NW writes
    ''' miNW. Keep that pairing if these are moved.
    ''' </summary>
    Public WriteOnly Property NWx() As Integer
        Set(ByVal Value As Integer)
            miNWx = Value
        End Set
    End Property
    Protected miNWx As Integer
    Public WriteOnly Property NW() As Integer
        Set(ByVal Value As Integer)
            miNW = Value
        End Set
    End Property
    Protected miB As Integer
    Protected miBx As Integer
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
    Protected miH As Integer
    Protected miHx As Integer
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
    Protected miL As Integer
    Protected miLx As Integer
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
    Protected miSepara As Double
    Public WriteOnly Property Separa() As Double
        Set(ByVal Value As Double)
            miSepara = Value
        End Set
    End Property
    Protected miLargo As Integer
    Public WriteOnly Property Largo() As Integer
        Set(ByVal Value As Integer)
            miLargo = Value
        End Set
    End Property
    Protected miVk As Double
    Public WriteOnly Property Vk() As Double
        Set(ByVal Value As Double)
            miVk = Value
        End Set
    End Property
    Protected miAire As String
    Public WriteOnly Property Aire() As String
        Set(ByVal Value As String)
            miAire = Value
        End Set
    End Property
    Protected miCompuerta As String
    Public WriteOnly Property Compuerta() As String
        Set(ByVal Value As String)
            miCompuerta = Value
        End Set
    End Property
    Protected miTemperatura As String
    Public WriteOnly Property Temperatura() As String
        Set(ByVal Value As String)
            miTemperatura = Value
        End Set
    End Property
    Protected miLama As String
    Public WriteOnly Property Lama() As String
        Set(ByVal Value As String)
            miLama = Value
        End Set
    End Property
    Protected miTecho As String
    Public WriteOnly Property Techo() As String
        Set(ByVal Value As String)
            miTecho = Value
        End Set
    End Property

    Protected miVena As String
    Public WriteOnly Property Vena() As String
        Set(ByVal Value As String)
            miVena = Value
        End Set
    End Property
    Protected miLamas As ArrayList
    Protected miRanuras As ArrayList
    ''' <summary>
    ''' ArrayList is a reference type, so the setter stores the caller's list itself. Later changes
    ''' the caller makes to that list are seen through miRanuras, and the same holds for Caras and
    ''' Lamas below.
    ''' </summary>
    Public WriteOnly Property Ranuras() As ArrayList
        Set(ByVal Value As ArrayList)
            miRanuras = Value
        End Set
    End Property

    Protected miRanura As Integer
    Public WriteOnly Property Ranura() As Integer
        Set(ByVal Value As Integer)
            miRanura = Value
        End Set
    End Property

    Protected miCaras As ArrayList
    Public WriteOnly Property Caras() As ArrayList
        Set(ByVal Value As ArrayList)
            miCaras = Value
        End Set
    End Property
    Public WriteOnly Property Lamas() As ArrayList
        Set(ByVal Value As ArrayList)
            miLamas = Value
        End Set
    End Property
    Protected miSak As String
    Public WriteOnly Property Sak() As String
        Set(ByVal Value As String)
            miSak = Value
        End Set
    End Property
    Protected miOpc As String
    Public WriteOnly Property OPC() As String
        Set(ByVal Value As String)
            miOpc = Value
        End Set
    End Property
    Protected miS As String
    Public WriteOnly Property S() As String
        Set(ByVal Value As String)
            miS = Value
        End Set
    End Property

    Protected miDV As String
    Protected miSS As String
    Protected miGD As String
    Protected miDS As String
    Protected miRS As String
    Public WriteOnly Property DV() As String
        Set(ByVal Value As String)
            miDV = Value
        End Set
    End Property
    Public WriteOnly Property SS() As String
        Set(ByVal Value As String)
            miSS = Value
        End Set
    End Property
    Public WriteOnly Property GD() As String
        Set(ByVal Value As String)
            miGD = Value
        End Set
    End Property
    Public WriteOnly Property DS() As String
        Set(ByVal Value As String)
            miDS = Value
        End Set
    End Property
    Public WriteOnly Property RS() As String
        Set(ByVal Value As String)
            miRS = Value
        End Set
    End Property
    Protected miVzu As Integer
    Public WriteOnly Property VZU() As Integer
        Set(ByVal Value As Integer)
            miVzu = Value
        End Set
    End Property
    Protected miLwa As Double
    Public WriteOnly Property LWA() As Double
        Set(ByVal Value As Double)
            miLwa = Value
        End Set
    End Property
    Protected miAPT As Double
    Public WriteOnly Property APT() As Double
        Set(ByVal Value As Double)
            miAPT = Value
        End Set
    End Property
    Protected miX As Double
    Public WriteOnly Property X() As Double
        Set(ByVal Value As Double)
            miX = Value
        End Set
    End Property
    Protected miY As Double
    Public WriteOnly Property Y() As Double
        Set(ByVal Value As Double)
            miY = Value
        End Set
    End Property
    Protected miVMAX As Double
    Protected miVMAXs As Double
    Protected miVMAXm As Double
    Public WriteOnly Property Vmax() As Double
        Set(ByVal Value As Double)
            miVMAX = Value
        End Set
    End Property
    Public WriteOnly Property Vmaxs() As Double
        Set(ByVal Value As Double)
            miVMAXs = Value
        End Set
    End Property
    Public WriteOnly Property Vmaxm() As Double
        Set(ByVal Value As Double)
            miVMAXm = Value
        End Set
    End Property
    Protected miATOH As Double
    Public WriteOnly Property Atoh() As Double
        Set(ByVal Value As Double)
            miATOH = Value
        End Set
    End Property
    Protected miATOK As Double
    Public WriteOnly Property Atok() As Double
        Set(ByVal Value As Double)
            miATOK = Value
        End Set
    End Property
    Protected miXKR As Double
    Public WriteOnly Property Xkr() As Double
        Set(ByVal Value As Double)
            miXKR = Value
        End Set
    End Property
    Protected miYH As Double
    Public WriteOnly Property Yh() As Double
        Set(ByVal Value As Double)
            miYH = Value
        End Set
    End Property
    Protected miI As Double
    Public WriteOnly Property I() As Double
        Set(ByVal Value As Double)
            miI = Value
        End Set
    End Property

    Protected miTV As Double
    Public WriteOnly Property Tv() As Double
        Set(ByVal Value As Double)
            miTV = Value
        End Set
    End Property

    Protected limVs() As Integer
    Public WriteOnly Property limitesVS As Integer()
        Set(ByVal Value As Integer())
            limVs = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the live table built in the constructor. Callers share it with this instance and
    ''' with each other.
    ''' </summary>
    Public Function getModelos() As DataTable
        Return dtModelos
    End Function
    ''' <summary>
    ''' The schema is built here, so the table returned by getModelos already has its columns before
    ''' any caller uses it.
    ''' </summary>
    Public Sub New()
        CreaTipos()
    End Sub
    Private Sub CreaTipos()
        dtModelos.TableName = "VALVULAS"
        dtModelos.Columns.Add("TIPO", GetType(String))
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
        ' No rows exist yet, so this only leaves the new table with no pending changes.
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Builds a CamposFuncionXXX for the given type and returns its datos table. Any exception
    ''' raised while building it goes back to the caller.
    ''' </summary>
    Public Function campofuncion(ByVal tipo As String) As DataTable
        Try

            With New Global.BELVOVIA.Calculators.SoldeVo.Datos.CamposFuncionXXX(tipo)
                Return .datos
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Protected limVzu() As Integer
    ''' <summary>
    ''' Index 0 is read as the lower bound and index 1 as the upper bound by lineaValida. This holds
    ''' for every limit property below. The getter returns the stored array itself, so changing one
    ''' of its elements changes the limits in place.
    ''' </summary>
    Public Property VZULim() As Integer()
        Get
            Return limVzu
        End Get
        Set(ByVal Value As Integer())
            limVzu = Value
        End Set
    End Property
    Protected limApt() As Integer
    Public Property AptLim() As Integer()
        Get
            Return limApt
        End Get
        Set(ByVal Value As Integer())
            limApt = Value
        End Set
    End Property
    Protected limLwa() As Integer
    Public Property LwaLim() As Integer()
        Get
            Return limLwa
        End Get
        Set(ByVal Value As Integer())
            limLwa = Value
        End Set
    End Property

    Protected limX() As Double
    Public Property XLim() As Double()
        Get
            Return limX
        End Get
        Set(ByVal Value As Double())
            limX = Value
        End Set
    End Property
    Protected limY() As Double
    Public Property YLim() As Double()
        Get
            Return limY
        End Get
        Set(ByVal Value As Double())
            limY = Value
        End Set
    End Property
    Protected limVmax() As Double
    Public Property VmaxLim() As Double()
        Get
            Return limVmax
        End Get
        Set(ByVal Value As Double())
            limVmax = Value
        End Set
    End Property
    Protected limAth() As Double
    Public Property AthLim() As Double()
        Get
            Return limAth
        End Get
        Set(ByVal Value As Double())
            limAth = Value
        End Set
    End Property
    Protected limAtk() As Double
    Public Property AtkLim() As Double()
        Get
            Return limAtk
        End Get
        Set(ByVal Value As Double())
            limAtk = Value
        End Set
    End Property
    Protected limXkr() As Double
    Public Property XkrLim() As Double()
        Get
            Return limXkr
        End Get
        Set(ByVal Value As Double())
            limXkr = Value
        End Set
    End Property
    Protected limYh() As Double
    Public Property YhLim() As Double()
        Get
            Return limYh
        End Get
        Set(ByVal Value As Double())
            limYh = Value
        End Set
    End Property
    Protected limI() As Double
    Public Property ILim() As Double()
        Get
            Return limI
        End Get
        Set(ByVal Value As Double())
            limI = Value
        End Set
    End Property

    Protected limTv() As Double
    Public Property TvLim() As Double()
        Get
            Return limTv
        End Get
        Set(ByVal Value As Double())
            limTv = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the row passes the numeric check and every range check. The row is
    ''' edited in place: small APT and LWA values are raised first, and -1000000 markers are cleared
    ''' at the end. The raising happens before the range checks, so a rejected row can still come
    ''' back altered.
    ''' </summary>
    Public Function lineaValida(ByVal linACT As DataRow) As Boolean
        Try

            ' Runs the conversion check before any comparison, so a row whose fields will not
            ' convert is rejected before anything is written to it.
            If Not revisaLineaNumeros(linACT) Then Return False
            ' A positive APT below 5 is raised to 5, and a positive LWA below 15 is raised to 15.
            ' Zero and negative values stay as they are. For example, APT = 3 becomes 5; with
            ' AptLim = {10, 50}, the next check then rejects the row, which still holds 5.
            If linACT("APT") > 0 And linACT("APT") < 5 Then linACT("APT") = 5
            If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

            ' And/AndAlso binds tighter than Or, so for VZU, APT and LWA a zero value skips only
            ' the lower bound, and the upper bound is always checked. With VZULim = {100, 500}:
            ' VZU = 0 passes, 50 fails the lower bound, and 600 fails the upper bound.
            If ((CInt(linACT("VZU")) <> 0 AndAlso linACT("VZU") < VZULim(0)) Or (linACT("VZU") > VZULim(1))) Then Return False
            If ((CInt(linACT("APT")) <> 0 AndAlso linACT("APT") < AptLim(0)) Or (linACT("APT") > AptLim(1))) Then Return False
            If ((CInt(linACT("LWA")) <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or (linACT("LWA") > LwaLim(1))) Then Return False

            ' For X, the zero test wraps both comparisons, so X = 0 passes whatever XLim holds.
            ' VMAX below follows the same pattern.
            If (linACT("X") <> 0) AndAlso ((linACT("X") < XLim(0)) Or (linACT("X") > XLim(1))) Then Return False
            If ((((linACT("Y") <> 0) AndAlso (linACT("Y") < YLim(0))) Or (linACT("Y") > YLim(1)))) Then Return False

            If ((linACT("VMAX") <> 0) AndAlso ((linACT("VMAX") < VmaxLim(0)) Or (linACT("VMAX") > VmaxLim(1)))) Then Return False
            If ((((linACT("ATOH") <> 0) AndAlso (linACT("ATOH") < AthLim(0))) Or (linACT("ATOH") > AthLim(1)))) Then Return False
            If ((((linACT("ATOK") <> 0) AndAlso (linACT("ATOK") < AtkLim(0))) Or (linACT("ATOK") > AtkLim(1)))) Then Return False
            If ((((linACT("XKR") <> 0) AndAlso (linACT("XKR") < XkrLim(0))) Or (linACT("XKR") > XkrLim(1)))) Then Return False
            If ((((linACT("YH") <> 0) AndAlso (linACT("YH") < YhLim(0))) Or (linACT("YH") > YhLim(1)))) Then Return False
            If ((((linACT("I") <> 0) AndAlso (linACT("I") < ILim(0))) Or (linACT("I") > ILim(1)))) Then Return False
            If ((((linACT("TV") <> 0) AndAlso (linACT("TV") < TvLim(0))) Or (linACT("TV") > TvLim(1)))) Then Return False

            ' Only rows that passed every range check get here. A -1000000 reaches this point only
            ' if the matching lower limit is -1000000 or less, or the lower bound was skipped. Any
            ' such value is then written back as 0.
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

        Catch ex As Exception
            ' Any failure, such as indexing a limit array that was never set or comparing a value
            ' that cannot be compared, turns into a rejected row rather than an error.
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Converts each of the twelve checked fields with CInt and also requires the IsNumeric
    ''' extension to accept the result. CInt throws on DBNull or non-numeric text and on values
    ''' outside the Int32 range; both are caught and give False. For example, X = 2.5E10 overflows
    ''' and the row is rejected, while X = 2.5 converts by rounding and goes on to IsNumeric.
    ''' </summary>
    Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
        Try
            ' Order only matters for speed here: the first field that fails ends the check, and
            ' the remaining fields are not converted.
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


        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class


''' <summary>
''' Loads a valve data set from an XML file and its XSD schema. The base name is fixed per instance,
''' and a type code chosen per call supplies the prefix.
''' </summary>
Public Class clsSacaDatosValvulas
    ''' <summary>
    ''' One reader per instance, reused by every sacaDatos call.
    ''' </summary>
    Protected miXml As New Xml
    Private mfXml As String
    Private mfXsd As String
    ''' <summary>
    ''' The base name is trimmed once, and both extensions are appended here. sacaDatos only puts
    ''' its prefix in front, so a path given here must already be in a form that still works with
    ''' text placed before it.
    ''' </summary>
    Public Sub New(ByVal file As String)
        mfXml = file.Trim & ".xml"
        mfXsd = file.Trim & ".xsd"
    End Sub
    ''' <summary>
    ''' "MOD" and "COE" are mapped to fixed prefixes. Any other code is used directly as the prefix.
    ''' For example, "ABC" with base name "Valv" reads "ABCValv.xml" with "ABCValv.xsd". Errors from
    ''' reading go back to the caller.
    ''' </summary>
    Public Function sacaDatos(ByVal que As String) As DataSet
        Try
            Dim aux As String = que
            ' The comparison is exact, so a code with different case or extra spaces falls through
            ' and is used as a literal prefix.
            If que = "MOD" Then
                aux = "BELVOVIA.Calculators.SoldeVo.CompuertasModelos"
            ElseIf que = "COE" Then
                aux = "BELVOVIA.Calculators.SoldeVo.CompuertasCoe"
            End If
            ' The prefix and the file name are joined with no separator. For example, "MOD" with
            ' base name "Valv" reads "BELVOVIA.Calculators.SoldeVo.CompuertasModelosValv.xml". Copy
            ' returns a separate DataSet, so changes made by the caller do not reach the loaded
            ' one.
            Return miXml.leeXML(aux & mfXml, aux & mfXsd).Copy

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class

End Namespace
