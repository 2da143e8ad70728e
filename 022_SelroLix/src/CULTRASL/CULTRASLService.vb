Imports System.IO
Imports System.Xml.Serialization
Imports SelroLix.CTT.DTOs
Imports SelroLix.calculo
Imports SelroLix.XMLServices

Namespace CULTRASL
''' <summary>
''' Filas de SelroLix.CULTRASLCoe.xml (elementos tbl_CULTRASL_Coe).
''' </summary>
<XmlRoot("dataroot")>
Public Class CULTRASLCoesDTO
    ''' <summary>
    ''' Each tbl_CULTRASL_Coe element under the dataroot root becomes one CULTRASLCoeDTO. The list
    ''' keeps file order, which matters because VzuVal takes the first match.
    ''' </summary>
    <XmlElement("tbl_CULTRASL_Coe", GetType(CULTRASLCoeDTO))>
    Public Property CULTRASLCoesList As List(Of CULTRASLCoeDTO)
End Class

''' <summary>
''' Cassette extraplano CULTRASL. Por gama, tamaño (NW) e instalación, SelroLix.CULTRASLCoe.xml da
''' el caudal de aire (VM), la potencia (VW) y cada banda del espectro (F...V) como polinomios de la
''' tensión de control; la batería sale de la regresión de SelroLix.CULTRASLTermico.xml (misma
''' forma que la de CTT).
''' </summary>
Public Class CULTRASLService
    Implements ICULTRASLService

    ''' <summary>
    ''' Supplies the embedded XML streams that lee reads. It is created with the field initializers,
    ''' before the constructor body loads the tables.
    ''' </summary>
    Private _XMLService As IXMLService = New XMLService
    ''' <summary>
    ''' Coefficient rows keyed by GAMA, TAMAÑO and INSTALACION. llenaModelos filters them, and
    ''' calcula evaluates their VM, VW and band coefficients.
    ''' </summary>
    Private Coes As List(Of CULTRASLCoeDTO)
    Private Termicos As List(Of CTTTermicoDTO)
    Private Textos As List(Of CULTRASLTextoDTO)
    ''' <summary>
    ''' Replaced by a new list on every llenaModelos call. A list obtained earlier from
    ''' GetCULTRASLList keeps the previous results instead of being cleared.
    ''' </summary>
    Private _lista As New List(Of CULTRASLDTO)

    ''' <summary>
    ''' Loads the three tables once per instance. Malformed XML makes Deserialize throw, and lee
    ''' does not catch it, so the constructor fails.
    ''' </summary>
    Public Sub New()
        Coes = lee(Of CULTRASLCoesDTO)("SelroLix.CULTRASLCoe.xml").CULTRASLCoesList
        Termicos = lee(Of CTTTermicosDTO(Of CTTTermicoDTO))("SelroLix.CULTRASLTermico.xml").CTTTermicosList
        Textos = lee(Of CULTRASLTextosDTO(Of CULTRASLTextoDTO))("SelroLix.CULTRASLTextos.xml").CULTRASLTextosList
    End Sub
    ''' <summary>
    ''' Generic reader that deserializes the named resource into T. It disposes the StreamReader,
    ''' and with it the stream, when done.
    ''' </summary>
    Private Function lee(Of T)(recurso As String) As T
        Using reader As New StreamReader(_XMLService.loadXML(recurso))
            Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(reader), T)
        End Using
    End Function

#Region "Propiedades"
    Public Property CODIGOMODELO As String = "" Implements ICULTRASLService.CODIGOMODELO
    ''' <summary>
    ''' GAMA and INSTALACION (defaults CSL and R1) must equal the coefficient rows' values exactly,
    ''' case included, for llenaModelos to list anything.
    ''' </summary>
    Public Property GAMA As String = "CSL" Implements ICULTRASLService.GAMA
    Public Property NW As String = "" Implements ICULTRASLService.NW
    Public Property INSTALACION As String = "R1" Implements ICULTRASLService.INSTALACION
    Public Property ALTURA As String = "" Implements ICULTRASLService.ALTURA
    Public Property CARCASACOLOR As String = "" Implements ICULTRASLService.CARCASACOLOR
    Public Property MONTAJE As String = "" Implements ICULTRASLService.MONTAJE
    Public Property SUJECION As String = "" Implements ICULTRASLService.SUJECION
    Public Property DIFZU As String = "" Implements ICULTRASLService.DIFZU
    Public Property DIFZUCOLOR As String = "" Implements ICULTRASLService.DIFZUCOLOR
    Public Property DIFAB As String = "" Implements ICULTRASLService.DIFAB
    Public Property DIFABCOLOR As String = "" Implements ICULTRASLService.DIFABCOLOR
    Public Property MARCO As String = "" Implements ICULTRASLService.MARCO
    Public Property BOCAPOS As String = "" Implements ICULTRASLService.BOCAPOS
    Public Property BOCADIM As String = "" Implements ICULTRASLService.BOCADIM
    Public Property CNXHIDRAPOS As String = "" Implements ICULTRASLService.CNXHIDRAPOS
    Public Property CNXHIDRAREG As String = "" Implements ICULTRASLService.CNXHIDRAREG
    Public Property CNXELEC As String = "" Implements ICULTRASLService.CNXELEC
    Public Property CONTROL As String = "" Implements ICULTRASLService.CONTROL
    Public Property EVACUACION As String = "" Implements ICULTRASLService.EVACUACION
    Public Property BOMBA As String = "" Implements ICULTRASLService.BOMBA
    ''' <summary>Comparador del tamaño: "&lt;=", "&gt;=" o, con cualquier otro valor, igual. Sin NW entran todos.</summary>
    Public Property NWoperator As String = "" Implements ICULTRASLService.NWoperator
    Public Property Altidud As Integer Implements ICULTRASLService.Altidud
    ''' <summary>
    ''' "R" runs only the R battery in calcula and "C" only the C battery. Any other value runs
    ''' both.
    ''' </summary>
    Public Property Uso As String = "R" Implements ICULTRASLService.Uso
    ''' <summary>
    ''' Read only when Vzu is 0 or less. A value outside VoltLim makes llenaModelos skip every
    ''' model.
    ''' </summary>
    Public Property Voltios As Double Implements ICULTRASLService.Voltios
    ''' <summary>
    ''' Requested air flow. When positive it takes precedence over Voltios, and each model is rated
    ''' at the voltage that yields this flow.
    ''' </summary>
    Public Property Vzu As Integer Implements ICULTRASLService.Vzu
    Public Property CalculoPor As String = "flow" Implements ICULTRASLService.CalculoPor
    Public Property Systemkurve As Boolean Implements ICULTRASLService.Systemkurve
    Public Property Tw1_H As Double Implements ICULTRASLService.Tw1_H
    Public Property Tw2_H As Double Implements ICULTRASLService.Tw2_H
    Public Property Tr_H As Double Implements ICULTRASLService.Tr_H
    Public Property Hr_H As Integer Implements ICULTRASLService.Hr_H
    Public Property Vw_H As Integer Implements ICULTRASLService.Vw_H
    Public Property Tw1_K As Double Implements ICULTRASLService.Tw1_K
    Public Property Tw2_K As Double Implements ICULTRASLService.Tw2_K
    Public Property Tr_K As Double Implements ICULTRASLService.Tr_K
    Public Property Hr_K As Integer Implements ICULTRASLService.Hr_K
    Public Property Vw_K As Integer Implements ICULTRASLService.Vw_K
    ''' <summary>
    ''' Primary air flow in m³/h. When it is 0 or less, VPls (l/s) times 3.6 is used instead.
    ''' </summary>
    Public Property VP As Integer Implements ICULTRASLService.VP
    Public Property TP_K As Double Implements ICULTRASLService.TP_K
    Public Property HRP_K As Integer Implements ICULTRASLService.HRP_K
    Public Property TP_H As Double Implements ICULTRASLService.TP_H
    Public Property HRP_H As Integer Implements ICULTRASLService.HRP_H
    ''' <summary>
    ''' Each limit array from here to VW_HLim is {minimum, maximum}. None of them is checked inside
    ''' this class.
    ''' </summary>
    Public Property Altidudlim As Integer() = {0, 3000} Implements ICULTRASLService.Altidudlim
    Public Property AltoLim As Integer() = {2200, 4000} Implements ICULTRASLService.AltoLim
    Public Property TW1_KLim As Double() = {5, 20} Implements ICULTRASLService.TW1_KLim
    Public Property TW2_KLim As Double() = {7, 25} Implements ICULTRASLService.TW2_KLim
    Public Property TR_KLim As Double() = {18, 35} Implements ICULTRASLService.TR_KLim
    Public Property HR_KLim As Double() = {10, 90} Implements ICULTRASLService.HR_KLim
    Public Property VW_KLim As Double() = {50, 3000} Implements ICULTRASLService.VW_KLim
    Public Property TW1_HLim As Double() = {30, 90} Implements ICULTRASLService.TW1_HLim
    Public Property TW2_HLim As Double() = {20, 85} Implements ICULTRASLService.TW2_HLim
    Public Property TR_HLim As Double() = {5, 30} Implements ICULTRASLService.TR_HLim
    Public Property HR_HLim As Double() = {10, 90} Implements ICULTRASLService.HR_HLim
    Public Property VW_HLim As Double() = {50, 3000} Implements ICULTRASLService.VW_HLim
    ''' <summary>Caudal de aire mínimo (tensión mínima) de la gama y el tamaño b.</summary>
    Public ReadOnly Property VzuVal(gama As String, b As String) As Double Implements ICULTRASLService.VzuVal
        Get
            ' Takes the first row for the gama and size in file order, whatever its installation.
            ' The result is 0 when no row exists.
            Dim c = Coes.FirstOrDefault(Function(x) x.GAMA = gama AndAlso x.TAMAÑO = b)
            Return If(c Is Nothing, 0, Math.Round(caudal(c, VoltLim(0))))
        End Get
    End Property
    ''' <summary>
    ''' Control voltage range {min, max}. tension searches inside it, and llenaModelos rejects
    ''' voltages outside it. llenaModelos also uses the maximum when neither Vzu nor Voltios is
    ''' given.
    ''' </summary>
    Public Property VoltLim As Double() = {1, 10} Implements ICULTRASLService.VoltLim
    Public Property TP_KLim As Double() = {10, 40} Implements ICULTRASLService.TP_KLim
    Public Property HRP_KLim As Integer() = {10, 90} Implements ICULTRASLService.HRP_KLim
    Public Property TP_HLim As Double() = {-10, 40} Implements ICULTRASLService.TP_HLim
    Public Property HRP_HLim As Integer() = {10, 90} Implements ICULTRASLService.HRP_HLim
    ''' <summary>Aire primario admitido: nada sin boca ("0"); hasta 150 m³/h con la boca pequeña y 300 con las demás.</summary>
    Public ReadOnly Property VPLim(boca As String) As Double() Implements ICULTRASLService.VPLim
        Get
            Select Case boca
                ' An unset boca, empty or Nothing, counts as no opening, the same as "0".
                Case "0", "", Nothing : Return {0, 0}
                Case "1" : Return {0, 150}
                Case Else : Return {0, 300}
            End Select
        End Get
    End Property
    Public Property VPls As Double Implements ICULTRASLService.VPls
    Public Property Idioma As String = "EN" Implements ICULTRASLService.Idioma
    Public ReadOnly Property GetCULTRASLList As List(Of CULTRASLDTO) Implements ICULTRASLService.GetCULTRASLList
        Get
            Return _lista
        End Get
    End Property
#End Region

#Region "Cálculo"
    ''' <summary>
    ''' Air flow at control voltage u from the VM coefficients. tension, VzuVal and calcula all rely
    ''' on it.
    ''' </summary>
    Private Shared Function caudal(c As CULTRASLCoeDTO, u As Double) As Double
        Return clsBateriaAgua.Poli(u, c.VM0, c.VM1, c.VM2, c.VM3)
    End Function
    ''' <summary>
    ''' Inverts caudal by bisection, finding the voltage inside VoltLim that gives flow v. It
    ''' assumes flow rises with voltage across that range.
    ''' </summary>
    Private Function tension(c As CULTRASLCoeDTO, v As Double) As Double
        Dim a As Double = VoltLim(0), b As Double = VoltLim(1)
        ' An unreachable flow returns -1. With the default limits that is below VoltLim(0), so
        ' llenaModelos drops the model.
        If v < caudal(c, a) OrElse v > caudal(c, b) Then Return -1
        ' Sixty halvings shrink the 9 V bracket far below Double resolution, so the midpoint is as
        ' exact as caudal allows.
        For i As Integer = 1 To 60
            Dim m As Double = (a + b) / 2
            ' Keeps v between caudal(a) and caudal(b), so the answer never leaves the bracket.
            If caudal(c, m) < v Then a = m Else b = m
        Next
        Return (a + b) / 2
    End Function
    ''' <summary>
    ''' Size filter. With NW empty, every size passes.
    ''' </summary>
    Private Function cumpleNW(t As String) As Boolean
        If String.IsNullOrEmpty(NW) Then Return True
        Select Case NWoperator
            ' Val reads the leading number, so "<=" with NW "3" admits sizes "1" to "3". A size
            ' with no leading digits counts as 0 and also passes.
            Case "<=" : Return Val(t) <= Val(NW)
            Case ">=" : Return Val(t) >= Val(NW)
            ' Plain string equality. "08" does not match NW "8" here, although it would under "<="
            ' or ">=".
            Case Else : Return t = NW
        End Select
    End Function

    ''' <summary>
    ''' Builds one result per matching coefficient row. Rows with an out-of-range voltage or a
    ''' failed battery are left out, so the list may end up empty.
    ''' </summary>
    Public Sub llenaModelos() Implements ICULTRASLService.llenaModelos
        _lista = New List(Of CULTRASLDTO)
        For Each c In Coes.Where(Function(x) x.GAMA = GAMA AndAlso x.INSTALACION = INSTALACION AndAlso cumpleNW(x.TAMAÑO))
            ' Voltage choice runs in order: Vzu > 0 solves for its voltage, otherwise a positive
            ' Voltios is used, otherwise VoltLim(1). With Vzu = 0 and Voltios = 0, every model is
            ' rated at 10 V by default.
            Dim u As Double = If(Vzu > 0, tension(c, Vzu), If(Voltios > 0, Voltios, VoltLim(1)))
            ' Also drops the -1 that tension returns for an unreachable flow.
            If u < VoltLim(0) OrElse u > VoltLim(1) Then Continue For
            Dim d = calcula(c, u)
            If d IsNot Nothing Then _lista.Add(d)
        Next
    End Sub

    ''' <summary>
    ''' Fills one CULTRASLDTO at voltage u. It computes flow and power, both batteries, primary air,
    ''' spectrum, then code and text, and returns Nothing if a battery fails.
    ''' </summary>
    Private Function calcula(c As CULTRASLCoeDTO, u As Double) As CULTRASLDTO
        Dim v As Double = caudal(c, u)
        ' Model key "GAMA-TAMAÑO"; for example "CSL" and "3" give "CSL-3". It must equal the
        ' Modelo column of the thermal rows.
        Dim modelo As String = String.Format("{0}-{1}", c.GAMA, c.TAMAÑO)
        ' Configuration fields come from this service, not from the row, so every result of one
        ' call shares them. VLS converts m³/h to l/s, e.g. 540 becomes 150.0.
        Dim d As New CULTRASLDTO With {.CODIGOMODELO = modelo, .GAMA = c.GAMA, .NW = c.TAMAÑO, .INSTALACION = c.INSTALACION,
            .ALTURA = ALTURA, .CARCASACOLOR = CARCASACOLOR, .MONTAJE = MONTAJE, .SUJECION = SUJECION, .DIFZU = DIFZU,
            .DIFZUCOLOR = DIFZUCOLOR, .DIFAB = DIFAB, .DIFABCOLOR = DIFABCOLOR, .MARCO = MARCO, .BOCAPOS = BOCAPOS,
            .BOCADIM = BOCADIM, .CNXHIDRAPOS = CNXHIDRAPOS, .CNXHIDRAREG = CNXHIDRAREG, .CNXELEC = CNXELEC, .CONTROL = CONTROL,
            .EVACUACION = EVACUACION, .BOMBA = BOMBA, .ALTITUD = Altidud, .USO = Uso, .CALCULOPOR = CalculoPor,
            .VZU = CInt(Math.Round(v)), .VLS = Math.Round(v / 3.6, 1), .VOLTIOS = Math.Round(u, 1)}
        d.MEDIDAS = modelo
        ' Power uses five coefficients, VW0 to VW4, one more than the flow and band terms.
        d.CONSUMO = CInt(Math.Round(clsBateriaAgua.Poli(u, c.VW0, c.VW1, c.VW2, c.VW3, c.VW4)))
        ' Power in kW over flow in m³/s. For example, 30 W at 540 m³/h gives 0.03 / 0.15 = 0.2.
        d.SFP = Math.Round(d.CONSUMO / 1000 / (v / 3600), 2)
        Dim calc As New clsUnidadAgua With {.Tw1_K = Tw1_K, .Tw2_K = Tw2_K, .Tr_K = Tr_K, .Hr_K = Hr_K, .Vw_K = Vw_K,
            .Tw1_H = Tw1_H, .Tw2_H = Tw2_H, .Tr_H = Tr_H, .Hr_H = Hr_H, .Vw_H = Vw_H, .Altitud = Altidud, .PorCaudal = (CalculoPor <> "temp")}
        ' Water-side loss as a quadratic in water flow vw, using each thermal row's Pb0, Pn1 and
        ' Pc1. The parameter is Object, so these members are resolved late by name.
        Dim perdida As Func(Of Object, Double, Double) = Function(t, vw) t.Pb0 + t.Pn1 * vw + t.Pc1 * vw ^ 2
        For Each usoB In {"R", "C"}
            If (usoB = "R" AndAlso Uso = "C") OrElse (usoB = "C" AndAlso Uso = "R") Then Continue For
            ' The rows with Q "T" and Q "S" for this model and use both go to Bateria. Either can
            ' be Nothing if the file has no such row.
            Dim tT = Termicos.FirstOrDefault(Function(t) t.Modelo = modelo AndAlso t.Uso = usoB AndAlso t.Q = "T")
            Dim tS = Termicos.FirstOrDefault(Function(t) t.Modelo = modelo AndAlso t.Uso = usoB AndAlso t.Q = "S")
            ' One failed pass discards the whole model instead of returning a half-filled result.
            If Not calc.Bateria(d, usoB, v, tT, tS, perdida) Then Return Nothing
        Next
        ' VP when positive, otherwise VPls × 3.6, so 25 l/s becomes 90 m³/h.
        calc.AirePrimario(d, If(VP > 0, VP, VPls * 3.6), TP_K, HRP_K, TP_H, HRP_H)
        ' Eight bands, 63 Hz to 8000 Hz in ascending order, each evaluated at voltage u from its
        ' four coefficients.
        clsUnidadAgua.Espectro(d, {
            clsBateriaAgua.Poli(u, c.F63V0, c.F63V1, c.F63V2, c.F63V3), clsBateriaAgua.Poli(u, c.F125V0, c.F125V1, c.F125V2, c.F125V3),
            clsBateriaAgua.Poli(u, c.F250V0, c.F250V1, c.F250V2, c.F250V3), clsBateriaAgua.Poli(u, c.F500V0, c.F500V1, c.F500V2, c.F500V3),
            clsBateriaAgua.Poli(u, c.F1000V0, c.F1000V1, c.F1000V2, c.F1000V3), clsBateriaAgua.Poli(u, c.F2000V0, c.F2000V1, c.F2000V2, c.F2000V3),
            clsBateriaAgua.Poli(u, c.F4000V0, c.F4000V1, c.F4000V2, c.F4000V3), clsBateriaAgua.Poli(u, c.F8000V0, c.F8000V1, c.F8000V2, c.F8000V3)})
        ' Built last because creaCodigo and sacaTexto read the DTO's fields by reflection.
        ' CODIGOGRID starts as the same value.
        d.CODIGO = creaCodigo(d)
        d.CODIGOGRID = d.CODIGO
        d.TEXTO = sacaTexto(d)
        ' Version of the assembly that contains this class.
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        d.PG = ""
        Return d
    End Function
#End Region

#Region "Código y texto"
    ''' <summary>
    ''' Sets the order of code segments and description parts. Each name must be a public property
    ''' of CULTRASLDTO; otherwise GetProperty returns Nothing and the call throws.
    ''' </summary>
    Private Shared ReadOnly CamposCodigo() As String = {"GAMA", "NW", "INSTALACION", "ALTURA", "CARCASACOLOR", "MONTAJE", "SUJECION", "DIFZU",
        "DIFZUCOLOR", "DIFAB", "DIFABCOLOR", "MARCO", "BOCAPOS", "BOCADIM", "CNXHIDRAPOS", "CNXHIDRAREG", "CNXELEC", "CONTROL", "EVACUACION", "BOMBA"}
    Public Function creaCodigo(l As CULTRASLDTO) As String Implements ICULTRASLService.creaCodigo
        ' Empty or Nothing fields still take a slot, so the code always has 20 segments joined by
        ' 19 hyphens.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(CStr(GetType(CULTRASLDTO).GetProperty(c).GetValue(l)), "")))
    End Function
    Public Function sacaTexto(l As CULTRASLDTO) As String Implements ICULTRASLService.sacaTexto
        Dim partes As New List(Of String)
        For Each c As String In CamposCodigo
            Dim valor As String = If(CStr(GetType(CULTRASLDTO).GetProperty(c).GetValue(l)), "")
            ' Matches the current Idioma, the field name and the exact value. A field with no
            ' entry or an empty text is silently left out.
            Dim t = Textos.FirstOrDefault(Function(x) x.Idioma = Idioma AndAlso x.Var = c AndAlso x.Opc = valor)
            If t IsNot Nothing AndAlso Not String.IsNullOrEmpty(t.Texto) Then partes.Add(t.Texto)
        Next
        Return String.Join(", ", partes)
    End Function
#End Region
End Class
End Namespace
