' Holds the input parameters of a calculation, a schema-only table of model rows, and lower/upper
' limit pairs, and uses them to check and normalise candidate rows. Callers set the inputs through
' write-only properties, which land in Protected fields that subclasses read. Callers also assign
' the limit arrays. Rows shaped like the table from getModelos are then passed one by one to
' lineaValida. That method calls revisaLineaNumeros first, then raises small values, checks each
' column against its limit pair, resets one fixed value to 0 and derives VMIT. The limit
' properties must be assigned before lineaValida is called; otherwise the exception handler
' rejects every row.
Imports BELVOVIA.Calculators.Extensions

Namespace REJILLAS
''' <summary>
''' The class is not MustInherit, so it can be used directly; the constructor builds the model
''' table, so every instance starts with an empty table that has the columns defined in CreaTipos.
''' </summary>
Public Class clsBaseREJ

    Protected difPol As New Global.ZenlaTo.Calculo.clsDifPol
    Protected calGen As New Global.ZenlaTo.Calculo.clsGeneral
    ''' <summary>
    ''' getModelos returns this same instance, not a copy, so rows added by any holder of the table
    ''' are seen through this object too.
    ''' </summary>
    Protected dtModelos As New DataTable
    Protected REJILLAS As DataSet = New DataSet

    ''' <summary>
    ''' These back the read-only Contador, Total and Mensaje properties; only this class or a
    ''' subclass can change them.
    ''' </summary>
    Protected miConteo As Integer
    Protected miTotal As Integer
    Protected miMensaje As String

    '/ Identificación de Parámetros
    Protected miTIPO, miAire, miTemperatura As String
    ''' <summary>
    ''' Each field in these groups is set only through its matching write-only property below and
    ''' stays at its default (0 or Nothing) until then.
    ''' </summary>
    Protected miNW, miNWx, miB, miBx, miH, miHx, miL, miLx, miLargo, miCompuerta, miVzu As Integer
    Protected miSepara, miVk, miVSTIRN, miLwa, miAPT, miX, miY, miVMAX, miVMAXs, miVMAXm, miATOH, miATOK, miXKR, miYH As Double
    Protected miTV, miI As Double
    '/ Identificación de Parámetros
    Protected miOpc, miLama, miSak, miTecho, miVena As String
    Protected miLamas, miRanuras, miCaras As String
    Protected miDV, miS, miSS, miGD, miDS, miRS As String
#Region "/**** Propiedades Públicas ****/"
    Public ReadOnly Property Mensaje As String
        Get
            Mensaje = miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer
        Get
            Contador = miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer
        Get
            Total = miTotal
        End Get
    End Property
    ''' <summary>
    ''' The input properties are write-only: outside code cannot read a value back, and only this
    ''' class or a subclass reads it, through the Protected mi fields.
    ''' </summary>
    Public WriteOnly Property TIPO() As String
        Set(ByVal value As String)
            miTIPO = value
        End Set
    End Property
    '--------Vertical------------------
    Public WriteOnly Property NWx() As Integer
        Set(ByVal value As Integer)
            miNWx = value
        End Set
    End Property
    Public WriteOnly Property NW() As Integer
        Set(ByVal value As Integer)
            miNW = value
        End Set
    End Property
    Public WriteOnly Property Bx() As Integer
        Set(ByVal value As Integer)
            miBx = value
        End Set
    End Property
    Public WriteOnly Property B() As Integer
        Set(ByVal value As Integer)
            miB = value
        End Set
    End Property
    Public WriteOnly Property H() As Integer
        Set(ByVal value As Integer)
            miH = value
        End Set
    End Property
    Public WriteOnly Property Hx() As Integer
        Set(ByVal value As Integer)
            miHx = value
        End Set
    End Property
    '=============================
    '------Circulares---------------
    Public WriteOnly Property Lx() As Integer
        Set(ByVal value As Integer)
            miLx = value
        End Set
    End Property
    Public WriteOnly Property L() As Integer
        Set(ByVal value As Integer)
            miL = value
        End Set
    End Property
    '=============================
    Public WriteOnly Property Separa() As Double
        Set(ByVal value As Double)
            miSepara = value
        End Set
    End Property
    Public WriteOnly Property Largo() As Integer
        Set(ByVal value As Integer)
            miLargo = value
        End Set
    End Property
    Public WriteOnly Property Vk() As Double
        Set(ByVal value As Double)
            miVk = value
        End Set
    End Property
    Public WriteOnly Property Aire() As String
        Set(ByVal value As String)
            miAire = value
        End Set
    End Property
    Public WriteOnly Property Compuerta() As Integer
        Set(ByVal value As Integer)
            miCompuerta = value
        End Set
    End Property
    Public WriteOnly Property Temperatura() As String
        Set(ByVal value As String)
            miTemperatura = value
        End Set
    End Property
    Public WriteOnly Property Lama() As String
        Set(ByVal value As String)
            miLama = value
        End Set
    End Property
    Public WriteOnly Property Techo() As String
        Set(ByVal value As String)
            miTecho = value
        End Set
    End Property
    Public WriteOnly Property Vena() As String
        Set(ByVal value As String)
            miVena = value
        End Set
    End Property
    Public WriteOnly Property Ranuras() As String
        Set(ByVal value As String)
            miRanuras = value
        End Set
    End Property
    Public WriteOnly Property Caras() As String
        Set(ByVal value As String)
            miCaras = value
        End Set
    End Property
    Public WriteOnly Property Lamas() As String
        Set(ByVal value As String)
            miLamas = value
        End Set
    End Property

    Public WriteOnly Property Sak() As String
        Set(ByVal value As String)
            miSak = value
        End Set
    End Property
    Public WriteOnly Property OPC() As String
        Set(ByVal value As String)
            miOpc = value
        End Set
    End Property
    Public WriteOnly Property S() As String
        Set(ByVal value As String)
            miS = value
        End Set
    End Property

    Public WriteOnly Property DV() As String
        Set(ByVal value As String)
            miDV = value
        End Set
    End Property
    Public WriteOnly Property SS() As String
        Set(ByVal value As String)
            miSS = value
        End Set
    End Property
    Public WriteOnly Property GD() As String
        Set(ByVal value As String)
            miGD = value
        End Set
    End Property
    Public WriteOnly Property DS() As String
        Set(ByVal value As String)
            miDS = value
        End Set
    End Property

    Public WriteOnly Property RS() As String
        Set(ByVal value As String)
            miRS = value
        End Set
    End Property

    Public WriteOnly Property VSTIRN() As Double
        Set(ByVal value As Double)
            miVSTIRN = value
        End Set
    End Property

    Public WriteOnly Property VZU() As Integer
        Set(ByVal value As Integer)
            miVzu = value
        End Set
    End Property

    Public WriteOnly Property LWA() As Double
        Set(ByVal value As Double)
            miLwa = value
        End Set
    End Property
    Public WriteOnly Property APT() As Double
        Set(ByVal value As Double)
            miAPT = value
        End Set
    End Property
    Public WriteOnly Property X() As Double
        Set(ByVal value As Double)
            miX = value
        End Set
    End Property
    Public WriteOnly Property Y() As Double
        Set(ByVal value As Double)
            miY = value
        End Set
    End Property
    Public WriteOnly Property Vmax() As Double
        Set(ByVal value As Double)
            miVMAX = value
        End Set
    End Property
    Public WriteOnly Property Vmaxs() As Double
        Set(ByVal value As Double)
            miVMAXs = value
        End Set
    End Property
    Public WriteOnly Property Vmaxm() As Double
        Set(ByVal value As Double)
            miVMAXm = value
        End Set
    End Property
    Public WriteOnly Property Atoh() As Double
        Set(ByVal value As Double)
            miATOH = value
        End Set
    End Property
    Public WriteOnly Property Atok() As Double
        Set(ByVal value As Double)
            miATOK = value
        End Set
    End Property
    Public WriteOnly Property Xkr() As Double
        Set(ByVal value As Double)
            miXKR = value
        End Set
    End Property
    Public WriteOnly Property Yh() As Double
        Set(ByVal value As Double)
            miYH = value
        End Set
    End Property
    Public WriteOnly Property I() As Double
        Set(ByVal value As Double)
            miI = value
        End Set
    End Property
    Public WriteOnly Property Tv() As Double
        Set(ByVal value As Double)
            miTV = value
        End Set
    End Property

#End Region
    Protected limVs As Integer()
    Public WriteOnly Property limitesVS As Integer()
        Set(value As Integer())
            limVs = value
        End Set
    End Property
    ''' <summary>
    ''' Hands out the shared table instance built in the constructor; the columns are fixed there
    ''' and rows are added elsewhere.
    ''' </summary>
    Public Function getModelos() As DataTable
        Return dtModelos
    End Function

    ''' <summary>
    ''' The schema has to exist before any caller asks for the table, so it is built here rather
    ''' than on first use.
    ''' </summary>
    Public Sub New()
        CreaTipos()
    End Sub
    ''' <summary>
    ''' Column names must match the names that lineaValida and revisaLineaNumeros read (APT, LWA,
    ''' VZU, X, Y, VMAX, ATOH, ATOK, XKR, YH, I, TV, VMIT). If one is renamed, the lookup throws and
    ''' the row is reported invalid instead of raising an error.
    ''' </summary>
    Private Sub CreaTipos()
        dtModelos.TableName = "REJILLAS"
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
        ' CARAS, RANURAS and DS are Integer columns, but the Caras, Ranuras and DS properties take
        ' strings, so text placed in these columns must convert to an integer or the DataRow
        ' assignment fails.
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
        dtModelos.Columns.Add("VMAX", GetType(Double))
        ' VMIT is derived: lineaValida sets it to half of VMAX, so it need not be filled when a
        ' row is built.
        dtModelos.Columns.Add("VMIT", GetType(Double))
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

        dtModelos.AcceptChanges()

    End Sub
    ''' <summary>
    ''' Builds a Datos.clsCamposFuncion for the given tipo and returns its datos table; any
    ''' exception from that object reaches the caller.
    ''' </summary>
    Public Function campofuncion(tipo As String) As DataTable
        Try
            Dim dtLeeCampos As Datos.clsCamposFuncion = New Datos.clsCamposFuncion(tipo)
            campofuncion = dtLeeCampos.datos
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Each limit array is read by lineaValida as a pair, with index 0 as the lower bound and index
    ''' 1 as the upper bound. An array that is Nothing or has fewer than two elements makes the
    ''' check throw, and the row is then rejected.
    ''' </summary>
    Protected limVSTIRN() As Double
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

    ''' <summary>
    ''' The setters store the caller's array reference, so changing that array after assigning it
    ''' changes the limits used by later lineaValida calls.
    ''' </summary>
    Public Property VSTIRNLim As Double()
        Get
            Return limVSTIRN
        End Get
        Set(value As Double())
            limVSTIRN = value
        End Set
    End Property
    Public Property VZULim As Integer()
        Get
            Return limVzu
        End Get
        Set(value As Integer())
            limVzu = value
        End Set
    End Property
    Public Property AptLim As Integer()
        Get
            Return limApt
        End Get
        Set(value As Integer())
            limApt = value
        End Set
    End Property
    Public Property LwaLim As Integer()
        Get
            Return limLwa
        End Get
        Set(value As Integer())
            limLwa = value
        End Set
    End Property
    Public Property XLim As Double()
        Get
            Return limX
        End Get
        Set(value As Double())
            limX = value
        End Set
    End Property
    Public Property YLim As Double()
        Get
            Return limY
        End Get
        Set(value As Double())
            limY = value
        End Set
    End Property
    Public Property VmaxLim As Double()
        Get
            Return limVmax
        End Get
        Set(value As Double())
            limVmax = value
        End Set
    End Property
    Public Property AthLim As Double()
        Get
            Return limAth
        End Get
        Set(value As Double())
            limAth = value
        End Set
    End Property
    Public Property AtkLim As Double()
        Get
            Return limAtk
        End Get
        Set(value As Double())
            limAtk = value
        End Set
    End Property
    Public Property XkrLim As Double()
        Get
            Return limXkr
        End Get
        Set(value As Double())
            limXkr = value
        End Set
    End Property
    Public Property YhLim As Double()
        Get
            Return limYh
        End Get
        Set(value As Double())
            limYh = value
        End Set
    End Property
    Public Property ILim As Double()
        Get
            Return limI
        End Get
        Set(value As Double())
            limI = value
        End Set
    End Property
    Public Property TvLim As Double()
        Get
            Return limTv
        End Get
        Set(value As Double())
            limTv = value
        End Set
    End Property

    ''' <summary>
    ''' Validates and normalises the row in place and returns True only if every step passes. Even a
    ''' rejected row may already have had APT or LWA raised, because those writes happen before the
    ''' range checks.
    ''' </summary>
    Public Function lineaValida(linACT As DataRow) As Boolean
        Try
            ' The numeric check comes first so the late-bound comparisons below do not run on
            ' values that CInt cannot convert.
            If revisaLineaNumeros(linACT) = False Then
                lineaValida = False
                Exit Function
            End If
            ' Positive values under the floor are raised before the limit checks, so the raised
            ' value is the one compared. For example, APT 3 becomes 5 and LWA 10 becomes 15, while
            ' 0 and negative values are left unchanged.
            If (linACT.Item("APT") > 0 And linACT.Item("APT") < 5) Then linACT.Item("APT") = 5
            If (linACT.Item("LWA") > 0 And linACT.Item("LWA") < 15) Then linACT.Item("LWA") = 15

            ' Without parentheses, AndAlso binds tighter than Or, so this reads (value <> 0
            ' AndAlso value < lower) Or value > upper. A zero value skips the lower bound but is
            ' still compared with the upper bound. For example, VZU 0 with limits {5, 50} passes,
            ' and VZU 60 fails. Or does not short-circuit, so both sides are always evaluated.
            If linACT.Item("VZU") <> 0 AndAlso linACT.Item("VZU") < VZULim(0) Or linACT.Item("VZU") > VZULim(1) Then lineaValida = False : Exit Function
            If linACT.Item("APT") <> 0 AndAlso linACT.Item("APT") < AptLim(0) Or linACT.Item("APT") > AptLim(1) Then lineaValida = False : Exit Function
            If linACT.Item("LWA") <> 0 AndAlso linACT.Item("LWA") < LwaLim(0) Or linACT.Item("LWA") > LwaLim(1) Then lineaValida = False : Exit Function

            ' Here the parentheses put both bounds under the non-zero test, so X = 0 skips the
            ' range check entirely. With limits {1.0, 3.0}, X = 0.5 fails and X = 2 passes.
            If linACT.Item("X") <> 0 AndAlso (linACT.Item("X") < XLim(0) Or linACT.Item("X") > XLim(1)) Then lineaValida = False : Exit Function
            If linACT.Item("Y") <> 0 AndAlso linACT.Item("Y") < YLim(0) Or linACT.Item("Y") > YLim(1) Then lineaValida = False : Exit Function

            ' VMAX is grouped like X: 0 bypasses both bounds. The remaining checks in this block
            ' use the ungrouped form described for VZU.
            If linACT.Item("VMAX") <> 0 AndAlso (linACT.Item("VMAX") < VmaxLim(0) Or linACT.Item("VMAX") > VmaxLim(1)) Then lineaValida = False : Exit Function
            If linACT.Item("ATOH") <> 0 AndAlso linACT.Item("ATOH") < AthLim(0) Or linACT.Item("ATOH") > AthLim(1) Then lineaValida = False : Exit Function
            If linACT.Item("ATOK") <> 0 AndAlso linACT.Item("ATOK") < AtkLim(0) Or linACT.Item("ATOK") > AtkLim(1) Then lineaValida = False : Exit Function
            If linACT.Item("XKR") <> 0 AndAlso linACT.Item("XKR") < XkrLim(0) Or linACT.Item("XKR") > XkrLim(1) Then lineaValida = False : Exit Function
            If linACT.Item("YH") <> 0 AndAlso linACT.Item("YH") < YhLim(0) Or linACT.Item("YH") > YhLim(1) Then lineaValida = False : Exit Function

            If linACT.Item("I") <> 0 AndAlso linACT.Item("I") < ILim(0) Or linACT.Item("I") > ILim(1) Then lineaValida = False : Exit Function
            If linACT.Item("TV") <> 0 AndAlso linACT.Item("TV") < TvLim(0) Or linACT.Item("TV") > TvLim(1) Then lineaValida = False : Exit Function

            ' These resets run only after every range check has passed, so a row reaches them only
            ' if any -1000000 value was accepted by its limits; that value is then stored as 0.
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

            ' VMIT is computed after the VMAX reset, so a reset VMAX gives VMIT 0. For example,
            ' VMAX 4.0 gives VMIT 2.0, and VMAX 0 or a negative VMAX gives 0.
            linACT.Item("VMIT") = If(CDbl(linACT.Item("VMAX")) > 0, CDbl(linACT.Item("VMAX")) * 0.5, 0)
            lineaValida = True
        Catch ex As Exception
            lineaValida = False
        End Try
    End Function
    ''' <summary>
    ''' Checks that each listed column can be converted with CInt and then passes the result through
    ''' the IsNumeric extension from the imported namespace. VZU is not among the columns checked
    ''' here.
    ''' </summary>
    Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try
            ' CInt throws on DBNull, on text it cannot parse and on values outside the Integer
            ' range; the Catch below turns that into False. Fractional values are rounded by CInt
            ' before the check, so 2.5 is accepted.
            If Not (CInt(linACT.Item("APT")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("LWA")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("X")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("Y")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("VMAX")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("ATOH")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("ATOK")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("XKR")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("YH")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("I")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            If Not (CInt(linACT.Item("TV")).IsNumeric()) Then revisaLineaNumeros = False : Exit Function
            revisaLineaNumeros = True
        Catch ex As Exception
            revisaLineaNumeros = False
        End Try
    End Function
End Class

End Namespace
