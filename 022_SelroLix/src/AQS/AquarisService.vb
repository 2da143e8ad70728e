Imports System.IO
Imports System.Xml.Serialization
Imports SelroLix.AQS.DTOs
Imports SelroLix.calculo
Imports SelroLix.gen
Imports SelroLix.XMLServices

Namespace AQS
''' <summary>
''' Filas de SelroLix.AquarisTermico.xml (elementos tbl_AQS_Termico).
''' </summary>
<XmlRoot("dataroot")>
Public Class AquarisTermicosDTO
    ''' <summary>
    ''' Each repeated tbl_AQS_Termico element directly under dataroot becomes one AquarisTermicoDTO
    ''' in this list, with no wrapping element around the rows.
    ''' </summary>
    <XmlElement("tbl_AQS_Termico", GetType(AquarisTermicoDTO))>
    Public Property AquarisTermicosList As List(Of AquarisTermicoDTO)
End Class

''' <summary>
''' Fan coil de conducto AQUARIS. El punto de trabajo del ventilador sale de las curvas de
''' SelroLix.AquarisCurvas.xml (por tamaño, batería y filtro: modelo "AQS-EC-tamaño-batería-filtro")
''' con dos de caudal, presión y tensión; la batería, de la regresión de
''' SelroLix.AquarisTermico.xml; el ruido, de los espectros a 10 V de SelroLix.AquarisRuidos.xml
''' (impulsión d, aspiración a, carcasa r) escalados con la tensión.
''' </summary>
Public Class AquarisService
    Implements IAquarisService

    ''' <summary>
    ''' Reads the curve and noise tables in the constructor; the thermal and text files go through
    ''' XmlSerializer instead.
    ''' </summary>
    Protected miXml As New clsXml
    ''' <summary>
    ''' Supplies the A-weighted total (DBA) used by dba and reRuido.
    ''' </summary>
    Protected calGen As New clsGeneral
    Private _XMLService As IXMLService = New XMLService
    ''' <summary>
    ''' The four data caches below are filled once in the constructor and only read afterwards, so
    ''' every calculation on one instance uses the same loaded data.
    ''' </summary>
    Private Termicos As List(Of AquarisTermicoDTO)
    Private Textos As List(Of AquarisTextoDTO)
    Private Curvas As DataTable
    Private Ruidos As DataTable
    ''' <summary>
    ''' Replaced at the start of every llenaModelos call and given at most one row, so callers see
    ''' only the last calculation.
    ''' </summary>
    Private _lista As New List(Of AquarisDTO)

    ''' <summary>
    ''' Defaults: uso "R" runs only the cooling battery, "VZUV" means flow and voltage are given,
    ''' "DL" sends all noise to the room.
    ''' </summary>
    Private miUso As String = "R", miNW As String = "", miCalculoPor As String = "flow", miEntra As String = "VZUV", miConducto As String = "DL"
    ''' <summary>
    ''' Inputs set only through the write-only properties below and read by llenaModelos, bateria
    ''' and ruido; flow, humidity and water flow are whole numbers.
    ''' </summary>
    Private miAltura As Integer, miVzu As Integer, miHr_H As Integer, miVw_H As Integer, miHr_K As Integer, miVw_K As Integer
    Private miVelocidad, miPs, miTw1_H, miTw2_H, miTr_H, miTw1_K, miTw2_K, miTr_K As Double
    Private miSystemkurve As Boolean

    ''' <summary>
    ''' Loads the four embedded data files in order; if any load or parse fails, the exception
    ''' leaves the constructor and no instance is made.
    ''' </summary>
    Public Sub New()
        Using reader As New StreamReader(_XMLService.loadXML("SelroLix.AquarisTermico.xml"))
            Termicos = DirectCast(New XmlSerializer(GetType(AquarisTermicosDTO)).Deserialize(reader), AquarisTermicosDTO).AquarisTermicosList
        End Using
        Using reader As New StreamReader(_XMLService.loadXML("SelroLix.AquarisTextos.xml"))
            Textos = DirectCast(New XmlSerializer(GetType(AquarisTextosDTO(Of AquarisTextoDTO))).Deserialize(reader), AquarisTextosDTO(Of AquarisTextoDTO)).AquarisTextosList
        End Using
        ' Only the second table of each DataSet returned by leeXML is kept; the first is not used
        ' here.
        Curvas = miXml.leeXML("SelroLix.AquarisCurvas.xml", "SelroLix.AquarisCurvas.xsd").Tables(1)
        Ruidos = miXml.leeXML("SelroLix.AquarisRuidos.xml", "SelroLix.AquarisRuidos.xsd").Tables(1)
    End Sub

#Region "Propiedades"
    ''' <summary>
    ''' Familia, Gama, Tamano, Instalacion and Filtro build the curve key and the thermal lookup;
    ''' the remaining option strings only reach the code and the text.
    ''' </summary>
    Public Property Familia As String = "AQS" Implements IAquarisService.Familia
    Public Property Gama As String = "EC" Implements IAquarisService.Gama
    Public Property Tamano As Integer Implements IAquarisService.Tamano
    ''' <summary>
    ''' "L4" or "4" selects the four-row battery in bateriaNum; the default "R1" and any other value
    ''' give 2.
    ''' </summary>
    Public Property Instalacion As String = "R1" Implements IAquarisService.Instalacion
    Public Property Montaje As String = "" Implements IAquarisService.Montaje
    Public Property PosCnxHidra As String = "" Implements IAquarisService.PosCnxHidra
    Public Property VALFR As String = "" Implements IAquarisService.VALFR
    Public Property VALCL As String = "" Implements IAquarisService.VALCL
    Public Property Actuador As String = "" Implements IAquarisService.Actuador
    Public Property PosCnxElec As String = "" Implements IAquarisService.PosCnxElec
    Public Property Bandeja As String = "" Implements IAquarisService.Bandeja
    Public Property Bomba As String = "" Implements IAquarisService.Bomba
    Public Property MarcoBoca As String = "" Implements IAquarisService.MarcoBoca
    Public Property Filtro As String = "C1" Implements IAquarisService.Filtro
    Public Property Aspiracion As String = "1" Implements IAquarisService.Aspiracion
    Public Property Regulacion As String = "" Implements IAquarisService.Regulacion
    ''' <summary>
    ''' The write-only setters just store the value; nothing is checked against the limit arrays
    ''' further down.
    ''' </summary>
    Public WriteOnly Property Uso As String Implements IAquarisService.Uso
        Set(value As String)
            miUso = value
        End Set
    End Property
    Public WriteOnly Property NWoperator As String Implements IAquarisService.NWoperator
        Set(value As String)
            miNW = value
        End Set
    End Property
    Public WriteOnly Property AlturaMar As Integer Implements IAquarisService.AlturaMar
        Set(value As Integer)
            miAltura = value
        End Set
    End Property
    Public WriteOnly Property Velocidad As Double Implements IAquarisService.Velocidad
        Set(value As Double)
            miVelocidad = value
        End Set
    End Property
    Public WriteOnly Property Ps As Double Implements IAquarisService.Ps
        Set(value As Double)
            miPs = value
        End Set
    End Property
    Public WriteOnly Property Vzu As Integer Implements IAquarisService.Vzu
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property CalculoPor As String Implements IAquarisService.CalculoPor
        Set(value As String)
            miCalculoPor = value
        End Set
    End Property
    Public WriteOnly Property Entra As String Implements IAquarisService.Entra
        Set(value As String)
            miEntra = value
        End Set
    End Property
    Public WriteOnly Property Systemkurve As Boolean Implements IAquarisService.Systemkurve
        Set(value As Boolean)
            miSystemkurve = value
        End Set
    End Property
    Public WriteOnly Property Conducto As String Implements IAquarisService.Conducto
        Set(value As String)
            miConducto = value
        End Set
    End Property
    Public WriteOnly Property Tw1_H As Double Implements IAquarisService.Tw1_H
        Set(value As Double)
            miTw1_H = value
        End Set
    End Property
    Public WriteOnly Property Tw2_H As Double Implements IAquarisService.Tw2_H
        Set(value As Double)
            miTw2_H = value
        End Set
    End Property
    Public WriteOnly Property Tr_H As Double Implements IAquarisService.Tr_H
        Set(value As Double)
            miTr_H = value
        End Set
    End Property
    Public WriteOnly Property Hr_H As Integer Implements IAquarisService.Hr_H
        Set(value As Integer)
            miHr_H = value
        End Set
    End Property
    Public WriteOnly Property Vw_H As Integer Implements IAquarisService.Vw_H
        Set(value As Integer)
            miVw_H = value
        End Set
    End Property
    Public WriteOnly Property Tw1_K As Double Implements IAquarisService.Tw1_K
        Set(value As Double)
            miTw1_K = value
        End Set
    End Property
    Public WriteOnly Property Tw2_K As Double Implements IAquarisService.Tw2_K
        Set(value As Double)
            miTw2_K = value
        End Set
    End Property
    Public WriteOnly Property Tr_K As Double Implements IAquarisService.Tr_K
        Set(value As Double)
            miTr_K = value
        End Set
    End Property
    Public WriteOnly Property Hr_K As Integer Implements IAquarisService.Hr_K
        Set(value As Integer)
            miHr_K = value
        End Set
    End Property
    Public WriteOnly Property Vw_K As Integer Implements IAquarisService.Vw_K
        Set(value As Integer)
            miVw_K = value
        End Set
    End Property
    Public ReadOnly Property GetAquarisList As List(Of AquarisDTO) Implements IAquarisService.GetAquarisList
        Get
            Return _lista
        End Get
    End Property
    ''' <summary>
    ''' Ranges offered to callers; this class never reads them itself, and llenaModelos checks only
    ''' the curve's own voltage range and a positive flow.
    ''' </summary>
    Public ReadOnly Property AltitudLim As Double() = {0, 3000} Implements IAquarisService.AltitudLim
    Public ReadOnly Property TW1_KLim As Double() = {5, 20} Implements IAquarisService.TW1_KLim
    Public ReadOnly Property TW2_KLim As Double() = {7, 25} Implements IAquarisService.TW2_KLim
    Public ReadOnly Property TR_KLim As Double() = {18, 35} Implements IAquarisService.TR_KLim
    Public ReadOnly Property HR_KLim As Double() = {10, 90} Implements IAquarisService.HR_KLim
    Public ReadOnly Property VW_KLim As Double() = {50, 5000} Implements IAquarisService.VW_KLim
    Public ReadOnly Property TW1_HLim As Double() = {30, 90} Implements IAquarisService.TW1_HLim
    Public ReadOnly Property TW2_HLim As Double() = {20, 85} Implements IAquarisService.TW2_HLim
    Public ReadOnly Property TR_HLim As Double() = {5, 30} Implements IAquarisService.TR_HLim
    Public ReadOnly Property HR_HLim As Double() = {10, 90} Implements IAquarisService.HR_HLim
    Public ReadOnly Property VW_HLim As Double() = {50, 5000} Implements IAquarisService.VW_HLim
    Public ReadOnly Property PsLim As Integer() = {0, 250} Implements IAquarisService.PsLim
    Public ReadOnly Property VzuLim As Double() = {100, 3000} Implements IAquarisService.VzuLim
    Public ReadOnly Property VoltLim As Double() = {2, 10} Implements IAquarisService.VoltLim
    ''' <summary>
    ''' Selects which language rows sacaTexto takes from the texts file.
    ''' </summary>
    Public Property Idioma As String = "EN" Implements IAquarisService.Idioma
#End Region

#Region "Curvas"
    Private ReadOnly Property bateriaNum As Integer
        Get
            Return If(Instalacion = "L4" OrElse Instalacion = "4", 4, 2)
        End Get
    End Property
    ''' <summary>
    ''' Example: Gama "EC", Tamano 5, Instalacion "R1" and Filtro "C1" give "AQS-EC-5-2-C1".
    ''' </summary>
    Private Function claveModelo() As String
        Return String.Format("AQS-{0}-{1}-{2}-{3}", Gama, Tamano, bateriaNum, Filtro)
    End Function
    ''' <summary>
    ''' Every row of the model becomes one curve point; apostrophes are doubled so the name stays a
    ''' valid DataTable filter literal. No rows give Nothing, which the callers turn into 0 or an
    ''' empty list.
    ''' </summary>
    Private Function curva(Modelo As String) As clsCurvaVentilador
        Dim filas() As DataRow = Curvas.Select(String.Format("MODELO = '{0}'", Modelo.Replace("'", "''")))
        If filas.Length = 0 Then Return Nothing
        Return New clsCurvaVentilador(filas.Select(Function(r) New clsCurvaVentilador.Punto With {
            .Velocidad = CDbl(r("VELOCIDAD")), .VlMax = CDbl(r("VLMAX")),
            .Mp = {CDbl(r("MP0")), CDbl(r("MP1")), CDbl(r("MP2"))}, .Mw = {CDbl(r("MW0")), CDbl(r("MW1")), CDbl(r("MW2"))}}))
    End Function

    ''' <summary>Presión máxima (caudal nulo) a la tensión dada; 0 toma la tensión máxima.</summary>
    Public Function PsMaxDatosCurva(Modelo As String, Optional velocidad As Double = 0) As Double Implements IAquarisService.PsMaxDatosCurva
        ' Zero flow on the curve is the highest pressure the fan reaches at that voltage.
        Dim c = curva(Modelo)
        If c Is Nothing Then Return 0
        Return c.Ps(0, If(velocidad = 0, c.VelocidadMax, velocidad))
    End Function
    ''' <summary>Caudal máximo (presión nula) a la tensión dada; 0 toma la tensión máxima.</summary>
    Public Function VzuMaxGradoRegresion(Modelo As String, Optional velocidad As Double = 0) As Double Implements IAquarisService.VzuMaxGradoRegresion
        Dim c = curva(Modelo)
        If c Is Nothing Then Return 0
        Return c.VlMax(If(velocidad = 0, c.VelocidadMax, velocidad))
    End Function
    ''' <summary>Caudal a presión nula con la tensión mínima.</summary>
    Public Function VzuMin(Modelo As Integer, Instalacion As String, Filtro As String) As Double Implements IAquarisService.VzuMin
        ' The third part of the key is the argument exactly as passed, not derived through
        ' bateriaNum, so it has to match the battery count the curve rows use (for example "2"),
        ' not an installation code like "R1".
        Dim c = curva(String.Format("AQS-{0}-{1}-{2}-{3}", Gama, Modelo, Instalacion, Filtro))
        If c Is Nothing Then Return 0
        Return Math.Round(c.VlMax(c.VelocidadMin))
    End Function
#End Region

#Region "Cálculo"
    Public Sub llenaModelos() Implements IAquarisService.llenaModelos
        ' Cleared first, so each early exit below leaves an empty list instead of a stale row.
        _lista = New List(Of AquarisDTO)
        Dim c = curva(claveModelo())
        If c Is Nothing Then Exit Sub
        ' Any miEntra value outside the three cases leaves all three values as given, with no
        ' solving.
        Dim v As Double = miVzu, ps As Double = miPs, u As Double = miVelocidad
        ' Two of flow, pressure and voltage are known; the third comes from the curve: voltage
        ' from flow and pressure, pressure from flow and voltage, or flow from pressure and
        ' voltage.
        Select Case miEntra
            Case "VZUPS"
                u = c.Velocidad(v, ps)
            Case "VZUV"
                ' A flow above the zero-pressure flow at that voltage has no working point, so no
                ' row is produced.
                If v > c.VlMax(u) Then Exit Sub
                ps = c.Ps(v, u)
            Case "PSV"
                v = c.Caudal(ps, u)
        End Select
        ' Rejects a voltage outside the curve's own range or a flow that is zero or negative,
        ' which also keeps the SFP division below from dividing by zero.
        If u < c.VelocidadMin OrElse u > c.VelocidadMax OrElse v <= 0 Then Exit Sub

        ' VELOCIDAD keeps one decimal of the voltage, while VOLTIOS rounds it to a whole number.
        Dim d As New AquarisDTO With {.FAMILIA = Familia, .GAMA = Gama, .TAMANO = CStr(Tamano), .MODELO = String.Format("AQS-{0}-{1}", Gama, Tamano),
            .INSTALACION = Instalacion, .MONTAJE = Montaje, .POSCNXHIDRA = PosCnxHidra, .VALFR = VALFR, .VALCL = VALCL,
            .ACTUADOR = Actuador, .POSCNXELEC = PosCnxElec, .BANDEJA = Bandeja, .BOMBA = Bomba, .MARCOBOCA = MarcoBoca,
            .FILTRO = Filtro, .ALTITUD = miAltura, .USO = miUso, .CALCULOPOR = miCalculoPor,
            .VELOCIDAD = Math.Round(u, 1), .PS = CInt(Math.Round(ps)), .VZU = CInt(Math.Round(v)), .VOLTIOS = CInt(Math.Round(u))}
        d.POTENCIA = CInt(Math.Round(c.Potencia(v, u)))
        ' Uses the already rounded power: 300 W at a flow of 1800 gives 0.3 / 0.5 = 0.6.
        d.SFP = Math.Round(d.POTENCIA / 1000 / (v / 3600), 2)
        d.MEDIDAS = String.Format("AQS-{0}", Tamano)
        ' Any value other than "temp" keeps porCaudal true; the flag only selects the solving mode
        ' inside Resuelve.
        Dim porCaudal As Boolean = (miCalculoPor <> "temp")

        ' "C" runs only heating, "R" only cooling, and any other value runs both. A battery that
        ' finds no regression row or no positive capacity drops the whole row.
        If miUso <> "C" Then
            If Not bateria(d, "R", v, porCaudal) Then Exit Sub
        End If
        If miUso <> "R" Then
            If Not bateria(d, "C", v, porCaudal) Then Exit Sub
        End If
        ' ruido has to run first because reRuido reads the discharge and suction bands it fills.
        ruido(d, u)
        reRuido(d)
        d.CODIGO = creaCodigo(d)
        d.CODIGOGRID = d.CODIGO
        d.TEXTO = sacaTexto(d)
        ' Stamps the row with the version of the assembly that computed it.
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        _lista.Add(d)
    End Sub

    ''' <summary>Refrigeración ("R", campos _K) o calefacción ("C", campos _H) con la regresión del tamaño.</summary>
    Private Function bateria(d As AquarisDTO, uso As String, v As Double, porCaudal As Boolean) As Boolean
        ' The thermal rows are keyed by size without the battery count, which is matched
        ' separately. The row with Q = "T" gives qt, and an optional Q = "S" row gives qs.
        Dim Modelo As String = String.Format("AQS-{0}-{1}", Gama, Tamano)
        Dim tT = Termicos.FirstOrDefault(Function(t) t.Modelo = Modelo AndAlso t.Uso = uso AndAlso t.Bateria = bateriaNum AndAlso t.Q = "T")
        If tT Is Nothing Then Return False
        Dim calor As Boolean = (uso = "C")
        Dim tw1 As Double = If(calor, miTw1_H, miTw1_K), tr As Double = If(calor, miTr_H, miTr_K)
        Dim hr As Double = If(calor, miHr_H, miHr_K)
        Dim tw2 As Double = If(calor, miTw2_H, miTw2_K), vw As Double = If(calor, miVw_H, miVw_K)
        ' Difference between water inlet and air temperature, always positive: cooling 7 and 27
        ' give 20, heating 70 and 20 give 50.
        Dim m As Double = Math.Abs(tw1 - tr)
        Dim qt As Double = clsBateriaAgua.Resuelve(Function(c) clsBateriaAgua.Regresion(tT, v, c, m, hr), tw1, tw2, vw, porCaudal, calor)
        If qt <= 0 Then Return False
        ' For heating, sensible equals total. For cooling, the sensible regression is capped at
        ' the total, and the total is kept if there is no "S" row.
        Dim qs As Double = qt
        If Not calor Then
            Dim tS = Termicos.FirstOrDefault(Function(t) t.Modelo = Modelo AndAlso t.Uso = uso AndAlso t.Bateria = bateriaNum AndAlso t.Q = "S")
            If tS IsNot Nothing Then qs = Math.Min(clsBateriaAgua.Regresion(tS, v, vw, m, hr), qt)
        End If
        Dim tl2, hr2 As Double
        ' Fills tl2 and hr2, declared just before; Not calor marks the cooling case for the
        ' outlet-air calculation.
        clsBateriaAgua.AireSalida(tr, hr, qs, qt, v, miAltura, Not calor, tl2, hr2)
        ' Water-side pressure drop is quadratic in water flow. For example, coefficients 1, 0.01
        ' and 0.00001 with vw 1000 give 1 + 10 + 10 = 21.
        Dim paw As Double = Math.Round(tT.Pb0 + tT.Pn1 * vw + tT.Pc1 * vw ^ 2, 1)
        If calor Then
            d.TW1_H = tw1 : d.TW2_H = Math.Round(tw2, 1) : d.TR_H = tr : d.HR_H = CInt(hr) : d.VW_H = CInt(Math.Round(vw))
            ' Capacities are divided by 1000 and kept to two decimals, so 4567 becomes 4.57.
            d.QT_H = Math.Round(qt / 1000, 2) : d.QS_H = Math.Round(qs / 1000, 2) : d.PAW_H = paw : d.TL2_H = Math.Round(tl2, 1) : d.HR2_H = CInt(hr2)
        Else
            d.TW1_K = tw1 : d.TW2_K = Math.Round(tw2, 1) : d.TR_K = tr : d.HR_K = CInt(hr) : d.VW_K = CInt(Math.Round(vw))
            d.QT_K = Math.Round(qt / 1000, 2) : d.QS_K = Math.Round(qs / 1000, 2) : d.PAW_K = paw : d.TL2_K = Math.Round(tl2, 1) : d.HR2_K = CInt(hr2)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Column names of the eight octave bands; their order is the index order used by suma, dba and
    ''' every F-field assignment.
    ''' </summary>
    Private Shared ReadOnly Bandas() As String = {"F63", "F125", "F250", "F500", "F1000", "F2000", "F4000", "F8000"}

    ''' <summary>
    ''' Takes the first matching row and scales each band from the 10 V data to voltage u. A missing
    ''' row gives eight zeros rather than an error.
    ''' </summary>
    Private Function espectro(tipo As String, u As Double) As Double()
        Dim r() As DataRow = Ruidos.Select(String.Format("MODELO = 'AQS-{0}-{1}' AND TIPO = '{2}'", Gama, Tamano, tipo))
        If r.Length = 0 Then Return New Double(7) {}
        Return Bandas.Select(Function(b) CDbl(clsBateriaAgua.Escala(CDbl(r(0)(b)), u, 10))).ToArray
    End Function
    ''' <summary>
    ''' Adds spectra band by band as energies: 60 and 60 dB give 10·log10(2·10^6) ≈ 63.01, rounded
    ''' to 63. A zero band still counts as 0 dB, so three all-zero spectra give 10·log10(3) ≈ 5.
    ''' </summary>
    Private Shared Function suma(ParamArray e()() As Double) As Double()
        Dim s(7) As Double
        For i As Integer = 0 To 7
            Dim t As Double = 0
            For Each x In e
                t += 10 ^ (x(i) / 10)
            Next
            s(i) = Math.Round(10 * Math.Log10(t))
        Next
        Return s
    End Function
    ''' <summary>
    ''' Passes the bands to DBA in order from 63 Hz to 8000 Hz.
    ''' </summary>
    Private Function dba(b() As Double) As Integer
        Return calGen.DBA(b(0), b(1), b(2), b(3), b(4), b(5), b(6), b(7))
    End Function

    ''' <summary>
    ''' Impulsión libre (DL): todo el ruido va a la sala (LWA). Impulsión con conducto (DC): la
    ''' impulsión (d) y la aspiración con la carcasa (ar). Los dos con conducto (CC): impulsión (d),
    ''' aspiración (a) y carcasa (r).
    ''' </summary>
    Private Sub ruido(d As AquarisDTO, u As Double)
        ' All three spectra are built whatever the duct mode; each case below uses only the ones
        ' it needs.
        Dim ed = espectro("d", u), ea = espectro("a", u), er = espectro("r", u)
        ' "DL" puts the sum of all three in the room fields. "DC" combines suction and casing into
        ' the ar fields. Any other value keeps suction and casing apart.
        Select Case miConducto
            Case "DL"
                Dim t = suma(ed, ea, er)
                d.F63 = t(0) : d.F125 = t(1) : d.F250 = t(2) : d.F500 = t(3) : d.F1000 = t(4) : d.F2000 = t(5) : d.F4000 = t(6) : d.F8000 = t(7) : d.LWA = dba(t)
            Case "DC"
                Dim t = suma(ea, er)
                d.F63ar = t(0) : d.F125ar = t(1) : d.F250ar = t(2) : d.F500ar = t(3) : d.F1000ar = t(4) : d.F2000ar = t(5) : d.F4000ar = t(6) : d.F8000ar = t(7) : d.LWAar = dba(t)
            Case Else
                d.F63a = ea(0) : d.F125a = ea(1) : d.F250a = ea(2) : d.F500a = ea(3) : d.F1000a = ea(4) : d.F2000a = ea(5) : d.F4000a = ea(6) : d.F8000a = ea(7) : d.LWAa = dba(ea)
                d.F63r = er(0) : d.F125r = er(1) : d.F250r = er(2) : d.F500r = er(3) : d.F1000r = er(4) : d.F2000r = er(5) : d.F4000r = er(6) : d.F8000r = er(7) : d.LWAr = dba(er)
        End Select
        ' In "DL" the discharge fields are left as they were, because the discharge noise is
        ' already in the room total.
        If miConducto <> "DL" Then
            d.F63d = ed(0) : d.F125d = ed(1) : d.F250d = ed(2) : d.F500d = ed(3) : d.F1000d = ed(4) : d.F2000d = ed(5) : d.F4000d = ed(6) : d.F8000d = ed(7) : d.LWAd = dba(ed)
        End If
    End Sub

    ''' <summary>
    ''' Ruido final con los plenums: impulsión menos la atenuación del plenum de impulsión (PI_) y
    ''' aspiración menos la del plenum de retorno (PR_). Sin plenum, sus bandas quedan a 0 y el
    ''' total es LWA.
    ''' </summary>
    Public Sub reRuido(ByRef Mdl As AquarisDTO) Implements IAquarisService.reRuido
        ' Public and ByRef so a caller can run it again after setting plenum codes and
        ' attenuations. Each band is the source band minus the plenum's band, and the total is
        ' then A-weighted again; with no plenum code the bands are zero and the total is LWA.
        With Mdl
            If String.IsNullOrEmpty(.PI_CODIGO) Then
                .F_f63I = 0 : .F_f125I = 0 : .F_f250I = 0 : .F_f500I = 0 : .F_f1000I = 0 : .F_f2000I = 0 : .F_f4000I = 0 : .F_f8000I = 0 : .F_LWAI = .LWA
            Else
                .F_f63I = .F63d - .PI_F63 : .F_f125I = .F125d - .PI_F125 : .F_f250I = .F250d - .PI_F250 : .F_f500I = .F500d - .PI_F500
                .F_f1000I = .F1000d - .PI_F1000 : .F_f2000I = .F2000d - .PI_F2000 : .F_f4000I = .F4000d - .PI_F4000 : .F_f8000I = .F8000d - .PI_F8000
                .F_LWAI = calGen.DBA(.F_f63I, .F_f125I, .F_f250I, .F_f500I, .F_f1000I, .F_f2000I, .F_f4000I, .F_f8000I)
            End If
            If String.IsNullOrEmpty(.PR_CODIGO) Then
                .F_f63R = 0 : .F_f125R = 0 : .F_f250R = 0 : .F_f500R = 0 : .F_f1000R = 0 : .F_f2000R = 0 : .F_f4000R = 0 : .F_f8000R = 0 : .F_LWAR = .LWA
            Else
                .F_f63R = .F63a - .PR_F63 : .F_f125R = .F125a - .PR_F125 : .F_f250R = .F250a - .PR_F250 : .F_f500R = .F500a - .PR_F500
                .F_f1000R = .F1000a - .PR_F1000 : .F_f2000R = .F2000a - .PR_F2000 : .F_f4000R = .F4000a - .PR_F4000 : .F_f8000R = .F8000a - .PR_F8000
                .F_LWAR = calGen.DBA(.F_f63R, .F_f125R, .F_f250R, .F_f500R, .F_f1000R, .F_f2000R, .F_f4000R, .F_f8000R)
            End If
        End With
    End Sub
#End Region

#Region "Código y texto"
    ''' <summary>
    ''' Order sets the order of the code parts. Both methods below skip FAMILIA and GAMA, because
    ''' MODELO already carries them.
    ''' </summary>
    Private Shared ReadOnly CamposCodigo() As String = {"FAMILIA", "GAMA", "MODELO", "INSTALACION", "MONTAJE", "POSCNXHIDRA", "VALFR", "VALCL",
        "ACTUADOR", "POSCNXELEC", "BANDEJA", "BOMBA", "MARCOBOCA", "FILTRO"}

    Public Function creaCodigo(l As AquarisDTO) As String Implements IAquarisService.creaCodigo
        ' Looks up each property by its name through reflection, so a DTO property renamed without
        ' updating this list makes GetProperty return Nothing and the call fail. Empty options
        ' stay as empty parts: MODELO "AQS-EC-5", INSTALACION "R1", FILTRO "C1" and nothing else
        ' give "AQS-EC-5-R1----------C1".
        Return String.Join("-", CamposCodigo.Skip(2).Select(Function(c) If(CStr(GetType(AquarisDTO).GetProperty(c).GetValue(l)), "")))
    End Function
    ''' <summary>El texto de cada opción (Var = campo, Opc = valor) en el idioma elegido.</summary>
    Public Function sacaTexto(l As AquarisDTO) As String Implements IAquarisService.sacaTexto
        ' Each field is matched by language, field name and value, including an empty value.
        ' Fields with no matching text, or with an empty text, add nothing, so the result can be
        ' empty.
        Dim partes As New List(Of String)
        For Each c As String In CamposCodigo.Skip(2)
            Dim valor As String = If(CStr(GetType(AquarisDTO).GetProperty(c).GetValue(l)), "")
            Dim t = Textos.FirstOrDefault(Function(x) x.Idioma = Idioma AndAlso x.Var = c AndAlso x.Opc = valor)
            If t IsNot Nothing AndAlso Not String.IsNullOrEmpty(t.Texto) Then partes.Add(t.Texto)
        Next
        Return String.Join(", ", partes)
    End Function
#End Region
End Class
End Namespace
