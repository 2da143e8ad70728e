Imports SelroLix.DTOs
Imports SelroLix.calculo
Imports SelroLix.gen

Namespace CNV
''' <summary>
''' Convector de suelo pasivo CNV (solo calefacción). Cada tamaño (anchura B, altura H, longitud
''' L) tiene en SelroLix.ModelosCNV.xml su potencia Q50 a una diferencia media logarítmica de 50 K,
''' el exponente N, el caudal de agua nominal y su pérdida de carga. Q = Q50 · (ΔTlm / 50)^N.
''' </summary>
Public Class clsCNV
    Implements ICNV

    ''' <summary>
    ''' Reader for the embedded resources. Each call takes a resource name and its schema, and both
    ''' the size table and the text table are loaded through it.
    ''' </summary>
    Protected miXml As New clsXml
    ''' <summary>
    ''' Size table with one row per B×H×L. Its columns Q50, N, VWN and KV are read by calculaLinea
    ''' and Vw_cLim. It is loaded once in the constructor and not modified afterwards.
    ''' </summary>
    Private Modelos As DataTable
    ''' <summary>
    ''' Texts for the current language only. cargaTextos rebuilds this table each time Idioma is
    ''' set.
    ''' </summary>
    Private textos As DataTable
    ''' <summary>
    ''' Results accumulate here across llenaModelos calls until Iniciame replaces the list.
    ''' </summary>
    Private _lista As New List(Of CnvDTO)
    Private _lengua As String = "EN"
    ''' <summary>
    ''' The x fields hold comparator codes for seleccion (0 equal, 1 at most, 2 at least), paired
    ''' with miBase, miAlto and miLargo. miTotal counts the sizes tried and miConteo the sizes that
    ''' gave a result.
    ''' </summary>
    Private miBase, miBasex, miAlto, miAltox, miLargo, miLargox, miVw, miAltitud, miConteo, miTotal As Integer
    Private miTew, miTsw, miTr As Double
    Private miModelo As String = "CNV"
    Private miMensaje As String = ""
    ''' <summary>
    ''' Only calculaLinea sets this, and only to True. Iniciame clears it.
    ''' </summary>
    Private miDifATW As Boolean

    Public Sub New()
        ' Tables(1) is the second table of the loaded DataSet. Every lookup in this class depends
        ' on that table being the size table.
        Modelos = miXml.leeXML("SelroLix.ModelosCNV.xml", "SelroLix.ModelosCNV.xsd").Tables(1)
        cargaTextos()
    End Sub
    Private Sub cargaTextos()
        Dim t As DataTable = miXml.leeXML("SelroLix.TextosCNV.xml", "SelroLix.TextosCNV.xsd").Tables(1)
        ' Clone copies only the schema, so textos starts empty and then receives just the rows of
        ' the chosen language.
        textos = t.Clone
        ' Quotes are doubled so that an apostrophe in the language code cannot break the Select
        ' filter. A Nothing language is treated as an empty code.
        For Each f As DataRow In t.Select(String.Format("Idioma = '{0}'", If(_lengua, "").Replace("'", "''")))
            textos.ImportRow(f)
        Next
    End Sub

#Region "Propiedades"
    Private Function lista(col As String) As List(Of String)
        ' Each value is converted to Integer before Distinct and OrderBy, so sizes sort
        ' numerically (200 before 1000) and repeats across rows collapse. The values become
        ' strings only at the end.
        Return Modelos.AsEnumerable.Select(Function(r) CInt(r(col))).Distinct.OrderBy(Function(x) x).Select(Function(x) CStr(x)).ToList
    End Function
    Public ReadOnly Property bases As List(Of String) Implements ICNV.bases
        Get
            Return lista("B")
        End Get
    End Property
    Public ReadOnly Property alturas As List(Of String) Implements ICNV.alturas
        Get
            Return lista("H")
        End Get
    End Property
    Public ReadOnly Property longitudes As List(Of String) Implements ICNV.longitudes
        Get
            Return lista("L")
        End Get
    End Property
    Public WriteOnly Property Altitud As Integer Implements ICNV.Altitud
        Set(value As Integer)
            miAltitud = value
        End Set
    End Property
    ''' <summary>
    ''' Default range is 0 to 3000. The class stores it but never checks Altitud against it.
    ''' </summary>
    Public Property AltitudLim As Double() = {0, 3000} Implements ICNV.AltitudLim
    Public WriteOnly Property Alto As Integer Implements ICNV.Alto
        Set(value As Integer)
            miAlto = value
        End Set
    End Property
    Public WriteOnly Property Altox As Integer Implements ICNV.Altox
        Set(value As Integer)
            miAltox = value
        End Set
    End Property
    ''' <summary>
    ''' Each limit getter builds a new array, so a caller that changes the returned array does not
    ''' affect later calls.
    ''' </summary>
    Public ReadOnly Property Atw_cLim As Double() Implements ICNV.Atw_cLim
        Get
            Return {2, 30}
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements ICNV.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public WriteOnly Property Basex As Integer Implements ICNV.Basex
        Set(value As Integer)
            miBasex = value
        End Set
    End Property
    Public WriteOnly Property Base As Integer Implements ICNV.Base
        Set(value As Integer)
            miBase = value
        End Set
    End Property
    Public WriteOnly Property Largo As Integer Implements ICNV.Largo
        Set(value As Integer)
            miLargo = value
        End Set
    End Property
    Public WriteOnly Property Largox As Integer Implements ICNV.Largox
        Set(value As Integer)
            miLargox = value
        End Set
    End Property
    Public ReadOnly Property Mensaje As String Implements ICNV.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public WriteOnly Property Modelo As String Implements ICNV.Modelo
        Set(value As String)
            miModelo = value
        End Set
    End Property
    Public ReadOnly Property Tew_cLim As Double() Implements ICNV.Tew_cLim
        Get
            Return {30, 90}
        End Get
    End Property
    Public WriteOnly Property Tewc As Double Implements ICNV.Tewc
        Set(value As Double)
            miTew = value
        End Set
    End Property
    Public ReadOnly Property Total As Integer Implements ICNV.Total
        Get
            Return miTotal
        End Get
    End Property
    Public ReadOnly Property Traum_cLim As Double() Implements ICNV.Traum_cLim
        Get
            Return {5, 30}
        End Get
    End Property
    Public WriteOnly Property Traumc As Double Implements ICNV.Traumc
        Set(value As Double)
            miTr = value
        End Set
    End Property
    Public ReadOnly Property Tsw_cLim As Double() Implements ICNV.Tsw_cLim
        Get
            Return {20, 85}
        End Get
    End Property
    Public WriteOnly Property Tswc As Double Implements ICNV.Tswc
        Set(value As Double)
            miTsw = value
        End Set
    End Property
    Public WriteOnly Property Vwc As Integer Implements ICNV.Vwc
        Set(value As Integer)
            miVw = value
        End Set
    End Property
    Public WriteOnly Property Idioma As String Implements ICNV.Idioma
        Set(value As String)
            _lengua = value
            ' The new language takes effect at once for descriptions built afterwards. Results
            ' already in _lista keep the TEXTO they were built with.
            cargaTextos()
        End Set
    End Property
    ''' <summary>Verdadero si algún caudal calculado quedó fuera de sus límites y se ajustó, de modo que el salto del agua no es el pedido.</summary>
    Public ReadOnly Property diferenciaATW As Boolean Implements ICNV.diferenciaATW
        Get
            Return miDifATW
        End Get
    End Property
    ''' <summary>
    ''' When above 0, this becomes the order length of every result. Otherwise each result uses its
    ''' own L.
    ''' </summary>
    Public Property LG As Integer Implements ICNV.LG
    Public Property Patas As String = "" Implements ICNV.Patas
    Public Property PosicionConexiones As String = "" Implements ICNV.PosicionConexiones
    Public Property Ejecucion As String = "" Implements ICNV.Ejecucion
    Public Property Rejilla As String = "" Implements ICNV.Rejilla
    Public Property SoporteRejilla As String = "" Implements ICNV.SoporteRejilla
    Public Property Tapa As String = "" Implements ICNV.Tapa
    Public Property Aislamiento As String = "" Implements ICNV.Aislamiento
    Public Property Boca As String = "" Implements ICNV.Boca
    Public Property BocaDiametro As String = "" Implements ICNV.BocaDiametro
    Public Property Control As String = "" Implements ICNV.Control
    Public Property CnxHidraulica As String = "" Implements ICNV.CnxHidraulica
    Public Property PosicionCarcasa As String = "S" Implements ICNV.PosicionCarcasa
    Public Property RegHidraulica As String = "" Implements ICNV.RegHidraulica
    Public ReadOnly Property getCNV As List(Of CnvDTO) Implements ICNV.getCNV
        Get
            Return _lista
        End Get
    End Property
#End Region

#Region "Métodos"
    Public Sub Iniciame() Implements ICNV.Iniciame
        ' Call this before a new search, because llenaModelos only adds to the counters and the
        ' list. Nothing else clears miDifATW or miMensaje.
        miConteo = 0 : miTotal = 0 : miDifATW = False : miMensaje = ""
        _lista = New List(Of CnvDTO)
    End Sub

    ''' <summary>Compara según x: 0 igual, 1 menor o igual, 2 mayor o igual; 0 como valor no filtra.</summary>
    Private Shared Function cumple(valor As Integer, pedido As Integer, x As Integer) As Boolean
        ' A request of 0 matches any value, so a dimension that was never set does not filter.
        If pedido = 0 Then Return True
        Select Case x
            Case 1 : Return valor <= pedido
            Case 2 : Return valor >= pedido
            Case Else : Return valor = pedido
        End Select
    End Function
    ''' <summary>
    ''' Any other string, including Nothing, returns 0, which means an exact comparison.
    ''' </summary>
    Private Shared Function comparador(c As String) As Integer
        Select Case c
            Case "<=" : Return 1
            Case ">=" : Return 2
            Case Else : Return 0
        End Select
    End Function

    Private Function seleccion() As List(Of DataRow)
        ' Applies the three stored size requests with their comparator codes. For example,
        ' miBase=300 with miBasex=2 keeps rows with B of at least 300, while dimensions left at 0
        ' let every row pass.
        Return Modelos.AsEnumerable.Where(Function(r) cumple(CInt(r("B")), miBase, miBasex) AndAlso cumple(CInt(r("H")), miAlto, miAltox) AndAlso cumple(CInt(r("L")), miLargo, miLargox)).ToList
    End Function

    ''' <summary>Caudal de agua {mínimo, máximo, nominal} en l/h del tamaño B×H×L (o el primero que cumpla los comparadores).</summary>
    Public Function Vw_cLim(B As Integer, H As Integer, L As Integer, Optional cB As String = Nothing, Optional cH As String = Nothing, Optional cL As String = Nothing) As Integer() Implements ICNV.Vw_cLim
        ' Returns the first matching row in file order. With exact comparisons that is the row of
        ' that size; with <= or >= the chosen row depends on the row order in the XML.
        Dim r = Modelos.AsEnumerable.FirstOrDefault(Function(x) cumple(CInt(x("B")), B, comparador(cB)) AndAlso cumple(CInt(x("H")), H, comparador(cH)) AndAlso cumple(CInt(x("L")), L, comparador(cL)))
        ' An unknown size gives zeros. Any positive flow then counts as above the maximum in
        ' calculaLinea and lineaValida.
        If r Is Nothing Then Return {0, 0, 0}
        Dim n As Double = CDbl(r("VWN"))
        ' The limits are a quarter of and four times the nominal flow VWN. For example, VWN=200
        ' gives {50, 800, 200}.
        Return {CInt(Math.Round(0.25 * n)), CInt(Math.Round(4 * n)), CInt(Math.Round(n))}
    End Function

    Public Sub llenaModelos() Implements ICNV.llenaModelos
        ' Every selected size is tried, and miTotal counts it even when calculaLinea rejects it.
        For Each k As DataRow In seleccion()
            miTotal += 1
            Dim d As CnvDTO = calculaLinea(k)
            If d IsNot Nothing Then
                _lista.Add(d)
                miConteo += 1
            End If
        Next
        ' The message "0" marks a search in which no size produced a result.
        If miConteo = 0 Then miMensaje = "0"
    End Sub

    ''' <summary>Potencia con la diferencia media logarítmica entre el agua (tew → tsw) y la sala.</summary>
    Private Function potencia(q50 As Double, n As Double, tsw As Double) As Double
        ' d1 and d2 are how much warmer than the room the water is at the inlet and at the outlet.
        Dim d1 As Double = miTew - miTr, d2 As Double = tsw - miTr
        ' If the water is not warmer than the room at either end, there is no heat output and
        ' calculaLinea drops the size.
        If d1 <= 0 OrElse d2 <= 0 Then Return 0
        ' When both differences are nearly equal, the logarithmic formula would divide by
        ' log(1)=0, so d1 is used directly. Example: inlet 70, outlet 60 and room 20 give d1=50,
        ' d2=40 and ΔTlm = 10/ln(1.25) ≈ 44.8.
        Dim dtlm As Double = If(Math.Abs(d1 - d2) < 0.001, d1, (d1 - d2) / Math.Log(d1 / d2))
        ' Scales the rated output to the actual mean difference. With Q50=1000 and N=1.3, the
        ' example above gives 1000·0.896^1.3 ≈ 867.
        Return q50 * (dtlm / 50) ^ n
    End Function

    Private Function calculaLinea(k As DataRow) As CnvDTO
        Dim q50 As Double = CDbl(k("Q50")), n As Double = CDbl(k("N"))
        ' A given water flow (Vwc above 0) selects the flow-driven case. Otherwise the requested
        ' outlet temperature from Tswc drives the solution.
        Dim porCaudal As Boolean = miVw > 0
        Dim tsw As Double = miTsw, vw As Double = miVw
        ' Flow limits of this exact size. They are used below to flag flows that fall outside
        ' them.
        Dim lim() As Integer = Vw_cLim(k("B"), k("H"), k("L"))
        ' tsw and vw are passed to Resuelve and read afterwards. They feed the stored outlet
        ' temperature, the flow check and the pressure drop.
        Dim q As Double = clsBateriaAgua.Resuelve(
            Function(c)
                ' El salto depende de la potencia: se itera hasta que ambos casan.
                Dim t2 As Double = miTew - 5
                Dim qq As Double = 0
                ' Fixed-point loop: the output fixes the outlet temperature t2 through the flow c
                ' and CeAgua, and t2 in turn fixes the output. It starts 5 below the inlet
                ' temperature and always runs 50 rounds, with no convergence test.
                For i As Integer = 1 To 50
                    ' Math.Max keeps the outlet at least 0.1 above the room. This keeps d2
                    ' positive, so a large first drop cannot make potencia return 0.
                    qq = potencia(q50, n, Math.Max(t2, miTr + 0.1))
                    t2 = miTew - qq / (clsBateriaAgua.CeAgua * c)
                Next
                Return qq
            End Function, miTew, tsw, vw, porCaudal, True)
        ' A size with no output, such as water cooler than the room, is dropped. llenaModelos then
        ' counts it only in miTotal.
        If q <= 0 Then Return Nothing
        ' A flow outside the size's limits keeps the result but raises diferenciaATW for the whole
        ' search.
        If vw < lim(0) OrElse vw > lim(1) Then miDifATW = True
        Dim d As New CnvDTO With {.MODELO = miModelo, .B = CStr(k("B")), .H = CStr(k("H")), .L = CStr(k("L")),
            .GAMA = miModelo, .ANCHURA = CStr(k("B")), .LN = CStr(k("L")), .LG = CStr(If(LG > 0, LG, CInt(k("L")))),
            .CARCASA = PosicionCarcasa, .SOPORTEREJILLA = SoporteRejilla, .REJILLA = Rejilla, .BOCA = Boca,
            .BOCADIAMETRO = BocaDiametro, .POSICIONCONEXIONES = PosicionConexiones, .CNXHIDRAULICA = CnxHidraulica,
            .REGHIDRAULICA = RegHidraulica, .CONTROL = Control, .EJECUCION = Ejecucion, .AISLAMIENTO = Aislamiento,
            .PATASNIVELACION = Patas, .TAPA = Tapa, .TRAUM_C = miTr, .TEW_C = miTew, .TSW_C = Math.Round(tsw, 1),
            .VW_C = CInt(Math.Round(vw)), .QK_C = Math.Round(q), .ATW_C = Math.Round(miTew - tsw, 1), .ALTITUD = miAltitud}
        ' Pressure drop scales from the rated KV at nominal flow with exponent 1.8. For example,
        ' twice VWN gives 2^1.8 ≈ 3.48 times KV.
        d.APW_C = Math.Round(CDbl(k("KV")) * (vw / CDbl(k("VWN"))) ^ 1.8, 1)
        ' Passes H, LG and B in the order creaMedidas expects them. LG is not padded here.
        d.MEDIDAS = creaMedidas(Boca, d.H, d.LG, d.B)
        ' The code must be built before the text, because Descripcion works from the code string.
        d.CODIGO = codigo(d)
        d.TEXTO = Descripcion(d.CODIGO)
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        d.PG = ""
        Return d
    End Function

    ''' <summary>Orden de los campos del código. El dibujo de SLImgLW (cnvPic) lee la rejilla en el
    ''' campo 8, la boca en el 10, su diámetro en el 11 y la posición de las conexiones en el 12.</summary>
    Private Shared ReadOnly CamposCodigo() As String = {"MODELO", "B", "H", "LG", "CARCASA", "EJECUCION", "AISLAMIENTO", "SOPORTEREJILLA", "REJILLA",
        "TAPA", "BOCA", "BOCADIAMETRO", "POSICIONCONEXIONES", "CNXHIDRAULICA", "REGHIDRAULICA", "CONTROL", "PATASNIVELACION"}

    Private Function codigo(d As CnvDTO) As String
        ' Reads each field by reflection, so every name in CamposCodigo must be a CnvDTO property
        ' or GetProperty returns Nothing and GetValue fails. LG is padded to four digits (800
        ' becomes 0800), and Nothing becomes an empty field.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(c = "LG", CStr(d.LG).PadLeft(4, "0"c), If(CStr(GetType(CnvDTO).GetProperty(c).GetValue(d)), ""))))
    End Function
    Public Function creaCodigo(l As DataRow) As String Implements ICNV.creaCodigo
        ' Builds the same layout from a table row, such as a row of getModelos, whose columns
        ' carry the CnvDTO property names. DBNull becomes an empty field, and this overload must
        ' keep the same field order as codigo.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(c = "LG", CStr(l(c)).PadLeft(4, "0"c), CStr(If(IsDBNull(l(c)), "", l(c))))))
    End Function
    ''' <summary>Tabla con una columna por campo de CnvDTO y una fila por resultado.</summary>
    Public Function getModelos() As DataTable Implements ICNV.getModelos
        ' Built fresh from _lista on every call, so changes to the returned table do not reach the
        ' stored results.
        Dim dt As New DataTable("CNV")
        Dim props = GetType(CnvDTO).GetProperties()
        For Each p In props
            dt.Columns.Add(p.Name, p.PropertyType)
        Next
        For Each d In _lista
            ' Values are taken in the same property order as the columns, and Nothing becomes
            ' DBNull.
            dt.Rows.Add(props.Select(Function(p) If(p.GetValue(d), DBNull.Value)).ToArray)
        Next
        Return dt
    End Function
    ''' <summary>Una fila es válida si da potencia y su caudal de agua está dentro de los límites de su tamaño.</summary>
    Public Function lineaValida(linACT As DataRow) As Boolean Implements ICNV.lineaValida
        ' Re-derives the limits from the row's own B, H and L, so the row must hold these columns
        ' as numbers.
        Dim lim() As Integer = Vw_cLim(CInt(linACT("B")), CInt(linACT("H")), CInt(linACT("L")))
        ' Both limits are inclusive. With VWN=200, a VW_C of 50 or 800 passes and 801 fails.
        Return CDbl(linACT("QK_C")) > 0 AndAlso CInt(linACT("VW_C")) >= lim(0) AndAlso CInt(linACT("VW_C")) <= lim(1)
    End Function
    Public Function sacaTexto(l As DataRow) As String Implements ICNV.sacaTexto
        Return Descripcion(creaCodigo(l))
    End Function
    Public Function revisaLG(l As DataRow) As Integer Implements ICNV.revisaLG
        ' The minimum order length is the nominal length L of the row.
        Return CInt(l("L"))
    End Function
    Public Function creaMedidas(Boca As String, H As String, LG As String, B As String) As String Implements ICNV.creaMedidas
        ' For example, B=200, H=90, LG=1000 and Boca P1 give "B=200 H=90 LG=1000 P1". An empty
        ' Boca or P0 adds nothing.
        Return String.Format("B={0} H={1} LG={2}{3}", B, H, LG, If(String.IsNullOrEmpty(Boca) OrElse Boca = "P0", "", " " & Boca))
    End Function
    Public Function Descripcion(codigo As String) As String Implements ICNV.Descripcion
        ' Fields are read by position after splitting on hyphens, so option values must not
        ' contain hyphens or later fields are misread. Fields beyond CamposCodigo are ignored.
        Dim s() As String = codigo.Split("-"c)
        Dim partes As New List(Of String)
        For i As Integer = 0 To Math.Min(s.Length, CamposCodigo.Length) - 1
            Select Case CamposCodigo(i)
                Case "B", "H", "LG"
                    ' Dimensions are written as numbers in mm. Val reads 0800 as 800.
                    partes.Add(String.Format("{0}={1} mm", CamposCodigo(i), CInt(Val(s(i)))))
                Case Else
                    ' Looks up the text by field name and option value in the current language. An
                    ' unknown option, or one with empty text, is left out of the description.
                    Dim r() As DataRow = textos.Select(String.Format("Var = '{0}' AND Opc = '{1}'", CamposCodigo(i), s(i).Replace("'", "''")))
                    If r.Length > 0 AndAlso Not String.IsNullOrEmpty(CStr(r(0)("Texto"))) Then partes.Add(CStr(r(0)("Texto")))
            End Select
        Next
        Return String.Join(", ", partes)
    End Function
#End Region
End Class
End Namespace
