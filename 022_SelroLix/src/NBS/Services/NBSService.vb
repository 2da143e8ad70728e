Imports System.IO
Imports System.Xml.Serialization
Imports SelroLix.NBS.DTOs
Imports SelroLix.calculo
Imports SelroLix.XMLServices

Namespace NBS.Services
''' <summary>
''' Unidad de conducto NBS. Por modelo ("NBS-" &amp; gama), tamaño (NW), batería, filtro y velocidad,
''' SelroLix.NBSCurvas.xml da la presión disponible y la potencia como polinomios del caudal; el
''' ruido (SelroLix.NBSRuidos.xml) es el de esa velocidad; la batería sale de la regresión de
''' SelroLix.NBSTermico.xml y los caudales de agua de SelroLix.NBSCaudalAgua.xml.
''' </summary>
Public Class NBSService
    Implements INBSService

    ''' <summary>
    ''' Loader for the embedded XML resources, used only by lee.
    ''' </summary>
    Private _XMLService As IXMLService = New XMLService
    ''' <summary>
    ''' Fan curves keyed by Modelo, Nw, Bateria, Filtro and Velocidad. curva takes the first match.
    ''' </summary>
    Private Curvas As List(Of NBSCurvaDTO)
    ''' <summary>
    ''' Noise spectra keyed by Modelo, Nw and Velocidad only.
    ''' </summary>
    Private Ruidos As List(Of NBSRuidoDTO)
    ''' <summary>
    ''' Thermal regression rows keyed by Modelo, Nw, Filas, Uso and Q.
    ''' </summary>
    Private Termicos As List(Of NBSTermicoDTO)
    ''' <summary>
    ''' Water-flow range and nominal flow per Modelo, Nw, Bateria, Uso and Velocidad.
    ''' </summary>
    Private CaudalesAgua As List(Of NBSCaudalAguaDTO)
    ''' <summary>
    ''' Casing dimensions BSD and HSD per Modelo and Nw.
    ''' </summary>
    Private Modelos As List(Of NBSModeloDTO)
    Private Textos As List(Of NBSTextoDTO)
    ''' <summary>
    ''' Replaced with a new list on each llenaModelos call, which adds at most one result.
    ''' </summary>
    Private _lista As New List(Of NBSDTO)

    ''' <summary>
    ''' Backing fields of the write-only inputs. Entra "PS" makes llenaModelos work from pressure;
    ''' any other value works from flow.
    ''' </summary>
    Private miUso As String = "R", miCalculoPor As String = "flow", miEntra As String = "VZU", miConducto As String = ""
    Private miAltura, miVzu, miHr_H, miVw_H, miHr_K, miVw_K As Integer
    Private miVelocidad, miPs, miTw1_H, miTw2_H, miTr_H, miTw1_K, miTw2_K, miTr_K As Double
    Private miSystemkurve As Boolean
    ''' <summary>
    ''' These stay {0, 0} until LimitesVzuPs finds a curve. They keep their last values when a later
    ''' call finds none.
    ''' </summary>
    Private miVzuLim() As Double = {0, 0}, miPsLim() As Double = {0, 0}

    ''' <summary>
    ''' Reads all six tables at construction, so a malformed resource makes the constructor throw.
    ''' </summary>
    Public Sub New()
        Curvas = lee(Of NBSCurvasDTO(Of NBSCurvaDTO))("SelroLix.NBSCurvas.xml").NBSDatosCurvasList
        Ruidos = lee(Of NBSRuidosDTO(Of NBSRuidoDTO))("SelroLix.NBSRuidos.xml").NBSDatosRuidosList
        Termicos = lee(Of NBSTermicosDTO(Of NBSTermicoDTO))("SelroLix.NBSTermico.xml").NBSTermicosList
        CaudalesAgua = lee(Of NBSCaudalesAguaDTO(Of NBSCaudalAguaDTO))("SelroLix.NBSCaudalAgua.xml").NBSCaudalesAguaList
        Modelos = lee(Of NBSModelosDTO(Of NBSModeloDTO))("SelroLix.NBSModelos.xml").NBSModelosList
        Textos = lee(Of NBSTextosDTO(Of NBSTextoDTO))("SelroLix.NBSTextos.xml").NBSTextosList
    End Sub
    Private Function lee(Of T)(recurso As String) As T
        Using reader As New StreamReader(_XMLService.loadXML(recurso))
            Return DirectCast(New XmlSerializer(GetType(T)).Deserialize(reader), T)
        End Using
    End Function

#Region "Propiedades"
    ''' <summary>
    ''' Familia is only copied into the result and its code. The model key is built from Gama alone.
    ''' </summary>
    Public Property Familia As String = "NBS" Implements INBSService.Familia
    Public Property Gama As String = "100" Implements INBSService.Gama
    Public Property Nw As Integer Implements INBSService.Nw
    ''' <summary>
    ''' The default R2 also selects two-row thermal data in llenaModelos. Any other installation
    ''' uses four rows.
    ''' </summary>
    Public Property Instalacion As String = "R2" Implements INBSService.Instalacion
    Public Property PosCnxHidra As String = "" Implements INBSService.PosCnxHidra
    Public Property MarcoBoca As String = "" Implements INBSService.MarcoBoca
    Public Property Filtro As String = "C5" Implements INBSService.Filtro
    Public Property ExtraccionFiltro As String = "" Implements INBSService.ExtraccionFiltro
    Public Property Separador As String = "" Implements INBSService.Separador
    Public Property Mezcla As String = "" Implements INBSService.Mezcla
    ''' <summary>
    ''' "R" runs only the R battery and "C" only the C battery. Anything else runs both.
    ''' </summary>
    Public WriteOnly Property Uso As String Implements INBSService.Uso
        Set(value As String)
            miUso = value
        End Set
    End Property
    Public WriteOnly Property AlturaMar As Integer Implements INBSService.AlturaMar
        Set(value As Integer)
            miAltura = value
        End Set
    End Property
    ''' <summary>
    ''' CInt converts this when choosing the curve or noise row, rounding to even: 2.5 selects speed
    ''' 2 and 3.5 speed 4. The unrounded value is stored in the result.
    ''' </summary>
    Public WriteOnly Property Velocidad As Double Implements INBSService.Velocidad
        Set(value As Double)
            miVelocidad = value
        End Set
    End Property
    ''' <summary>
    ''' Read only when Entra is "PS".
    ''' </summary>
    Public WriteOnly Property Ps As Double Implements INBSService.Ps
        Set(value As Double)
            miPs = value
        End Set
    End Property
    ''' <summary>
    ''' Read when Entra is not "PS". It must lie within the curve's VlMin to VlMax, or no result is
    ''' produced.
    ''' </summary>
    Public WriteOnly Property Vzu As Integer Implements INBSService.Vzu
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    ''' <summary>
    ''' Any value except "temp" sets PorCaudal True in clsUnidadAgua.
    ''' </summary>
    Public WriteOnly Property CalculoPor As String Implements INBSService.CalculoPor
        Set(value As String)
            miCalculoPor = value
        End Set
    End Property
    Public WriteOnly Property Entra As String Implements INBSService.Entra
        Set(value As String)
            miEntra = value
        End Set
    End Property
    Public WriteOnly Property Systemkurve As Boolean Implements INBSService.Systemkurve
        Set(value As Boolean)
            miSystemkurve = value
        End Set
    End Property
    Public WriteOnly Property Conducto As String Implements INBSService.Conducto
        Set(value As String)
            miConducto = value
        End Set
    End Property
    Public WriteOnly Property Tw1_H As Double Implements INBSService.Tw1_H
        Set(value As Double)
            miTw1_H = value
        End Set
    End Property
    Public WriteOnly Property Tw2_H As Double Implements INBSService.Tw2_H
        Set(value As Double)
            miTw2_H = value
        End Set
    End Property
    Public WriteOnly Property Tr_H As Double Implements INBSService.Tr_H
        Set(value As Double)
            miTr_H = value
        End Set
    End Property
    Public WriteOnly Property Hr_H As Integer Implements INBSService.Hr_H
        Set(value As Integer)
            miHr_H = value
        End Set
    End Property
    Public WriteOnly Property Vw_H As Integer Implements INBSService.Vw_H
        Set(value As Integer)
            miVw_H = value
        End Set
    End Property
    Public WriteOnly Property Tw1_K As Double Implements INBSService.Tw1_K
        Set(value As Double)
            miTw1_K = value
        End Set
    End Property
    Public WriteOnly Property Tw2_K As Double Implements INBSService.Tw2_K
        Set(value As Double)
            miTw2_K = value
        End Set
    End Property
    Public WriteOnly Property Tr_K As Double Implements INBSService.Tr_K
        Set(value As Double)
            miTr_K = value
        End Set
    End Property
    Public WriteOnly Property Hr_K As Integer Implements INBSService.Hr_K
        Set(value As Integer)
            miHr_K = value
        End Set
    End Property
    Public WriteOnly Property Vw_K As Integer Implements INBSService.Vw_K
        Set(value As Integer)
            miVw_K = value
        End Set
    End Property
    ''' <summary>Verdadero si en la última selección el aire sale en calor a más de 45 °C.</summary>
    Public Property Tl2Alta As Boolean Implements INBSService.Tl2Alta
    Public ReadOnly Property GetNBSList As List(Of NBSDTO) Implements INBSService.GetNBSList
        Get
            Return _lista
        End Get
    End Property
    Public ReadOnly Property AltitudLim As Double() = {0, 3000} Implements INBSService.AltitudLim
    Public ReadOnly Property TW1_KLim As Double() = {5, 20} Implements INBSService.TW1_KLim
    Public ReadOnly Property TW2_KLim As Double() = {7, 25} Implements INBSService.TW2_KLim
    Public ReadOnly Property TR_KLim As Double() = {18, 35} Implements INBSService.TR_KLim
    Public ReadOnly Property HR_KLim As Double() = {10, 90} Implements INBSService.HR_KLim
    Public ReadOnly Property TW1_HLim As Double() = {30, 90} Implements INBSService.TW1_HLim
    Public ReadOnly Property TW2_HLim As Double() = {20, 85} Implements INBSService.TW2_HLim
    Public ReadOnly Property TR_HLim As Double() = {5, 30} Implements INBSService.TR_HLim
    Public ReadOnly Property HR_HLim As Double() = {10, 90} Implements INBSService.HR_HLim
    ''' <summary>
    ''' Speeds 2 to 5. The range is not enforced inside this class.
    ''' </summary>
    Public ReadOnly Property VelocidadLim As Integer() = {2, 5} Implements INBSService.VelocidadLim
    ''' <summary>Caudal de aire {mínimo, máximo} de la curva fijada con LimitesVzuPs.</summary>
    Public ReadOnly Property VzuLim As Double() Implements INBSService.VzuLim
        Get
            Return miVzuLim
        End Get
    End Property
    ''' <summary>Presión disponible {mínima, máxima} de la curva fijada con LimitesVzuPs.</summary>
    Public ReadOnly Property PsLim As Double() Implements INBSService.PsLim
        Get
            Return miPsLim
        End Get
    End Property
    ''' <summary>
    ''' LimitesVw overwrites these with the water-flow table's ranges. VW_KLim takes the R rows and
    ''' VW_HLim the C rows.
    ''' </summary>
    Public Property VW_KLim As Double() = {50, 5000} Implements INBSService.VW_KLim
    Public Property VW_HLim As Double() = {50, 5000} Implements INBSService.VW_HLim
    Public Property Idioma As String = "EN" Implements INBSService.Idioma
#End Region

#Region "Curvas y límites"
    Private Shared Function bateria(instalacion As String) As String
        Return instalacion
    End Function
    ''' <summary>
    ''' Returns the first curve matching all five keys, or Nothing. The installation is compared
    ''' against the Bateria column.
    ''' </summary>
    Private Function curva(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) As NBSCurvaDTO
        Return Curvas.FirstOrDefault(Function(c) c.Modelo = Modelo AndAlso c.Nw = NW AndAlso c.Bateria = Instalacion AndAlso c.Filtro = Filtro AndAlso c.Velocidad = velocidad)
    End Function
    Private Shared Function presion(c As NBSCurvaDTO, v As Double) As Double
        ' Available pressure at air flow v, using the five Mp coefficients.
        Return clsBateriaAgua.Poli(v, c.Mp0, c.Mp1, c.Mp2, c.Mp3, c.Mp4)
    End Function
    ''' <summary>Caudal con presión ps en la curva (bisección entre VlMin y VlMax; la presión baja al subir el caudal).</summary>
    Private Shared Function caudal(c As NBSCurvaDTO, ps As Double) As Double
        ' The bracket is the curve's own flow range.
        Dim a As Double = c.VlMin, b As Double = c.VlMax
        ' A pressure above the curve at VlMin, or below it at VlMax, cannot be reached. It returns
        ' 0, which llenaModelos treats as no result.
        If ps > presion(c, a) OrElse ps < presion(c, b) Then Return 0
        ' Sixty halvings narrow the bracket far below Double resolution.
        For i As Integer = 1 To 60
            Dim m As Double = (a + b) / 2
            ' While the pressure is still above the target, the flow must grow, so the lower end
            ' moves up.
            If presion(c, m) > ps Then a = m Else b = m
        Next
        Return (a + b) / 2
    End Function

    ''' <summary>
    ''' Publishes the flow and pressure ranges through VzuLim and PsLim, for the same keys
    ''' llenaModelos uses.
    ''' </summary>
    Public Sub LimitesVzuPs(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) Implements INBSService.LimitesVzuPs
        Dim c = curva(Modelo, NW, Instalacion, Filtro, velocidad)
        ' With no curve, the previous limits stay in place.
        If c Is Nothing Then Exit Sub
        miVzuLim = {c.VlMin, c.VlMax}
        miPsLim = {c.PsMin, c.PsMax}
    End Sub
    Public Sub LimitesVw(Modelo As String, NW As Integer, Instalacion As String, uso As String, velocidad As Integer) Implements INBSService.LimitesVw
        ' Same use filter as llenaModelos: "R" visits only R rows, "C" only C rows, and others
        ' both.
        For Each u In {"R", "C"}
            If (u = "R" AndAlso uso = "C") OrElse (u = "C" AndAlso uso = "R") Then Continue For
            Dim usoB As String = u
            Dim w = CaudalesAgua.FirstOrDefault(Function(x) x.Modelo = Modelo AndAlso x.Nw = NW AndAlso x.Bateria = Instalacion AndAlso x.Uso = usoB AndAlso x.Velocidad = velocidad)
            ' A use with no water-flow row keeps its earlier limits.
            If w Is Nothing Then Continue For
            If u = "R" Then VW_KLim = {w.VwMin, w.VWMax} Else VW_HLim = {w.VwMin, w.VWMax}
        Next
    End Sub
    ''' <summary>Caudal del punto medio de la curva.</summary>
    Public Function VzuMedio(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) As Integer Implements INBSService.VzuMedio
        Dim c = curva(Modelo, NW, Instalacion, Filtro, velocidad)
        ' Midpoint of the flow range, so VlMin 200 and VlMax 600 give 400. The result is 0 with no
        ' curve.
        Return If(c Is Nothing, 0, CInt(Math.Round((c.VlMin + c.VlMax) / 2)))
    End Function
    ''' <summary>Presión de la curva en su caudal medio.</summary>
    Public Function PsMedio(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) As Integer Implements INBSService.PsMedio
        Dim c = curva(Modelo, NW, Instalacion, Filtro, velocidad)
        ' Pressure at that same midpoint flow, rounded. The result is 0 with no curve.
        Return If(c Is Nothing, 0, CInt(Math.Round(presion(c, (c.VlMin + c.VlMax) / 2))))
    End Function
    ''' <summary>Caudal de agua nominal de la batería para ese uso y velocidad.</summary>
    Public Function VWMedio(Modelo As String, NW As Integer, Instalacion As String, Uso As String, velocidad As Integer) As Integer Implements INBSService.VWMedio
        ' Every use other than "C" reads the R rows, so "A" gets the R nominal flow.
        Dim u As String = If(Uso = "C", "C", "R")
        Dim w = CaudalesAgua.FirstOrDefault(Function(x) x.Modelo = Modelo AndAlso x.Nw = NW AndAlso x.Bateria = Instalacion AndAlso x.Uso = u AndAlso x.Velocidad = velocidad)
        Return If(w Is Nothing, 0, CInt(Math.Round(w.VwS)))
    End Function
#End Region

#Region "Cálculo"
    ''' <summary>
    ''' Produces at most one result. It finds the curve, resolves the flow and pressure pair, runs
    ''' the batteries, and adds noise, code and text. Any failure leaves the list empty.
    ''' </summary>
    Public Sub llenaModelos() Implements INBSService.llenaModelos
        _lista = New List(Of NBSDTO)
        ' Reset first so an early exit never keeps the flag from an earlier selection.
        Tl2Alta = False
        ' Key is "NBS-" plus Gama, e.g. "NBS-100", whatever Familia holds.
        Dim modelo As String = "NBS-" & Gama
        Dim c = curva(modelo, Nw, Instalacion, Filtro, CInt(miVelocidad))
        If c Is Nothing Then Exit Sub
        Dim v As Double = miVzu, ps As Double = miPs
        ' Pressure input inverts the curve and gives 0 when the pressure is out of range.
        If miEntra = "PS" Then
            v = caudal(c, ps)
        Else
            ' Flow input outside the curve's range ends with no result. Otherwise the pressure is
            ' read off the curve.
            If v < c.VlMin OrElse v > c.VlMax Then Exit Sub
            ps = presion(c, v)
        End If
        ' Also keeps a zero flow from reaching the SFP division below.
        If v <= 0 Then Exit Sub
        ' Dimensions are optional. Without a matching row, BSD, HSD and MEDIDAS stay unset.
        Dim m = Modelos.FirstOrDefault(Function(x) x.Modelo = modelo AndAlso x.Nw = Nw)
        ' VOLTIOS is fixed at 230. PS and VZU are stored rounded, but the calculation continues
        ' with the unrounded v.
        Dim d As New NBSDTO With {.FAMILIA = Familia, .GAMA = Gama, .NW = Nw, .INSTALACION = Instalacion, .POSCNXHIDRA = PosCnxHidra,
            .MARCOBOCA = MarcoBoca, .FILTRO = Filtro, .EXTRACCIONFILTRO = ExtraccionFiltro, .SEPARADOR = Separador, .MEZCLA = Mezcla,
            .ALTITUD = miAltura, .USO = miUso, .VELOCIDAD = miVelocidad, .PS = CInt(Math.Round(ps)), .VZU = CInt(Math.Round(v)),
            .VOLTIOS = 230, .CALCULOPOR = miCalculoPor}
        If m IsNot Nothing Then
            d.BSD = m.BSD : d.HSD = m.HSD
            d.MEDIDAS = String.Format("{0}x{1}", m.BSD, m.HSD)
        End If
        d.POTENCIA = CInt(Math.Round(clsBateriaAgua.Poli(v, c.Mw0, c.Mw1, c.Mw2, c.Mw3)))
        ' Power in kW over flow in m³/s. For example, 120 W at 720 m³/h gives 0.12 / 0.2 = 0.6.
        d.SFP = Math.Round(d.POTENCIA / 1000 / (v / 3600), 2)
        Dim calc As New clsUnidadAgua With {.Tw1_K = miTw1_K, .Tw2_K = miTw2_K, .Tr_K = miTr_K, .Hr_K = miHr_K, .Vw_K = miVw_K,
            .Tw1_H = miTw1_H, .Tw2_H = miTw2_H, .Tr_H = miTr_H, .Hr_H = miHr_H, .Vw_H = miVw_H, .Altitud = miAltura, .PorCaudal = (miCalculoPor <> "temp")}
        ' Coil rows used to pick thermal data: 2 for R2, 4 for any other installation.
        Dim filas As Integer = If(Instalacion = "R2", 2, 4)
        ' Water-side loss as a quadratic in water flow, using each row's Z0, N1p1 and C1p1. The
        ' members are resolved late by name because the parameter is Object.
        Dim perdida As Func(Of Object, Double, Double) = Function(t, vw) t.Z0 + t.N1p1 * vw + t.C1p1 * vw ^ 2
        For Each usoB In {"R", "C"}
            If (usoB = "R" AndAlso miUso = "C") OrElse (usoB = "C" AndAlso miUso = "R") Then Continue For
            ' Rows with Q "T" and Q "S" go to Bateria together, and either may be Nothing.
            Dim tT = Termicos.FirstOrDefault(Function(t) t.Modelo = modelo AndAlso t.Nw = Nw AndAlso t.Filas = filas AndAlso t.Uso = usoB AndAlso t.Q = "T")
            Dim tS = Termicos.FirstOrDefault(Function(t) t.Modelo = modelo AndAlso t.Nw = Nw AndAlso t.Filas = filas AndAlso t.Uso = usoB AndAlso t.Q = "S")
            ' A failed battery ends the run with no result and Tl2Alta still False.
            If Not calc.Bateria(d, usoB, v, tT, tS, perdida) Then Exit Sub
        Next
        ' Checked only after the batteries succeeded, so the flag never describes a discarded
        ' result.
        If d.TL2_H > 45 Then Tl2Alta = True
        ' Noise depends on model, size and rounded speed only, not on installation, filter or
        ' working point. Without a row the spectrum stays unset.
        Dim r = Ruidos.FirstOrDefault(Function(x) x.Modelo = modelo AndAlso x.Nw = Nw AndAlso x.Velocidad = CInt(miVelocidad))
        If r IsNot Nothing Then clsUnidadAgua.Espectro(d, {r.F63, r.F125, r.F250, r.F500, r.F1000, r.F2000, r.F4000, r.F8000})
        ' Built after every field is set, because the code and text read them by reflection.
        d.CODIGO = creaCodigo(d)
        d.CODIGOGRID = d.CODIGO
        d.TEXTO = sacaTexto(d)
        d.DLLVERSION = Me.GetType().Assembly.GetName().Version.ToString()
        _lista.Add(d)
    End Sub
#End Region

#Region "Código y texto"
    ''' <summary>
    ''' Ten code segments in this order. NW is an Integer and CStr turns it into text.
    ''' </summary>
    Private Shared ReadOnly CamposCodigo() As String = {"FAMILIA", "GAMA", "NW", "INSTALACION", "POSCNXHIDRA", "MARCOBOCA", "FILTRO",
        "EXTRACCIONFILTRO", "SEPARADOR", "MEZCLA"}
    Public Function creaCodigo(l As NBSDTO) As String Implements INBSService.creaCodigo
        ' Empty fields still take a segment, so the code always has ten parts.
        Return String.Join("-", CamposCodigo.Select(Function(c) If(CStr(GetType(NBSDTO).GetProperty(c).GetValue(l)), "")))
    End Function
    Public Function sacaTexto(l As NBSDTO) As String Implements INBSService.sacaTexto
        Dim partes As New List(Of String)
        For Each c As String In CamposCodigo
            Dim valor As String = If(CStr(GetType(NBSDTO).GetProperty(c).GetValue(l)), "")
            ' Missing or empty texts for the current Idioma are skipped without a placeholder.
            Dim t = Textos.FirstOrDefault(Function(x) x.Idioma = Idioma AndAlso x.Var = c AndAlso x.Opc = valor)
            If t IsNot Nothing AndAlso Not String.IsNullOrEmpty(t.Texto) Then partes.Add(t.Texto)
        Next
        Return String.Join(", ", partes)
    End Function
#End Region
End Class
End Namespace
