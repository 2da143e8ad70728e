' Generates the plenum models for one set of selection codes. The caller sets Idioma, Origen,
' Inicial, V and the ten x-code properties, then calls misModelos. That call copies the codes into
' private fields, builds an empty model table and filters matching pattern rows from the second
' table of the dataset loaded at construction. Each pattern row becomes one or more model rows,
' each with a velocity, an Apt value, an eight-band attenuation spectrum, optional initial and
' final band levels, a hyphen-joined code and a text looked up in the language table. Each row
' goes both into the table returned by getModelos and, as a PlDTO, into GetPL.
Imports SelroLix.calculo

Namespace PL
''' <summary>
''' An instance keeps its settings between calls, and each misModelos call replaces the results of
''' the previous one.
''' </summary>
Public Class PlServices
    Implements IPlServices

    Protected calGen As New clsGeneral
    Protected SLdata As New clsDatosPL
    ''' <summary>
    ''' Holds the rows of PLENUM.Tables(1) matching the current TAMANO, DISPOSICION, AISLAMIENTO and
    ''' DIAMETRO. miPatron rebuilds it on every misModelos call.
    ''' </summary>
    Dim dtPatron As DataTable
    ''' <summary>
    ''' Replaced by a new table on each misModelos call. It is Nothing until the first call, so
    ''' getModelos returns Nothing before then.
    ''' </summary>
    Dim dtModelos As DataTable
    ''' <summary>
    ''' Loaded once in the constructor; only its table at index 1 is read, as the pattern source.
    ''' </summary>
    Dim PLENUM As New DataSet

    ''' <summary>
    ''' Rows with var, opc and texto columns for the current language, read by bTexto. Setting
    ''' Idioma reloads it.
    ''' </summary>
    Dim Textos As New DataTable
    Dim Coef As New DataSet
    Dim miOrigen As String
    ''' <summary>
    ''' When Nothing, calculaTblRuidos is skipped and the initial and final band columns stay at 0.
    ''' </summary>
    Dim miInicial As LwaDTO
    ''' <summary>
    ''' Incremented once for each row unPLENUM adds, so after misModelos it matches the rows in
    ''' dtModelos and listPL.
    ''' </summary>
    Dim miConteo As Integer 'modelos validos

    Dim miTotal As Integer 'modelos totales

    Dim miTipo As String
    Dim miTamano As String
    Dim miDisposicion As String
    Dim miAislamiento As String
    ''' <summary>
    ''' OldVarNewVar always sets this to 0, so unPLENUM's branch depends only on the pattern row's
    ''' BOCAS.
    ''' </summary>
    Dim miBoca As Integer
    Dim miDiametro As Integer
    Dim miLargo As Integer
    ''' <summary>
    ''' Written into each row's Vzu column, which is Integer, so the fraction is rounded away when
    ''' stored.
    ''' </summary>
    Dim miV As Double
    Dim _lengua As String = "EN"

    ''' <summary>
    ''' Reloads Textos at once, so it must be set before misModelos or Descripcion for the texts to
    ''' come out in that language; the default is EN.
    ''' </summary>
    Public WriteOnly Property Idioma As String Implements IPlServices.Idioma
        Set(value As String)
            _lengua = value
            Textos = SLdata.sacaTextos(_lengua)
        End Set
    End Property



    Public ReadOnly Property Contador As Integer Implements IPlServices.Contador
        Get
            Return miConteo
        End Get
    End Property

    Public ReadOnly Property Total As Integer Implements IPlServices.Total
        Get
            Return miTotal
        End Get
    End Property
    Public WriteOnly Property Origen As String Implements IPlServices.Origen
        Set(value As String)
            miOrigen = value
        End Set
    End Property

    Public WriteOnly Property Inicial As LwaDTO Implements IPlServices.Inicial
        Set(value As LwaDTO)
            miInicial = value
        End Set
    End Property

    Public WriteOnly Property V As Double Implements IPlServices.V
        Set(value As Double)
            miV = value
        End Set
    End Property


    ''' <summary>
    ''' These are the ten code parts. CreaCodigo joins them with hyphens and Descripcion splits them
    ''' by position, so none may contain a hyphen.
    ''' </summary>
    Public Property xFamilia As String = "" Implements IPlServices.xFamilia
    Public Property xGama As String = "" Implements IPlServices.xGama
    Public Property xModelo As String = "" Implements IPlServices.xModelo
    Public Property xEjecucion As String = "" Implements IPlServices.xEjecucion
    Public Property xTamano As String = "" Implements IPlServices.xTamano
    Public Property xLongitud As String = "" Implements IPlServices.xLongitud
    Public Property xAislamiento As String = "" Implements IPlServices.xAislamiento
    Public Property xCnxAire As String = "" Implements IPlServices.xCnxAire
    Public Property xCnxIzq As String = "" Implements IPlServices.xCnxIzq
    Public Property xCnxDcha As String = "" Implements IPlServices.xCnxDcha

    Protected listPL As New List(Of PlDTO)
    ''' <summary>
    ''' Returns the live list, not a copy; the next misModelos clears it, and a caller still holding
    ''' it sees that.
    ''' </summary>
    Public ReadOnly Property GetPL As List(Of PlDTO) Implements IPlServices.GetPL
        Get
            Return listPL
        End Get
    End Property
    ''' <summary>
    ''' Every model row gets this H; it feeds MEDIDAS, the areas in Vstirn and Apt, and the
    ''' perimeter/area ratio.
    ''' </summary>
    Const ALTO As Integer = 226
    Function getModelos() As DataTable Implements IPlServices.getModelos
        Return dtModelos
    End Function

    'Construye los modelos tipo 
    Sub New()
        ' The model data is read only here and is never reloaded, while the texts are reloaded
        ' whenever Idioma is set.
        PLENUM = SLdata.sacaModelos
        Textos = SLdata.sacaTextos(_lengua)
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Contador and GetPL are reset here, while Total is replaced by the pattern row count, not
    ''' the number of valid models.
    ''' </summary>
    Sub misModelos() Implements IPlServices.misModelos
        ' Order matters. OldVarNewVar fills the fields that miPatron's filter and nuevalinea read,
        ' and creaModelos must create dtModelos before llenaModelos adds rows. listPL and miConteo
        ' are cleared first so repeated calls do not accumulate.
        listPL.Clear()
        miConteo = 0
        OldVarNewVar() ' pasamos las variables a las de este objeto, para ir operando sobre ellas
        creaModelos()  ' Creamos el DT de modelos
        miPatron() ' Creamos el grupo de modelos a partir del patron
        llenaModelos() 'proceso linea a linea para obtener los modelos calculados.
        miTotal = dtPatron.Rows.Count
    End Sub
    Private Sub llenaModelos()
        ' An empty pattern produces no models and a Total of 0.
        For Each linea As DataRow In dtPatron.Rows
            '3) proceso linea a linea para obtener los modelos 
            unPLENUM(linea)
        Next
    End Sub
    Private Sub unPLENUM(ByVal linea As DataRow)
        ' And evaluates both sides. Since miBoca is 0, a pattern row with BOCAS 3 yields three
        ' candidate rows with BOCAS 1, 2 and 3, while BOCAS 0 yields a single row with no outlets.
        If linea("BOCAS") > 0 And miBoca = 0 Then 'Sin boca prevista en el espectro de entrada. 
            For n As Integer = 1 To linea("BOCAS")
                Dim linACT As DataRow = nuevalinea(dtModelos)
                linACT("ESPESOR") = linea("ESPESOR")
                linACT("B") = linea("ANCHO")
                linACT("DIAMETRO") = linea("DIAMETRO") '(125 si xCNXAIRE = M1... )

                ' L is miLargo and H is ALTO from nuevalinea, so L 1000 with ANCHO 300 gives "1000
                ' x 300 x 226".
                linACT("MEDIDAS") = linACT("L") & " x " & linACT("B") & " x " & linACT("H")
                linACT("BOCAS") = n
                'creamos y listado
                calGeneral(linACT)
                ' The code, text and PlDTO are built only here. RowToObject runs before Rows.Add,
                ' so listPL and dtModelos keep the same order.
                If lineaValida(linACT) Then
                    linACT("CODIGO") = CreaCodigo(linACT)
                    linACT("TEXTO") = Descripcion(linACT("CODIGO"))
                    RowToObject(linACT)
                    dtModelos.Rows.Add(linACT)
                    miConteo += 1
                End If

            Next
        Else
            Dim linACT As DataRow = nuevalinea(dtModelos)
            ' Only this branch copies TAMANO from the pattern. The other branch keeps miTamano,
            ' which is equal anyway because miPatron filtered on it.
            linACT("TAMANO") = linea("TAMANO")
            linACT("ESPESOR") = linea("ESPESOR")
            linACT("B") = linea("ANCHO")
            linACT("DIAMETRO") = linea("DIAMETRO") '(125 si xCNXAIRE = M1... )
            linACT("MEDIDAS") = linACT("L") & " x " & linACT("B") & " x " & linACT("H")
            linACT("BOCAS") = miBoca
            'creamos y listado
            calGeneral(linACT)
            If lineaValida(linACT) Then
                linACT("CODIGO") = CreaCodigo(linACT)
                linACT("TEXTO") = Descripcion(linACT("CODIGO"))
                RowToObject(linACT)
                dtModelos.Rows.Add(linACT)
                miConteo += 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' The order of steps is required: Apt reads the Vc stored on the previous line, and
    ''' calculaTblRuidos subtracts the band values that creaEspectro has just written.
    ''' </summary>
    Private Sub calGeneral(ByRef l As DataRow)
        l("Vc") = Vstirn(l)

        l("Apt") = Apt(l)
        creaEspectro(l)
        ' Without an initial spectrum, the i and f band columns keep their 0 defaults.
        If miInicial IsNot Nothing Then
            calculaTblRuidos(l)
        End If

    End Sub
    Public ReadOnly Property VzuLim As Double() Implements IPlServices.VzuLim
        Get
            Return {0, 0}
        End Get
    End Property
    Private Function lineaValida(ByVal linACT As DataRow) As Boolean
        If linACT("Vzu") > linACT("Vzu") Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Divides Vzu by 3600, then by the open area in m². With outlets that area is their total;
    ''' without, it is the inner cross-section. Example: Vzu 500 with two 125 mm outlets gives
    ''' 0.1389 / (2 × 0.01227) ≈ 5.66, stored as 5.7.
    ''' </summary>
    Private Function Vstirn(ByVal l As DataRow) As Double
        Dim azuAbierto As Double = l("VZU") / 3600

        If l("BOCAS") <> 0 Then
            azuAbierto = azuAbierto / (l("BOCAS") * calSconex(l("DIAMETRO")))
        Else
            Dim areaFinal As Double = ((l("B") - l("ESPESOR")) / 1000) * ((l("H") - l("ESPESOR")) / 1000)
            azuAbierto = azuAbierto / areaFinal
        End If
        Return Math.Round(azuAbierto, 1)


    End Function
    ''' <summary>
    ''' Sa is the ratio of outlet area to the working area, each side reduced by twice ESPESOR and
    ''' converted from mm² to m². A quadratic in Sa gives A, with coefficients for DISPOSICION Z,
    ''' other coefficients when a diameter is set, and 0.5 otherwise. With no outlets and diameter
    ''' 0, Vc 4 gives 0.6 × 0.5 × 16 = 4.8, stored as 5.
    ''' </summary>
    Private Function Apt(ByVal l As DataRow) As Double
        Dim areaTrab As Double
        areaTrab = ((l("H") - (2 * l("ESPESOR"))) * (l("B") - (2 * l("ESPESOR")))) / 1000000
        Dim Sa As Double = (l("BOCAS") * calSconex(l("DIAMETRO"))) / areaTrab
        Dim A As Double
        ' DISPOSICION holds miDisposicion, which is copied from xEjecucion.
        If l("DISPOSICION") = "Z" Then
            A = (1.0266697 * Sa ^ 2) - (1.5724697 * Sa) + 0.5689059
        ElseIf l("DIAMETRO") <> 0 Then
            A = (0.4710265 * Sa ^ 2) - (0.4508876 * Sa) + 0.581773
        Else
            A = 0.5
        End If

        Return Math.Round(0.6 * A * l("Vc") ^ 2, 0)

    End Function
    ''' <summary>
    ''' Gives the attenuation for the three lowest bands, scaled by length in feet. The formula
    ''' switches at a perimeter/area ratio of 3: for B 300 and H 226 the ratio is about 4.73, so the
    ''' first formula applies.
    ''' </summary>
    Private Function AT1(ByVal L As DataRow, ByVal Freq As Integer) As Double
        'CALCULO DE LA ATENUACION POR RECORRIDO RECTILINEO EN EL AZ LD TABLA 6A-1
        Dim at1d As Double
        If calcP_A(L) >= 3 Then
            at1d = 17 * calcP_A(L) ^ -0.25 * Freq ^ -0.85 * calAtLong(L("L"))
        Else
            at1d = 1.64 * calcP_A(L) ^ -0.73 * Freq ^ -0.58 * calAtLong(L("L"))
        End If


        Return at1d
    End Function
    ''' <summary>
    ''' A band-independent term shared by the 500 Hz and higher bands: 0.02 × (P/A)^0.8 × length in
    ''' feet.
    ''' </summary>
    Private Function AT2(ByVal l As DataRow) As Double
        Dim AT2d As Double
        AT2d = 0.02 * calcP_A(l) ^ 0.8 * calAtLong(l("L"))

        Return AT2d
    End Function
    Private Function IL(ByVal L As DataRow, ByVal Freq As Integer) As Double
        'CALCULA LA TABLA 8-3 PARA RECORRIDOS RECTILINEOS EN PR. (ATENUACION DEBIDA AL REVESTIMIENTO INTERIOR)
        Dim ILd As Double
        ' Converts ESPESOR from millimetres to inches.
        Dim esAcero As Double = L("ESPESOR") / 25.4
        Dim A As Double
        Dim C As Double
        Dim D As Double
        A = 0
        C = 0
        D = 0

        ' An unlisted frequency leaves C at 0, so IL returns 0. From 1000 up, A is 0, so thickness
        ' drops out because esAcero^0 is 1.
        Select Case Freq
            Case 63
                C = 0.0133
                D = 1.959
                A = 0.917
            Case 125
                C = 0.0574
                D = 1.41
                A = 0.941
            Case 250
                C = 0.271
                D = 0.824
                A = 1.079
            Case 500
                C = 1.0147
                D = 0.5
                A = 1.087
            Case 1000
                C = 1.77
                D = 0.695
                A = 0
            Case 2000
                C = 1.392
                D = 0.802
                A = 0
            Case 4000
                C = 1.518
                D = 0.451
                A = 0
            Case 8000
                C = 1.581
                D = 0.219
                A = 0
        End Select
        ILd = C * calcP_A(L) ^ D * esAcero ^ A * calAtLong(L("L"))

        Return ILd
    End Function
    Private Function calcArea(ByVal l As DataRow) As Double
        ' H × B in mm² divided by 92903.04 mm² per square foot.
        Return l("H") * l("B") / 92903.04000000001
    End Function

    Private Function calcPerimetro(ByVal l As DataRow) As Double
        ' The perimeter in feet, at 304.8 mm per foot.
        Return ((2 * l("H")) + (2 * l("B"))) / 304.8
    End Function
    Private Function calcP_A(ByVal l As DataRow) As Double
        ' The ratio is in 1/ft; for B 300 and H 226 it is 3.451 / 0.730 ≈ 4.73.
        Return calcPerimetro(l) / calcArea(l)
    End Function
    Private Function calSconex(ByVal diametro As Integer) As Double
        ' The circle area in m² from a diameter in mm: πd²/4 divided by 10^6, so 125 gives about
        ' 0.01227.
        Return (diametro ^ 2 * Math.PI) / 4000000

    End Function

    Private Function LwConexiones(ByVal l As DataRow) As Double
        Return 50 * Math.Log10(Vstirn(l)) + 10 * Math.Log10(calSconex(l("DIAMETRO"))) + 7
    End Function
    Private Function calAtLong(ByVal longitud As Integer) As Double
        ' Converts millimetres to feet.
        Return longitud / 304.8
    End Function
    Private Sub creaEspectro(ByRef l As DataRow)
        Dim cAt2 As Double


        ' ESPESOR of 3 or less gives an all-zero spectrum. Above that, bands up to 250 use AT1 and
        ' the rest use the shared AT2, each plus the IL lining term.
        If l("ESPESOR") > 3 Then
            cAt2 = AT2(l)
            l("F63") = AT1(l, 63) + IL(l, 63)
            l("F125") = AT1(l, 125) + IL(l, 125)
            l("F250") = AT1(l, 250) + IL(l, 250)
            l("F500") = cAt2 + IL(l, 500)
            l("F1000") = cAt2 + IL(l, 1000)
            l("F2000") = cAt2 + IL(l, 2000)
            l("F4000") = cAt2 + IL(l, 4000)
            l("F8000") = cAt2 + IL(l, 8000)
        Else
            l("F63") = 0
            l("F125") = 0
            l("F250") = 0
            l("F500") = 0
            l("F1000") = 0
            l("F2000") = 0
            l("F4000") = 0
            l("F8000") = 0
        End If

        ' Both branches are rounded to one decimal. DataRow column lookup falls back to a
        ' case-insensitive match, so "F63" reaches the f63 column.
        l("F63") = Math.Round(l("F63"), 1)
        l("F125") = Math.Round(l("F125"), 1)
        l("F250") = Math.Round(l("F250"), 1)
        l("F500") = Math.Round(l("F500"), 1)
        l("F1000") = Math.Round(l("F1000"), 1)
        l("F2000") = Math.Round(l("F2000"), 1)
        l("F4000") = Math.Round(l("F4000"), 1)
        l("F8000") = Math.Round(l("F8000"), 1)
    End Sub

    Sub calculaTblRuidos(ByRef l As DataRow)
        ' Copies the caller's spectrum. LWi and LWAi are then computed from these eight values by
        ' calGen.DB and calGen.DBA.
        l("f63i") = miInicial.F63
        l("f125i") = miInicial.F125
        l("f250i") = miInicial.F250
        l("f500i") = miInicial.F500
        l("f1000i") = miInicial.F1000
        l("f2000i") = miInicial.F2000
        l("f4000i") = miInicial.F4000
        l("f8000i") = miInicial.F8000
        l("LWi") = calGen.DB(l("F63i"), l("F125i"), l("F250i"), l("F500i"), l("F1000i"), l("F2000i"), l("F4000i"), l("F8000i"))
        l("LWAi") = calGen.DBA(l("F63i"), l("F125i"), l("F250i"), l("F500i"), l("F1000i"), l("F2000i"), l("F4000i"), l("F8000i"))

        ' The final band is the initial level minus the attenuation, each first rounded by CInt,
        ' and floored at 0. Example: 80.4 and 12.6 become 80 and 13, giving 67; an attenuation
        ' above the initial level gives 0.
        l("F63f") = If((CInt(l("F63i")) - CInt(l("F63"))) < 0, 0, Math.Round(CInt(l("F63i")) - CInt(l("F63")), 0))
        l("F125f") = If((CInt(l("F125i")) - CInt(l("F125"))) < 0, 0, Math.Round(CInt(l("F125i")) - CInt(l("F125")), 0))
        l("F250f") = If((CInt(l("F250i")) - CInt(l("F250"))) < 0, 0, Math.Round(CInt(l("F250i")) - CInt(l("F250")), 0))
        l("F500f") = If((CInt(l("F500i")) - CInt(l("F500"))) < 0, 0, Math.Round(CInt(l("F500i")) - CInt(l("F500")), 0))
        l("F1000f") = If((CInt(l("F1000i")) - CInt(l("F1000"))) < 0, 0, Math.Round(CInt(l("F1000i")) - CInt(l("F1000")), 0))
        l("F2000f") = If((CInt(l("F2000i")) - CInt(l("F2000"))) < 0, 0, Math.Round(CInt(l("F2000i")) - CInt(l("F2000")), 0))
        l("F4000f") = If((CInt(l("F4000i")) - CInt(l("F4000"))) < 0, 0, Math.Round(CInt(l("F4000i")) - CInt(l("F4000")), 0))
        l("F8000f") = If((CInt(l("F8000i")) - CInt(l("F8000"))) < 0, 0, Math.Round(CInt(l("F8000i")) - CInt(l("F8000")), 0))
        l("LWf") = calGen.DB(l("F63f"), l("F125f"), l("F250f"), l("F500f"), l("F1000f"), l("F2000f"), l("F4000f"), l("F8000f"))
        l("LWAf") = calGen.DBA(l("F63f"), l("F125f"), l("F250f"), l("F500f"), l("F1000f"), l("F2000f"), l("F4000f"), l("F8000f"))

    End Sub
    ''' <summary>
    ''' The order is fixed: GAMA, FAMILIA, MODELO, TAMANO, EJECUCION, LONGITUD, AISLAMIENTO,
    ''' CNXAIRE, CNXDCHA, CNXIZQ. Descripcion reads the parts by these positions (CNXAIRE at 7,
    ''' CNXDCHA at 8, CNXIZQ at 9), so the two methods must change together.
    ''' </summary>
    Private Function CreaCodigo(l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                             l("xGAMA"),
                             l("xFAMILIA"),
                             l("xMODELO"),
                             l("xTAMANO"),
                             l("xEJECUCION"),
                             l("xLONGITUD"),
                             l("xAISLAMIENTO"),
                             l("xCNXAIRE"),
                             l("xCNXDCHA"),
                             l("xCNXIZQ"))

    End Function
    ''' <summary>
    ''' Needs at least ten parts, or indexing throws IndexOutOfRangeException. Parts 7, 8 and 9 need
    ''' at least three characters whenever they take the Substring path.
    ''' </summary>
    Function Descripcion(codigo As String) As String Implements IPlServices.Descripcion

        Dim cod As String() = codigo.Split(New Char() {"-"c})

        ' For M1, M2 or M3, the text key is the first two characters plus X, and [x] is replaced
        ' by the third character, so M25 looks up M2X and inserts 5. Other values are looked up
        ' whole. A missing key makes bTexto return Nothing, and Replace then throws.
        Dim aux = If("M1,M2,M3".Contains(cod(7).Substring(0, 2)), bTexto("CNXAIRE", cod(7).Substring(0, 2) + "X").Replace("[x]", cod(7).Substring(2, 1)), bTexto("CNXAIRE", cod(7)))
        ' A plain lookup with no single match gives Nothing, which String.Format prints as empty.
        ' LONGITUD always uses option -- and puts cod(5), as an integer, into [L]. CNXDCHA and
        ' CNXIZQ look up R00 or L00 as given; otherwise they use the two-characters-plus-X key
        ' with the third character inserted.
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}", bTexto("GAMA", cod(0)),       'GAMA
         bTexto("FAMILIA", cod(1)),                                                             'FAMILIA
         bTexto("MODELO", cod(2)),                                                              'MODELO
         bTexto("TAMANO", cod(3)),                                                              'TAMANO
         bTexto("EJECUCION", cod(4)),                                                           'DISPOSICION
         bTexto("LONGITUD", "--").Replace("[L]", CType(cod(5), Integer)),                       'LONGITUD
         bTexto("AISLAMIENTO", cod(6)),                                                         'AISLAMIENTO
         aux,                                                                                   'conexion No 7
         bTexto("CNXDCHA", If(cod(8).Equals("R00", StringComparison.InvariantCultureIgnoreCase), cod(8), cod(8).Substring(0, 2) + "X")).Replace("[x]", cod(8)(2)),                                                      'conexion dcha
         bTexto("CNXIZQ", If(cod(9).Equals("L00", StringComparison.InvariantCultureIgnoreCase), cod(9), cod(9).Substring(0, 2) + "X")).Replace("[x]", cod(9)(2)))  'conexion izq

    End Function
    ''' <summary>
    ''' Returns the texto of the one row in Textos matching var and opc; zero or several matches
    ''' give Nothing. opc defaults to --, the option LONGITUD uses.
    ''' </summary>
    Private Function bTexto(ByVal var As String, Optional opc As String = "--") As String

        Dim listR() As DataRow = Textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
        If listR.Length = 1 Then Return listR(0)("texto") Else Return Nothing

    End Function


    Private Sub miPatron()
        Try

            ' Rebuilt on each call with only these seven columns; ImportRow copies the source
            ' columns whose names match and drops the rest.
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TAMANO", GetType(String))
            dtPatron.Columns.Add("ANCHO", GetType(Integer))
            dtPatron.Columns.Add("DISPOSICION", GetType(String))
            dtPatron.Columns.Add("AISLAMIENTO", GetType(Integer))
            dtPatron.Columns.Add("ESPESOR", GetType(Integer))
            dtPatron.Columns.Add("DIAMETRO", GetType(Integer))
            dtPatron.Columns.Add("BOCAS", GetType(Integer))
            dtPatron.AcceptChanges()
            Dim strCriteria1 As String = "TAMANO = '" & miTamano & "' and DISPOSICION='" & miDisposicion & "' and AISLAMIENTO = " & miAislamiento.Replace("I", String.Empty) & " and DIAMETRO = " & miDiametro
            Dim list() As DataRow

            ' Only the dataset's second table is searched.
            list = PLENUM.Tables(1).Select(strCriteria1)


            For Each Dr As DataRow In list
                dtPatron.ImportRow(Dr)
            Next


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Copies the code properties into the fields that miPatron and nuevalinea read. xLongitud must
    ''' be numeric text, because CInt of the default empty string throws. The Contains checks run in
    ''' order M1, M2, M3, mapping to 125, 160 and 200, and anything else to 0.
    ''' </summary>
    Sub OldVarNewVar()
        miTipo = xFamilia
        miTamano = xTamano
        miDisposicion = xEjecucion
        miAislamiento = xAislamiento
        miLargo = CInt(xLongitud)
        miDiametro = If(xCnxAire.Contains("M1"), 125, If(xCnxAire.Contains("M2"), 160, If(xCnxAire.Contains("M3"), 200, 0)))
        miBoca = 0
    End Sub

    ''' <summary>
    ''' A new table on each call drops the rows from the previous run. Columns LW and LWA are
    ''' created here and set to 0 by nuevalinea.
    ''' </summary>
    Private Sub creaModelos()
        dtModelos = New DataTable

        With dtModelos
            .TableName = "PLENUM"
            With .Columns
                .Add("TAMANO", GetType(String))
                .Add("DISPOSICION", GetType(String))
                .Add("AISLAMIENTO", GetType(String))
                .Add("ESPESOR", GetType(Integer))
                .Add("L", GetType(Integer))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("MEDIDAS", GetType(String))
                .Add("CONEXION", GetType(String))
                .Add("DIAMETRO", GetType(Integer))
                .Add("BOCAS", GetType(Integer))
                .Add("Vzu", GetType(Integer))
                .Add("Vc", GetType(Double))
                .Add("Apt", GetType(Integer))
                .Add("f63i", GetType(Double))
                .Add("f125i", GetType(Double))
                .Add("f250i", GetType(Double))
                .Add("f500i", GetType(Double))
                .Add("f1000i", GetType(Double))
                .Add("f2000i", GetType(Double))
                .Add("f4000i", GetType(Double))
                .Add("f8000i", GetType(Double))
                .Add("LWi", GetType(Integer))
                .Add("LWAi", GetType(Integer))
                .Add("f63", GetType(Double))
                .Add("f125", GetType(Double))
                .Add("f250", GetType(Double))
                .Add("f500", GetType(Double))
                .Add("f1000", GetType(Double))
                .Add("f2000", GetType(Double))
                .Add("f4000", GetType(Double))
                .Add("f8000", GetType(Double))
                .Add("LW", GetType(Integer))
                .Add("LWA", GetType(Integer))
                .Add("f63f", GetType(Double))
                .Add("f125f", GetType(Double))
                .Add("f250f", GetType(Double))
                .Add("f500f", GetType(Double))
                .Add("f1000f", GetType(Double))
                .Add("f2000f", GetType(Double))
                .Add("f4000f", GetType(Double))
                .Add("f8000f", GetType(Double))
                .Add("LWf", GetType(Integer))
                .Add("LWAf", GetType(Integer))
                .Add("ORIGEN", GetType(String))

                .Add("xFAMILIA", GetType(String))
                .Add("xGAMA", GetType(String))
                .Add("xMODELO", GetType(String))
                .Add("xEJECUCION", GetType(String))
                .Add("xTAMANO", GetType(String))
                .Add("xLONGITUD", GetType(String))

                .Add("xAISLAMIENTO", GetType(String))

                .Add("xCNXAIRE", GetType(String))
                .Add("xCNXIZQ", GetType(String))
                .Add("xCNXDCHA", GetType(String))

                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))
                .Add("DLLVERSION", GetType(String))
                .Add("PRECIO", GetType(Double))
                .Add("PG", GetType(String))


            End With

            .AcceptChanges()
        End With

    End Sub
    ''' <summary>
    ''' Returns a detached row filled with defaults and the current codes; it joins the table only
    ''' when unPLENUM calls Rows.Add. B and DIAMETRO are placeholders that unPLENUM overwrites from
    ''' the pattern, and H is fixed to ALTO.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        nuevalinea = dtModelos.NewRow
        nuevalinea.Item("xFAMILIA") = xFamilia
        nuevalinea.Item("xMODELO") = xModelo
        nuevalinea.Item("xGAMA") = xGama
        nuevalinea.Item("xEJECUCION") = xEjecucion
        nuevalinea.Item("xTAMANO") = xTamano
        nuevalinea.Item("xLONGITUD") = xLongitud
        nuevalinea.Item("xAISLAMIENTO") = xAislamiento
        nuevalinea.Item("xCNXAIRE") = xCnxAire
        nuevalinea.Item("xCNXIZQ") = xCnxIzq
        nuevalinea.Item("xCNXDCHA") = xCnxDcha
        nuevalinea.Item("TAMANO") = miTamano
        nuevalinea.Item("DISPOSICION") = miDisposicion
        nuevalinea.Item("AISLAMIENTO") = miAislamiento
        nuevalinea.Item("L") = miLargo
        nuevalinea.Item("B") = 0
        nuevalinea.Item("H") = ALTO
        nuevalinea.Item("CONEXION") = xCnxAire
        nuevalinea.Item("DIAMETRO") = 0
        nuevalinea.Item("BOCAS") = 0

        ' Vzu is an Integer column, so miV 500.6 is stored as 501.
        nuevalinea.Item("Vzu") = miV
        nuevalinea.Item("Vc") = 0
        nuevalinea.Item("Apt") = 0
        nuevalinea.Item("f63i") = 0
        nuevalinea.Item("f125i") = 0
        nuevalinea.Item("f250i") = 0
        nuevalinea.Item("f500i") = 0
        nuevalinea.Item("f1000i") = 0
        nuevalinea.Item("f2000i") = 0
        nuevalinea.Item("f4000i") = 0
        nuevalinea.Item("f8000i") = 0
        nuevalinea.Item("LWi") = 0
        nuevalinea.Item("LWAi") = 0
        nuevalinea.Item("f63") = 0
        nuevalinea.Item("f125") = 0
        nuevalinea.Item("f250") = 0
        nuevalinea.Item("f500") = 0
        nuevalinea.Item("f1000") = 0
        nuevalinea.Item("f2000") = 0
        nuevalinea.Item("f4000") = 0
        nuevalinea.Item("f8000") = 0
        nuevalinea.Item("LW") = 0
        nuevalinea.Item("LWA") = 0
        nuevalinea.Item("f63f") = 0
        nuevalinea.Item("f125f") = 0
        nuevalinea.Item("f250f") = 0
        nuevalinea.Item("f500f") = 0
        nuevalinea.Item("f1000f") = 0
        nuevalinea.Item("f2000f") = 0
        nuevalinea.Item("f4000f") = 0
        nuevalinea.Item("f8000f") = 0
        nuevalinea.Item("LWf") = 0
        nuevalinea.Item("LWAf") = 0
        nuevalinea.Item("TEXTO") = ""
        nuevalinea.Item("CODIGO") = ""
        nuevalinea.Item("PRECIO") = 0
        nuevalinea.Item("PG") = ""

        nuevalinea.Item("ORIGEN") = miOrigen
        ' Each row records the version of the assembly that contains this class.
        nuevalinea.Item("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()

    End Function
    ''' <summary>
    ''' If() replaces only Nothing, not DBNull. An exception here is passed on before the row is
    ''' added, so it is in neither dtModelos nor listPL.
    ''' </summary>
    Private Sub RowToObject(l As DataRow)

        Try
            ' Several names here (VZU, VC, F63I, LWAF) differ in case from the schema; DataRow
            ' lookup falls back to a case-insensitive match, so they still resolve.
            Dim nuevo As New PlDTO With
            {.TAMANO = If(l.Item("TAMANO"), String.Empty),
            .DISPOSICION = If(l.Item("DISPOSICION"), String.Empty),
            .AISLAMIENTO = If(l.Item("AISLAMIENTO"), String.Empty),
            .ESPESOR = If(l.Item("ESPESOR"), 0),
            .L = If(l.Item("L"), 0),
            .B = If(l.Item("B"), 0),
            .H = If(l.Item("H"), 0),
            .MEDIDAS = If(l.Item("MEDIDAS"), String.Empty),
            .CONEXION = If(l.Item("CONEXION"), String.Empty),
            .DIAMETRO = If(l.Item("DIAMETRO"), 0),
            .BOCAS = If(l.Item("BOCAS"), 0),
            .Vzu = If(l.Item("VZU"), 0),
            .Vc = If(l.Item("VC"), 0),
            .Apt = If(l.Item("APT"), 0),
            .f63i = If(l.Item("F63I"), 0),
            .f125i = If(l.Item("F125I"), 0),
            .f250i = If(l.Item("F250I"), 0),
            .f500i = If(l.Item("F500I"), 0),
            .f1000i = If(l.Item("F1000I"), 0),
            .f2000i = If(l.Item("F2000I"), 0),
            .f4000i = If(l.Item("F4000I"), 0),
            .f8000i = If(l.Item("F8000I"), 0),
            .LWi = If(l.Item("LWI"), 0),
            .LWAi = If(l.Item("LWAI"), 0),
            .f63 = If(l.Item("F63"), 0),
            .f125 = If(l.Item("F125"), 0),
            .f250 = If(l.Item("F250"), 0),
            .f500 = If(l.Item("F500"), 0),
            .f1000 = If(l.Item("F1000"), 0),
            .f2000 = If(l.Item("F2000"), 0),
            .f4000 = If(l.Item("F4000"), 0),
            .f8000 = If(l.Item("F8000"), 0),
            .LW = If(l.Item("LW"), 0),
            .LWA = If(l.Item("LWA"), 0),
            .f63f = If(l.Item("F63F"), 0),
            .f125f = If(l.Item("F125F"), 0),
            .f250f = If(l.Item("F250F"), 0),
            .f500f = If(l.Item("F500F"), 0),
            .f1000f = If(l.Item("F1000F"), 0),
            .f2000f = If(l.Item("F2000F"), 0),
            .f4000f = If(l.Item("F4000F"), 0),
            .f8000f = If(l.Item("F8000F"), 0),
            .LWf = If(l.Item("LWF"), 0),
            .LWAf = If(l.Item("LWAF"), 0),
            .ORIGEN = If(l.Item("ORIGEN"), String.Empty),
            .xFAMILIA = If(l.Item("xFAMILIA"), String.Empty),
            .xMODELO = If(l.Item("xMODELO"), String.Empty),
            .xGAMA = If(l.Item("xGAMA"), String.Empty),
            .xEJECUCION = If(l.Item("xEJECUCION"), String.Empty),
            .xTAMANO = If(l.Item("xTAMANO"), String.Empty),
            .xLONGITUD = If(l.Item("xLONGITUD"), String.Empty),
            .xAISLAMIENTO = If(l.Item("xAISLAMIENTO"), String.Empty),
            .xCNXAIRE = If(l.Item("xCNXAIRE"), String.Empty),
            .xCNXIZQ = If(l.Item("xCNXIZQ"), String.Empty),
            .xCNXDCHA = If(l.Item("xCNXDCHA"), String.Empty),
            .CODIGO = If(l.Item("CODIGO"), String.Empty),
            .TEXTO = If(l.Item("TEXTO"), String.Empty),
            .DLLVERSION = If(l.Item("DLLVERSION"), String.Empty),
            .PRECIO = If(l.Item("PRECIO"), 0),
            .PG = If(l.Item("PG"), String.Empty)
            }

            ' Added before the row goes into dtModelos, keeping listPL in the same order as the
            ' table.
            listPL.Add(nuevo)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
End Namespace
