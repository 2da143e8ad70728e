Imports SelroLix.CNVA.DTOs
Imports SelroLix.calculo
Imports SelroLix.gen

Namespace CNVA
''' <summary>
''' Convector activo de suelo CNVA: para cada longitud del modelo elegido (altura y nivel sonoro) y
''' cada velocidad del ventilador calcula calefacción, refrigeración, aire primario y ruido. Los
''' datos de cada longitud están en SelroLix.ModelosCNVA.xml (caudal de aire, UA de la batería a
''' caudal nominal, caudales de agua nominales, pérdida de carga y espectro) y los textos en
''' SelroLix.TextosCNVA.xml.
''' </summary>
Public Class clsCNVA
    Implements ICNVA

    ''' <summary>
    ''' Reader for the embedded model and text resources.
    ''' </summary>
    Protected miXml As New clsXml
    ''' <summary>
    ''' Used only to combine the octave bands into LWA.
    ''' </summary>
    Protected calGen As New clsGeneral
    ''' <summary>
    ''' Rows are filtered by filas on MODELO, NL and BATERIA and sorted by LONGITUD.
    ''' </summary>
    Private Modelos As DataTable
    Private textos As DataTable
    ''' <summary>
    ''' Table form of _listCnva. It is rebuilt at the end of llenaModelos and returned by
    ''' getModelos.
    ''' </summary>
    Private dtModelos As DataTable
    Private _listCnva As New List(Of CnvaDTO)
    Private _lengua As String = "EN"

    Public Sub New()
        Modelos = miXml.leeXML("SelroLix.ModelosCNVA.xml", "SelroLix.ModelosCNVA.xsd").Tables(1)
        cargaTextos()
        ' Starts as an empty table with no columns until the first llenaModelos.
        dtModelos = New DataTable("CNVA")
    End Sub

    Private Sub cargaTextos()
        Dim t As DataTable = miXml.leeXML("SelroLix.TextosCNVA.xml", "SelroLix.TextosCNVA.xsd").Tables(1)
        textos = t.Clone
        ' Only rows of the chosen language are copied into the cloned, empty schema. Quotes are
        ' doubled for the filter.
        For Each f As DataRow In t.Select(String.Format("Idioma = '{0}'", If(_lengua, "").Replace("'", "''")))
            textos.ImportRow(f)
        Next
    End Sub

#Region "Propiedades"
    Public WriteOnly Property Idioma As String Implements ICNVA.Idioma
        Set(value As String)
            _lengua = value
            ' The texts reload at once. Texts already stored in results are not rebuilt.
            cargaTextos()
        End Set
    End Property
    ''' <summary>
    ''' Given water flows. calculaLinea copies them into locals before solving, so the properties
    ''' keep the given values.
    ''' </summary>
    Public Property CW_C As Double Implements ICNVA.CW_C
    Public Property CW_F As Double Implements ICNVA.CW_F
    Public ReadOnly Property getModelos As DataTable Implements ICNVA.getModelos
        Get
            Return dtModelos
        End Get
    End Property
    Public ReadOnly Property getCNVA As List(Of CnvaDTO) Implements ICNVA.getCNVA
        Get
            Return _listCnva
        End Get
    End Property
    Public Property Grupo As String = "CNVA" Implements ICNVA.Grupo
    Public Property HR_C As Double Implements ICNVA.HR_C
    Public Property HR_CLim As Double() = {10, 90} Implements ICNVA.HR_CLim
    Public Property HR_F As Double Implements ICNVA.HR_F
    Public Property HR_FLim As Double() = {10, 90} Implements ICNVA.HR_FLim
    Public Property HRP_C As Double Implements ICNVA.HRP_C
    Public Property HRP_CLim As Double() = {10, 90} Implements ICNVA.HRP_CLim
    Public Property HRP_F As Double Implements ICNVA.HRP_F
    Public Property HRP_FLim As Double() = {10, 90} Implements ICNVA.HRP_FLim
    Public Property TEW_C As Double Implements ICNVA.TEW_C
    Public Property TEW_CLim As Double() = {30, 90} Implements ICNVA.TEW_CLim
    Public Property TEW_F As Double Implements ICNVA.TEW_F
    Public Property TEW_FLim As Double() = {5, 20} Implements ICNVA.TEW_FLim
    Public Property Total As Integer Implements ICNVA.Total
    Public Property TPR_C As Double Implements ICNVA.TPR_C
    Public Property TPR_CLim As Double() = {-10, 40} Implements ICNVA.TPR_CLim
    Public Property TPR_F As Double Implements ICNVA.TPR_F
    Public Property TPR_FLim As Double() = {10, 40} Implements ICNVA.TPR_FLim
    Public Property TR_C As Double Implements ICNVA.TR_C
    Public Property TR_CLim As Double() = {10, 30} Implements ICNVA.TR_CLim
    Public Property TR_F As Double Implements ICNVA.TR_F
    Public Property TR_FLim As Double() = {18, 35} Implements ICNVA.TR_FLim
    Public Property TSW_C As Double Implements ICNVA.TSW_C
    Public Property TSW_CLim As Double() = {20, 85} Implements ICNVA.TSW_CLim
    Public Property TSW_F As Double Implements ICNVA.TSW_F
    Public Property TSW_FLim As Double() = {7, 25} Implements ICNVA.TSW_FLim
    ''' <summary>
    ''' R skips the heating block and C skips the cooling block in calculaLinea. Any other value,
    ''' including the default A, computes both.
    ''' </summary>
    Public Property Uso As String = "A" Implements ICNVA.Uso
    Public Property Vpr As Integer Implements ICNVA.Vpr
    Public Property Vprls As Double Implements ICNVA.Vprls
    Public Property Vr As Integer Implements ICNVA.Vr
    Public Property Vrls As Double Implements ICNVA.Vrls
    ''' <summary>
    ''' Fan percentages tried when no air flow is given. Values outside 1 to 100 are ignored.
    ''' </summary>
    Public Property Vuso As List(Of Integer) = New List(Of Integer) Implements ICNVA.Vuso
    Public Property Contador As Integer Implements ICNVA.Contador
    ''' <summary>
    ''' Compared as a string with the MODELO column, and passed as the height in the measures text.
    ''' </summary>
    Public Property Modelo As Integer Implements ICNVA.Modelo
    Public Property LG As Integer Implements ICNVA.LG
    ''' <summary>
    ''' Sound level key. filas treats Nothing as 0.
    ''' </summary>
    Public Property NL As String = "0" Implements ICNVA.NL
    Public Property Patas As String = "" Implements ICNVA.Patas
    Public Property PosicionConexiones As String = "" Implements ICNVA.PosicionConexiones
    Public Property Ejecucion As String = "" Implements ICNVA.Ejecucion
    Public Property Rejilla As String = "" Implements ICNVA.Rejilla
    Public Property SoporteRejilla As String = "" Implements ICNVA.SoporteRejilla
    Public Property Tapa As String = "" Implements ICNVA.Tapa
    Public Property Aislamiento As String = "" Implements ICNVA.Aislamiento
    Public Property Altitud As Integer Implements ICNVA.Altitud
    Public Property AltitudLim As Double() = {0, 3000} Implements ICNVA.AltitudLim
    ''' <summary>
    ''' Coil option. It filters rows in llenaModelos and in the water-flow getters, and it forms
    ''' part of the code.
    ''' </summary>
    Public Property Bateria As String = "2" Implements ICNVA.Bateria
    Public Property Boca As String = "" Implements ICNVA.Boca
    Public Property BocaDiametro As String = "" Implements ICNVA.BocaDiametro
    Public Property Bomba As String = "" Implements ICNVA.Bomba
    ''' <summary>0: el caudal de agua es dato; 1: el salto de temperatura del agua es dato.</summary>
    Public Property calculoPor As Integer Implements ICNVA.calculoPor
    Public Property Control As String = "" Implements ICNVA.Control
    Public Property CnxHidraulica As String = "" Implements ICNVA.CnxHidraulica
    Public Property PosicionCarcasa As String = "S" Implements ICNVA.PosicionCarcasa
    Public Property RegHidraulica As String = "" Implements ICNVA.RegHidraulica

    Private Function filas(modelo As String, nl As String, Optional bateria As String = Nothing) As DataRow()
        ' Both keys are string comparisons with quotes doubled. Rows come back sorted by LONGITUD,
        ' so callers use r(0) as the first length and the last element as the last length.
        Dim f As String = String.Format("MODELO = '{0}' AND NL = '{1}'", If(modelo, "").Replace("'", "''"), If(nl, "0").Replace("'", "''"))
        ' Without a coil value, rows of every coil pass. VRVal and VRLim therefore look across all
        ' coils.
        If bateria IsNot Nothing Then f &= String.Format(" AND BATERIA = '{0}'", bateria.Replace("'", "''"))
        Return Modelos.Select(f, "LONGITUD")
    End Function

    ''' <summary>Caudal de aire nominal (m³/h, 100 %) de la longitud más corta del modelo.</summary>
    Public ReadOnly Property VRVal(Modelo As String, Optional nl As String = "0") As Double Implements ICNVA.VRVal
        Get
            Dim r = filas(Modelo, nl)
            ' Returns 0 when no row matches.
            Return If(r.Length = 0, 0, CDbl(r(0)("VR")))
        End Get
    End Property
    ''' <summary>Del 20 % de la longitud más corta al 100 % de la más larga.</summary>
    Public ReadOnly Property VRLim(Modelo As String, Optional nl As String = "0") As Double() Implements ICNVA.VRLim
        Get
            Dim r = filas(Modelo, nl)
            If r.Length = 0 Then Return {0, 0}
            ' For example, VR of 150 on the first row and 600 on the last gives {30, 600}.
            Return {Math.Round(0.2 * CDbl(r(0)("VR"))), CDbl(r(r.Length - 1)("VR"))}
        End Get
    End Property
    Public ReadOnly Property CW_FVal(Modelo As String, bateria As String, Optional nl As String = "0") As Double Implements ICNVA.CW_FVal
        Get
            Dim r = filas(Modelo, nl, bateria)
            ' Nominal cooling water flow CWK of the first length, or 0 when nothing matches.
            Return If(r.Length = 0, 0, CDbl(r(0)("CWK")))
        End Get
    End Property
    Public ReadOnly Property CW_CVal(Modelo As String, bateria As String, Optional nl As String = "0") As Double Implements ICNVA.CW_CVal
        Get
            Dim r = filas(Modelo, nl, bateria)
            Return If(r.Length = 0, 0, CDbl(r(0)("CWH")))
        End Get
    End Property
    Public ReadOnly Property CW_CLim(Modelo As String, bateria As String, Optional nl As String = "0") As Double() Implements ICNVA.CW_CLim
        Get
            Dim v As Double = CW_CVal(Modelo, bateria, nl)
            ' A quarter of to four times the nominal flow. For example, CWH=300 gives {75, 1200},
            ' and no matching row gives {0, 0}.
            Return {Math.Round(0.25 * v), Math.Round(4 * v)}
        End Get
    End Property
    Public ReadOnly Property CW_FLim(Modelo As String, bateria As String, Optional nl As String = "0") As Double() Implements ICNVA.CW_FLim
        Get
            Dim v As Double = CW_FVal(Modelo, bateria, nl)
            Return {Math.Round(0.25 * v), Math.Round(4 * v)}
        End Get
    End Property
#End Region

#Region "Métodos"
    Public Sub Iniciame() Implements ICNVA.Iniciame
        ' Needed before a new run, because llenaModelos only adds to the counters and the list.
        Contador = 0
        Total = 0
        _listCnva = New List(Of CnvaDTO)
        dtModelos = New DataTable("CNVA")
    End Sub

    ''' <summary>
    ''' Una fila por longitud y velocidad. Con Vr (m³/h) o Vrls (l/s) la velocidad es la que da ese
    ''' caudal en cada longitud (del 20 al 100 %); si no, las de Vuso (100 % si está vacía). Con LG
    ''' solo entra la mayor longitud que cabe en LG.
    ''' </summary>
    Public Sub llenaModelos() Implements ICNVA.llenaModelos
        ' Rows of the chosen model, sound level and coil, in LONGITUD order.
        Dim lineas As New List(Of DataRow)(filas(CStr(Modelo), NL, Bateria))
        If LG > 0 Then
            ' With an order length, only coil lengths that fit are kept, and the last of them is
            ' taken as the longest. If none fits, no row is computed.
            lineas = lineas.Where(Function(r) CInt(r("LONGITUD")) <= LG).ToList
            If lineas.Count > 0 Then lineas = New List(Of DataRow) From {lineas.Last}
        End If
        ' Vr in m³/h takes priority. Otherwise Vrls in l/s is multiplied by 3.6, so 50 l/s gives
        ' 180 m³/h.
        Dim caudal As Double = If(Vr > 0, Vr, Vrls * 3.6)
        For Each k As DataRow In lineas
            Dim pcts As New List(Of Double)
            If caudal > 0 Then
                ' The same air flow means a different fan percentage for each length. For example,
                ' 180 m³/h on a length with VR 300 is 60 %. Below 20 % or above 100 %, that length
                ' gets no row.
                Dim p As Double = caudal / CDbl(k("VR")) * 100
                If p >= 20 AndAlso p <= 100 Then pcts.Add(p)
            ElseIf Vuso IsNot Nothing AndAlso Vuso.Count > 0 Then
                ' Each valid percentage in Vuso produces its own row for every length.
                pcts.AddRange(Vuso.Where(Function(x) x > 0 AndAlso x <= 100).Select(Function(x) CDbl(x)))
            Else
                pcts.Add(100)
            End If
            For Each p As Double In pcts
                ' Total counts every attempt, while Contador counts only the rows calculaLinea
                ' returns.
                Total += 1
                Dim d As CnvaDTO = calculaLinea(k, p)
                If d IsNot Nothing Then
                    _listCnva.Add(d)
                    Contador += 1
                End If
            Next
        Next
        ' The table is rebuilt from the whole list, so it also contains results of earlier runs
        ' that Iniciame has not cleared.
        dtModelos = aTabla(_listCnva)
    End Sub

    Private Function calculaLinea(k As DataRow, pct As Double) As CnvaDTO
        Dim d As New CnvaDTO
        Dim f As Double = pct / 100
        ' Air flow, speed and power scale with the fan fraction f: linearly for flow and RPM, and
        ' cubically for power.
        Dim v As Double = CDbl(k("VR")) * f
        Dim nv As Double = CDbl(k("NV"))
        ' calculoPor 0 passes the water flow as given. Any other value lets the outlet temperature
        ' drive the solution.
        Dim porCaudal As Boolean = (calculoPor = 0)
        d.GRUPO = Grupo : d.MODELO = CStr(Modelo) : d.NL = NL : d.BATERIA = Bateria
        d.LONGITUD = CStr(k("LONGITUD"))
        ' Order length: LG when set, otherwise the coil length.
        d.LG = CStr(If(LG > 0, LG, CInt(k("LONGITUD"))))
        d.CARCASA = PosicionCarcasa : d.SOPORTEREJILLA = SoporteRejilla : d.REJILLA = Rejilla
        d.BOCA = Boca : d.BOCADIAMETRO = BocaDiametro : d.POSICIONCONEXIONES = PosicionConexiones
        d.CNXHIDRAULICA = CnxHidraulica : d.REGHIDRAULICA = RegHidraulica : d.BOMBA = Bomba
        d.CONTROL = Control : d.EJECUCION = Ejecucion : d.AISLAMIENTO = Aislamiento
        d.PATASNIVELACION = Patas : d.TAPA = Tapa : d.ALTITUD = Altitud : d.USO = Uso
        d.VUSO = CInt(Math.Round(pct)) : d.CALCULOPOR = If(porCaudal, "flow", "temp")
        d.VR = CInt(Math.Round(v)) : d.VRLS = Math.Round(v / 3.6, 1)
        d.RPM = CInt(CDbl(k("RPM")) * f)
        ' Cubic fan law plus 1. For example, P=20 at 50 % gives 20·0.125+1 = 3.5, which rounds to
        ' 4.
        d.CONSUMO = CInt(Math.Round(CDbl(k("P")) * f ^ 3 + 1))
        ' Power per unit air flow in kW per m³/s. For example, 4 at 150 m³/h gives 0.004/0.0417 ≈
        ' 0.1.
        d.SFP = Math.Round(d.CONSUMO / 1000 / (v / 3600), 2)
        ' Air flow in m³/s divided by the length in metres times 0.1. For example, 360 m³/h on a
        ' length of 1000 gives 0.1/0.1 = 1.0.
        d.VENTRADA = Math.Round(v / 3600 / (CDbl(k("LONGITUD")) / 1000 * 0.1), 2)
        ' The model number is passed as the height, followed by the coil length and the order
        ' length.
        d.MEDIDAS = creaMedidas(Boca, CStr(Modelo), d.LONGITUD, d.LG)
        ' Primary air flow follows the same rule as the fan flow: m³/h first, otherwise l/s times
        ' 3.6.
        Dim vpri As Double = If(Vpr > 0, Vpr, Vprls * 3.6)
        d.VPR = CInt(Math.Round(vpri)) : d.VPRLS = Math.Round(vpri / 3.6, 1)

        If Uso <> "R" Then
            ' The nominal UH is scaled by f raised to the row's NV, so a slower fan lowers the
            ' coil's transfer.
            Dim ua As Double = CDbl(k("UH")) * f ^ nv
            Dim tw2 As Double = TSW_C, vw As Double = CW_C
            ' Output for water flow c is UA times the inlet-to-room difference, divided by
            ' 1+ua/(2·CeAgua·c). For example, ua=50 with 70 against 20 approaches 2500 at very
            ' large flow and drops as c falls. tw2 and vw are read afterwards as the resulting
            ' outlet temperature and flow.
            Dim q As Double = clsBateriaAgua.Resuelve(Function(c) ua * (TEW_C - TR_C) / (1 + ua / (2 * clsBateriaAgua.CeAgua * c)), TEW_C, tw2, vw, porCaudal, True)
            ' A failed heating result drops the whole row, even when cooling would have succeeded.
            If q <= 0 Then Return Nothing
            d.TEW_C = TEW_C : d.TSW_C = Math.Round(tw2, 1) : d.TR_C = TR_C : d.HRE_C = CInt(HR_C)
            ' Heating has no latent part, so the sensible output equals the total.
            d.CW_C = CInt(Math.Round(vw)) : d.QT_C = Math.Round(q / 1000, 2) : d.QS_C = d.QT_C
            ' The primary air term has the opposite sign from the cooling block, and QTT_C adds it
            ' to the coil output.
            d.QTP_C = Math.Round(-clsBateriaAgua.PotenciaAire(vpri, TPR_C, TR_C) / 1000, 2)
            d.QTT_C = Math.Round(d.QT_C + d.QTP_C, 2)
            d.APW_C = Math.Round(CDbl(k("KVH")) * (vw / CDbl(k("CWH"))) ^ 1.8, 1)
            Dim tsa, hrs As Double
            ' Here q is passed as both the sensible and the total output, unlike cooling, where
            ' the two differ.
            clsBateriaAgua.AireSalida(TR_C, HR_C, q, q, v, Altitud, False, tsa, hrs)
            d.TSA_C = Math.Round(tsa, 1) : d.HRS_C = CInt(hrs)
            d.TPR_C = TPR_C : d.HRP_C = CInt(HRP_C)
        End If
        If Uso <> "C" Then
            ' Cooling uses its own UK, with the same fan-fraction scaling as heating.
            Dim ua As Double = CDbl(k("UK")) * f ^ nv
            Dim tw2 As Double = TSW_F, vw As Double = CW_F
            ' Copied into locals that the lambda below captures.
            Dim alt As Double = Altitud
            Dim tr As Double = TR_F, hr As Double = HR_F
            Dim potencia As Func(Of Double, Double) =
                Function(c)
                    ' The sensible part uses the same UA form as heating, with room temperature
                    ' minus inlet water temperature.
                    Dim qs As Double = ua * (tr - TEW_F) / (1 + ua / (2 * clsBateriaAgua.CeAgua * c))
                    ' Mean water temperature: the inlet plus half the rise for the flow c.
                    Dim tmw As Double = TEW_F + qs / (2 * clsBateriaAgua.CeAgua * c)
                    ' Adds the latent part from Latente. It receives the room state, the sensible
                    ' output, the air flow, the mean water temperature plus 1, and the altitude.
                    Return qs + clsBateriaAgua.Latente(tr, hr, qs, v, tmw + 1, alt)
                End Function
            Dim qt As Double = clsBateriaAgua.Resuelve(potencia, TEW_F, tw2, vw, porCaudal, False)
            If qt <= 0 Then Return Nothing
            ' The sensible output is recomputed with the flow vw read after Resuelve, because the
            ' lambda does not keep its last value.
            Dim qsf As Double = ua * (tr - TEW_F) / (1 + ua / (2 * clsBateriaAgua.CeAgua * vw))
            d.TEW_F = TEW_F : d.TSW_F = Math.Round(tw2, 1) : d.TR_F = TR_F : d.HRE_F = CInt(HR_F)
            d.CW_F = CInt(Math.Round(vw)) : d.QT_F = Math.Round(qt / 1000, 2) : d.QS_F = Math.Round(qsf / 1000, 2)
            d.QTP_F = Math.Round(clsBateriaAgua.PotenciaAire(vpri, TPR_F, TR_F) / 1000, 2)
            d.QTT_F = Math.Round(d.QT_F + d.QTP_F, 2)
            ' Pressure drop scales with the cooling flow against the nominal CWK, with exponent
            ' 1.8.
            d.APW_F = Math.Round(CDbl(k("KVK")) * (vw / CDbl(k("CWK"))) ^ 1.8, 1)
            Dim tsa, hrs As Double
            clsBateriaAgua.AireSalida(TR_F, HR_F, qsf, qt, v, Altitud, True, tsa, hrs)
            d.TSA_F = Math.Round(tsa, 1) : d.HRS_F = CInt(hrs)
            d.TPR_F = TPR_F : d.HRP_F = CInt(HRP_F)
        End If

        ' Escala scales each octave band with the fan fraction, and LWA then combines the eight
        ' bands.
        d.F63 = clsBateriaAgua.Escala(k("F63"), f, 1) : d.F125 = clsBateriaAgua.Escala(k("F125"), f, 1)
        d.F250 = clsBateriaAgua.Escala(k("F250"), f, 1) : d.F500 = clsBateriaAgua.Escala(k("F500"), f, 1)
        d.F1000 = clsBateriaAgua.Escala(k("F1000"), f, 1) : d.F2000 = clsBateriaAgua.Escala(k("F2000"), f, 1)
        d.F4000 = clsBateriaAgua.Escala(k("F4000"), f, 1) : d.F8000 = clsBateriaAgua.Escala(k("F8000"), f, 1)
        d.LWA = calGen.DBA(d.F63, d.F125, d.F250, d.F500, d.F1000, d.F2000, d.F4000, d.F8000)

        ' The code must exist before the text, because the text is derived from it.
        d.CODIGO = creaCodigo(d)
        d.TEXTO = sacaTexto(d)
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        d.PG = ""
        Return d
    End Function

    ''' <summary>
    ''' Column names and types follow the CnvaDTO properties, so creaCodigo(DataRow) and
    ''' sacaTexto(DataRow) can read rows of getModelos. Nothing becomes DBNull.
    ''' </summary>
    Private Shared Function aTabla(lista As List(Of CnvaDTO)) As DataTable
        Dim dt As New DataTable("CNVA")
        Dim props = GetType(CnvaDTO).GetProperties()
        For Each p In props
            dt.Columns.Add(p.Name, p.PropertyType)
        Next
        For Each d In lista
            dt.Rows.Add(props.Select(Function(p) If(p.GetValue(d), DBNull.Value)).ToArray)
        Next
        Return dt
    End Function

    ''' <summary>Orden de los campos del código, separados por guiones. El dibujo de SLImgLW (CnvaPic)
    ''' lee la rejilla en el campo 8, la boca en el 10, su diámetro en el 11 y la posición de las
    ''' conexiones en el 12.</summary>
    Private Shared ReadOnly CamposCodigo() As String = {"GRUPO", "MODELO", "NL", "BATERIA", "LG", "CARCASA", "EJECUCION", "SOPORTEREJILLA",
        "REJILLA", "TAPA", "BOCA", "BOCADIAMETRO", "POSICIONCONEXIONES", "CNXHIDRAULICA", "REGHIDRAULICA", "BOMBA", "CONTROL",
        "AISLAMIENTO", "PATASNIVELACION"}

    Private Function creaCodigo(d As CnvaDTO) As String
        ' Every name in CamposCodigo must be a CnvaDTO property. LG is padded to four digits (800
        ' becomes 0800), and Nothing becomes an empty field.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(c = "LG", CStr(d.LG).PadLeft(4, "0"c), If(CStr(GetType(CnvaDTO).GetProperty(c).GetValue(d)), ""))))
    End Function
    Private Function sacaTexto(d As CnvaDTO) As String
        Return Descripcion(creaCodigo(d))
    End Function

    Public Function creaCodigo(l As DataRow) As String Implements ICNVA.creaCodigo
        ' Same field order as the CnvaDTO overload, read from the row's columns. DBNull becomes an
        ' empty field.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(c = "LG", CStr(l(c)).PadLeft(4, "0"c), CStr(If(IsDBNull(l(c)), "", l(c))))))
    End Function
    Public Function sacaTexto(l As DataRow) As String Implements ICNVA.sacaTexto
        Return Descripcion(creaCodigo(l))
    End Function

    ''' <summary>Longitud mínima de pedido (LG) de la fila: su longitud de batería.</summary>
    Public Function revisaLG(l As DataRow) As Integer Implements ICNVA.revisaLG
        ' Returns the coil length LONGITUD of the row.
        Return CInt(l("LONGITUD"))
    End Function

    ''' <summary>
    ''' Texto de un código: el de cada campo (Var = nombre del campo, Opc = su valor) en el idioma
    ''' elegido; la longitud se escribe en mm.
    ''' </summary>
    Public Function Descripcion(codigo As String) As String Implements ICNVA.Descripcion
        ' Fields are read by position, so option values must not contain hyphens or later fields
        ' are misread. Fields beyond CamposCodigo are ignored.
        Dim s() As String = codigo.Split("-"c)
        Dim partes As New List(Of String)
        For i As Integer = 0 To Math.Min(s.Length, CamposCodigo.Length) - 1
            If CamposCodigo(i) = "LG" Then
                ' Only the order length is written as a number. Val reads 0800 as 800.
                partes.Add(String.Format("LG={0} mm", CInt(Val(s(i)))))
                Continue For
            End If
            Dim r() As DataRow = textos.Select(String.Format("Var = '{0}' AND Opc = '{1}'", CamposCodigo(i), s(i).Replace("'", "''")))
            ' Options with no text, or with empty text, in the current language are left out.
            If r.Length > 0 AndAlso Not String.IsNullOrEmpty(CStr(r(0)("Texto"))) Then partes.Add(CStr(r(0)("Texto")))
        Next
        Return String.Join(", ", partes)
    End Function

    ''' <summary>Medidas: altura, longitud de batería y longitud de pedido, y la boca de aire primario si tiene.</summary>
    Public Function creaMedidas(boca As String, Modelo As String, l As String, lg As String) As String Implements ICNVA.creaMedidas
        ' For example, model 90, length 1000, LG 1100 and boca P2 give "H=90 L=1000 LG=1100 P2".
        ' An empty boca or P0 adds nothing.
        Return String.Format("H={0} L={1} LG={2}{3}", Modelo, l, lg, If(String.IsNullOrEmpty(boca) OrElse boca = "P0", "", " " & boca))
    End Function
#End Region

End Class
End Namespace
