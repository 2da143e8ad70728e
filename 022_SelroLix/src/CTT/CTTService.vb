Imports System.IO
Imports System.Xml.Serialization
Imports SelroLix.CTT.DTOs
Imports SelroLix.calculo
Imports SelroLix.XMLServices

Namespace CTT
''' <summary>
''' Cassette de agua CTT. Por tamaño (Gama 6 u 8; 0 calcula todos) el caudal de aire y la potencia
''' del motor son polinomios de la tensión de control (SelroLix.CTTMotor.xml), el ruido se
''' interpola entre las tensiones medidas (SelroLix.CTTRuido.xml) y la batería sale de la
''' regresión de SelroLix.CTTTermico.xml.
''' </summary>
Public Class CTTService
    Implements ICttService

    ''' <summary>
    ''' Supplies the stream for each embedded resource that lee deserializes in the constructor.
    ''' </summary>
    Private _XMLService As IXMLService = New XMLService
    ''' <summary>
    ''' Motor rows hold one row per size, matched by Modelo in the form "CTT-" followed by the size
    ''' number, such as "CTT-6".
    ''' </summary>
    Private Motores As List(Of CttMotorDTO)
    ''' <summary>
    ''' Noise rows can hold several rows per Modelo, each measured at a different control voltage V;
    ''' espectro interpolates between them.
    ''' </summary>
    Private Ruidos As List(Of CttRuidoDTO)
    ''' <summary>
    ''' Thermal rows are selected by Modelo, Uso ("R" or "C") and Q ("T" or "S").
    ''' </summary>
    Private Termicos As List(Of CTTTermicoDTO)
    ''' <summary>
    ''' Text rows are looked up by Idioma, Var (a field name from CamposCodigo) and Opc (that
    ''' field's value).
    ''' </summary>
    Private Textos As List(Of CttTextoDTO)
    ''' <summary>
    ''' llenaModelos replaces this list on every run, so results from an earlier run are discarded.
    ''' </summary>
    Private _lista As New List(Of CttDTO)

    Public Sub New()
        ' All four tables are read once here, and later calculations use these in-memory lists; if
        ' a resource cannot be loaded or deserialized, the exception leaves New.
        Motores = lee(Of CttMotoresDTO(Of CttMotorDTO))("SelroLix.CTTMotor.xml").CttMotoresList
        Ruidos = lee(Of CttRuidosDTO(Of CttRuidoDTO))("SelroLix.CTTRuido.xml").CttRuidosList
        Termicos = lee(Of CTTTermicosDTO(Of CTTTermicoDTO))("SelroLix.CTTTermico.xml").CTTTermicosList
        Textos = lee(Of CttTextosDTO(Of CttTextoDTO))("SelroLix.CTTTextos.xml").CttTextosList
    End Sub
    ''' <summary>
    ''' Deserializes the whole resource into root type T; the Using block disposes the reader, which
    ''' also closes the stream from loadXML.
    ''' </summary>
    Private Function lee(Of T)(recurso As String) As T
        Using reader As New StreamReader(_XMLService.loadXML(recurso))
            Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(reader), T)
        End Using
    End Function

#Region "Propiedades"
    ''' <summary>
    ''' Copied into every result row and used as the first segment of CODIGO.
    ''' </summary>
    Public Property Familia As String = "CTT" Implements ICttService.Familia
    Public Property Gama As Integer Implements ICttService.Gama
    Public Property Alto As String = "" Implements ICttService.Alto
    Public Property Posicion As String = "" Implements ICttService.Posicion
    Public Property Montaje As String = "" Implements ICttService.Montaje
    Public Property DifusorZu As String = "" Implements ICttService.DifusorZu
    Public Property DifusorZuColor As String = "" Implements ICttService.DifusorZuColor
    Public Property Aroma As String = "" Implements ICttService.Aroma
    Public Property DifusorAb As String = "" Implements ICttService.DifusorAb
    Public Property DifusorAbColor As String = "" Implements ICttService.DifusorAbColor
    Public Property BocaAirePosicion As String = "" Implements ICttService.BocaAirePosicion
    Public Property BocaAireDiametro As String = "" Implements ICttService.BocaAireDiametro
    Public Property CnxHidraulicaPos As String = "" Implements ICttService.CnxHidraulicaPos
    Public Property CnxHidraulica As String = "" Implements ICttService.CnxHidraulica
    Public Property RegHidraulica As String = "" Implements ICttService.RegHidraulica
    Public Property CnxElectrica As String = "" Implements ICttService.CnxElectrica
    Public Property Control As String = "" Implements ICttService.Control
    Public Property Bandeja As String = "" Implements ICttService.Bandeja
    Public Property Filtro As String = "" Implements ICttService.Filtro
    ''' <summary>
    ''' "R" computes only the "R" battery and "C" only the "C" battery; any other value computes
    ''' both (see calcula).
    ''' </summary>
    Public Property Uso As String = "R" Implements ICttService.Uso
    ''' <summary>
    ''' Percentages of the flow at VoltLim(1); used only when Vzu and Velocidad are both 0.
    ''' </summary>
    Public Property Vuso As List(Of Integer) = New List(Of Integer) Implements ICttService.Vuso
    ''' <summary>
    ''' Control voltage used directly when Vzu is 0; a value outside VoltLim produces no rows.
    ''' </summary>
    Public Property Velocidad As Double Implements ICttService.Velocidad
    ''' <summary>
    ''' Target air flow; it takes precedence over Velocidad and over the percentages.
    ''' </summary>
    Public Property Vzu As Integer Implements ICttService.Vzu
    ''' <summary>
    ''' Single percentage used when Vuso is empty; 0 falls back to 100.
    ''' </summary>
    Public Property VzuTpc As Integer Implements ICttService.VzuTpc
    ''' <summary>
    ''' Any value other than "temp" sets PorCaudal on clsUnidadAgua.
    ''' </summary>
    Public Property CalculoPor As String = "flow" Implements ICttService.CalculoPor
    Public Property Tw1_H As Double Implements ICttService.Tw1_H
    Public Property Tw2_H As Double Implements ICttService.Tw2_H
    Public Property Tr_H As Double Implements ICttService.Tr_H
    Public Property Hr_H As Integer Implements ICttService.Hr_H
    Public Property Vw_H As Integer Implements ICttService.Vw_H
    Public Property Tw1_K As Double Implements ICttService.Tw1_K
    Public Property Tw2_K As Double Implements ICttService.Tw2_K
    Public Property Tr_K As Double Implements ICttService.Tr_K
    Public Property Hr_K As Integer Implements ICttService.Hr_K
    Public Property Vw_K As Integer Implements ICttService.Vw_K
    ''' <summary>
    ''' Primary air flow; when it is 0, calcula uses VPls * 3.6 instead, so 25 l/s becomes 90.
    ''' </summary>
    Public Property VP As Integer Implements ICttService.VP
    Public Property TP_K As Double Implements ICttService.TP_K
    Public Property HRP_K As Integer Implements ICttService.HRP_K
    Public Property TP_H As Double Implements ICttService.TP_H
    Public Property HRP_H As Integer Implements ICttService.HRP_H
    Public Property AltitudLim As Integer() = {0, 3000} Implements ICttService.AltitudLim
    ''' <summary>Caudal de aire a la tensión máxima (10 V) del tamaño; 0 toma el primero.</summary>
    Public ReadOnly Property VzuVal(gama As String) As Double Implements ICttService.VzuVal
        Get
            ' Val turns a non-numeric gama into 0, which motor treats as a match for any model.
            Dim m = motor(CInt(Val(gama)))
            ' Uses a literal 10 V rather than VoltLim(1); the two agree only while VoltLim keeps
            ' its default.
            Return If(m Is Nothing, 0, Math.Round(caudal(m, 10)))
        End Get
    End Property
    ''' <summary>
    ''' Bounds both the bisection in tension and the filter on candidate voltages in llenaModelos.
    ''' </summary>
    Public Property VoltLim As Double() = {1, 10} Implements ICttService.VoltLim
    Public Property TW1_KLim As Double() = {5, 20} Implements ICttService.TW1_KLim
    Public Property TW2_KLim As Double() = {7, 25} Implements ICttService.TW2_KLim
    Public Property TR_KLim As Double() = {18, 35} Implements ICttService.TR_KLim
    Public Property HR_KLim As Double() = {10, 90} Implements ICttService.HR_KLim
    Public Property VW_KLim As Double() = {50, 3000} Implements ICttService.VW_KLim
    Public Property TW1_HLim As Double() = {30, 90} Implements ICttService.TW1_HLim
    Public Property TW2_HLim As Double() = {20, 85} Implements ICttService.TW2_HLim
    Public Property TR_HLim As Double() = {5, 30} Implements ICttService.TR_HLim
    Public Property HR_HLim As Double() = {10, 90} Implements ICttService.HR_HLim
    Public Property VW_HLim As Double() = {50, 3000} Implements ICttService.VW_HLim
    ''' <summary>
    ''' Returns the same list instance that llenaModelos fills; a value set here lasts only until
    ''' the next llenaModelos call.
    ''' </summary>
    Public Property GetCttList As List(Of CttDTO) Implements ICttService.GetCttList
        Get
            Return _lista
        End Get
        Set(value As List(Of CttDTO))
            _lista = value
        End Set
    End Property
    ''' <summary>
    ''' Selects which Textos rows sacaTexto uses.
    ''' </summary>
    Public Property Idioma As String = "EN" Implements ICttService.Idioma
    Public Property TP_KLim As Double() = {10, 40} Implements ICttService.TP_KLim
    Public Property HRP_KLim As Integer() = {10, 90} Implements ICttService.HRP_KLim
    Public Property TP_HLim As Double() = {-10, 40} Implements ICttService.TP_HLim
    Public Property HRP_HLim As Integer() = {10, 90} Implements ICttService.HRP_HLim
    ''' <summary>Aire primario admitido: nada sin boca ("0"); hasta 150 m³/h con la boca pequeña y 300 con las demás.</summary>
    Public ReadOnly Property VPLim(boca As String) As Double() Implements ICttService.VPLim
        Get
            Select Case boca
                Case "0", "", Nothing : Return {0, 0}
                Case "1" : Return {0, 150}
                Case Else : Return {0, 300}
            End Select
        End Get
    End Property
    Public Property VPls As Double Implements ICttService.VPls
    ''' <summary>
    ''' Copied both into CttDTO.Altitud and into clsUnidadAgua.Altitud.
    ''' </summary>
    Public Property Altidud As Integer Implements ICttService.Altidud
    Public Property AltoLim As Integer() = {2200, 4000} Implements ICttService.AltoLim
#End Region

#Region "Cálculo"
    Private Function motor(g As Integer) As CttMotorDTO
        ' With g = 0 the first motor row matches; returns Nothing when no row has the name "CTT-"
        ' & g.
        Return Motores.FirstOrDefault(Function(m) g = 0 OrElse m.Modelo = "CTT-" & g)
    End Function
    Private Shared Function caudal(m As CttMotorDTO, u As Double) As Double
        ' Evaluates clsBateriaAgua.Poli at voltage u with coefficients Vm0 to Vm3; tension and
        ' llenaModelos rely on this flow rising with u.
        Return clsBateriaAgua.Poli(u, m.Vm0, m.Vm1, m.Vm2, m.Vm3)
    End Function
    Private Shared Function potencia(m As CttMotorDTO, u As Double) As Double
        ' Evaluates clsBateriaAgua.Poli at voltage u with coefficients MV0 to MV4 to give the
        ' motor power.
        Return clsBateriaAgua.Poli(u, m.MV0, m.MV1, m.MV2, m.MV3, m.MV4)
    End Function
    ''' <summary>Tensión que da el caudal v (bisección entre VoltLim); -1 fuera de rango.</summary>
    Private Function tension(m As CttMotorDTO, v As Double) As Double
        ' Returns -1 when v lies outside the flow range of the voltage limits; the filter in
        ' llenaModelos drops it because -1 is below VoltLim(0). For example, if flow is 200 at 1 V
        ' and 800 at 10 V, a target of 500 first tests 5.5 V, then keeps whichever half still
        ' brackets 500.
        Dim a As Double = VoltLim(0), b As Double = VoltLim(1)
        If v < caudal(m, a) OrElse v > caudal(m, b) Then Return -1
        ' Sixty halvings shrink the 9 V interval far below double precision, so the loop count,
        ' not a tolerance, ends the search.
        For i As Integer = 1 To 60
            Dim c As Double = (a + b) / 2
            If caudal(m, c) < v Then a = c Else b = c
        Next
        Return (a + b) / 2
    End Function
    ''' <summary>Espectro a la tensión u interpolando entre las dos tensiones medidas más cercanas.</summary>
    Private Function espectro(modelo As String, u As Double) As Double()
        ' Sorting by V lets LastOrDefault and FirstOrDefault pick the nearest measured voltage
        ' below and above u.
        Dim r = Ruidos.Where(Function(x) x.Modelo = modelo).OrderBy(Function(x) x.V).ToList
        ' A model with no noise rows gets eight zero bands.
        If r.Count = 0 Then Return New Double(7) {}
        ' If u equals a measured voltage, a and b are the same row; if u lies outside the measured
        ' voltages, the fallbacks below make both ends the same end row.
        Dim a = r.LastOrDefault(Function(x) x.V <= u), b = r.FirstOrDefault(Function(x) x.V >= u)
        If a Is Nothing Then a = r.First
        If b Is Nothing Then b = r.Last
        ' Band order runs from 63 Hz to 8 kHz, matching fb and the index used in the
        ' interpolation.
        Dim fa() As Double = {a.F63, a.F125, a.F250, a.F500, a.F1K, a.F2K, a.F4K, a.F8K}
        Dim fb() As Double = {b.F63, b.F125, b.F250, b.F500, b.F1K, b.F2K, b.F4K, b.F8K}
        Return Enumerable.Range(0, 8).Select(Function(i) clsBateriaAgua.Interpola(u, a.V, b.V, fa(i), fb(i))).ToArray
    End Function

    Public Sub llenaModelos() Implements ICttService.llenaModelos
        _lista = New List(Of CttDTO)
        ' With Gama 0 every motor row is calculated; the local name shadows the field, so the
        ' field is reached through Me.
        Dim motores As List(Of CttMotorDTO) = Me.Motores.Where(Function(m) Gama = 0 OrElse m.Modelo = "CTT-" & Gama).ToList
        For Each m In motores
            Dim tensiones As New List(Of Double)
            If Vzu > 0 Then
                tensiones.Add(tension(m, Vzu))
            ElseIf Velocidad > 0 Then
                tensiones.Add(Velocidad)
            Else
                ' For example, with Vuso {50, 100} and a flow of 800 at 10 V, the target flows are
                ' 400 and 800, each turned back into a voltage by bisection.
                Dim pcts As List(Of Integer) = If(Vuso IsNot Nothing AndAlso Vuso.Count > 0, Vuso, New List(Of Integer) From {If(VzuTpc > 0, VzuTpc, 100)})
                For Each p In pcts
                    tensiones.Add(tension(m, caudal(m, VoltLim(1)) * p / 100))
                Next
            End If
            ' Drops the -1 returned by tension as well as any out-of-range Velocidad, such as 12
            ' V.
            For Each u In tensiones.Where(Function(x) x >= VoltLim(0) AndAlso x <= VoltLim(1))
                Dim d = calcula(m, u)
                ' calcula returns Nothing when a battery cannot be solved, so that voltage
                ' produces no row.
                If d IsNot Nothing Then _lista.Add(d)
            Next
        Next
    End Sub

    Private Function calcula(m As CttMotorDTO, u As Double) As CttDTO
        Dim v As Double = caudal(m, u)
        ' Takes the size from the model name after "CTT-", so "CTT-8" gives 8, not from the Gama
        ' property.
        Dim g As Integer = CInt(Val(m.Modelo.Substring(4)))
        Dim d As New CttDTO With {.Familia = Familia, .Gama = g, .Alto = Alto, .Posicion = Posicion, .Montaje = Montaje,
            .DifusorZu = DifusorZu, .DifusorZuColor = DifusorZuColor, .DifusorAb = DifusorAb, .DifusorAbColor = DifusorAbColor,
            .BocaAirePosicion = BocaAirePosicion, .BocaAireDiametro = BocaAireDiametro, .CnxHidraulicaPos = CnxHidraulicaPos,
            .CnxHidraulica = CnxHidraulica, .CnxElectrica = CnxElectrica, .Control = Control, .Bandeja = Bandeja, .Filtro = Filtro,
            .Altitud = Altidud, .USO = Uso, .CALCULOPOR = CalculoPor, .Velocidad = Math.Round(u, 1),
            .VZU = CInt(Math.Round(v)), .VLS = Math.Round(v / 3.6, 1)}
        ' Percentage of the flow at VoltLim(1); 400 of 800 gives 50.
        d.VZUtpc = CInt(Math.Round(100 * v / caudal(m, VoltLim(1))))
        d.Consumo = Math.Round(potencia(m, u))
        ' Converts watts to kW and m³/h to m³/s: 80 W at 720 m³/h gives 0.08 / 0.2 = 0.4.
        d.SFP = Math.Round(d.Consumo / 1000 / (v / 3600), 2)
        Dim calc As New clsUnidadAgua With {.Tw1_K = Tw1_K, .Tw2_K = Tw2_K, .Tr_K = Tr_K, .Hr_K = Hr_K, .Vw_K = Vw_K,
            .Tw1_H = Tw1_H, .Tw2_H = Tw2_H, .Tr_H = Tr_H, .Hr_H = Hr_H, .Vw_H = Vw_H, .Altitud = Altidud, .PorCaudal = (CalculoPor <> "temp")}
        ' Pressure loss as a quadratic in water flow vw, using coefficients Pb0, Pn1 and Pc1 from
        ' the thermal row passed as t.
        Dim perdida As Func(Of Object, Double, Double) = Function(t, vw) t.Pb0 + t.Pn1 * vw + t.Pc1 * vw ^ 2
        For Each usoB In {"R", "C"}
            ' Skips the battery that Uso excludes; any other Uso runs both batteries.
            If (usoB = "R" AndAlso Uso = "C") OrElse (usoB = "C" AndAlso Uso = "R") Then Continue For
            ' tT and tS can be Nothing when the table has no row for this model, use and Q.
            Dim tT = Termicos.FirstOrDefault(Function(t) t.Modelo = m.Modelo AndAlso t.Uso = usoB AndAlso t.Q = "T")
            Dim tS = Termicos.FirstOrDefault(Function(t) t.Modelo = m.Modelo AndAlso t.Uso = usoB AndAlso t.Q = "S")
            ' If either battery fails, the whole row is discarded.
            If Not calc.Bateria(d, usoB, v, tT, tS, perdida) Then Return Nothing
        Next
        calc.AirePrimario(d, If(VP > 0, VP, VPls * 3.6), TP_K, HRP_K, TP_H, HRP_H)
        ' The spectrum is taken at the same voltage u as the flow and power.
        clsUnidadAgua.Espectro(d, espectro(m.Modelo, u))
        ' CODIGO and TEXTO are built last because both read the copied selection fields of d by
        ' reflection.
        d.CODIGO = creaCodigo(d)
        d.TEXTO = sacaTexto(d)
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        d.PG = ""
        Return d
    End Function
#End Region

#Region "Código y texto"
    ''' <summary>
    ''' Each name must match a CttDTO property exactly, or GetProperty returns Nothing and GetValue
    ''' throws; the array order fixes the segment order in CODIGO and the phrase order in TEXTO.
    ''' </summary>
    Private Shared ReadOnly CamposCodigo() As String = {"Familia", "Gama", "Alto", "Posicion", "Montaje", "DifusorZu", "DifusorZuColor",
        "DifusorAb", "DifusorAbColor", "BocaAirePosicion", "BocaAireDiametro", "CnxHidraulicaPos", "CnxHidraulica", "CnxElectrica",
        "Control", "Bandeja", "Filtro"}
    Public Function creaCodigo(l As CttDTO) As String Implements ICttService.creaCodigo
        ' A null value becomes an empty segment; with Familia "CTT", Gama 6 and all other fields
        ' empty, the result is "CTT-6" followed by fifteen hyphens.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(CStr(GetType(CttDTO).GetProperty(c).GetValue(l)), "")))
    End Function
    Public Function sacaTexto(l As CttDTO) As String Implements ICttService.sacaTexto
        Dim partes As New List(Of String)
        For Each c As String In CamposCodigo
            Dim valor As String = If(CStr(GetType(CttDTO).GetProperty(c).GetValue(l)), "")
            ' Only the first matching row is used; a field with no row, or with empty text, adds
            ' nothing to the result.
            Dim t = Textos.FirstOrDefault(Function(x) x.Idioma = Idioma AndAlso x.Var = c AndAlso x.Opc = valor)
            If t IsNot Nothing AndAlso Not String.IsNullOrEmpty(t.Texto) Then partes.Add(t.Texto)
        Next
        ' Phrases are joined with ", " in CamposCodigo order.
        Return String.Join(", ", partes)
    End Function
#End Region
End Class
End Namespace
