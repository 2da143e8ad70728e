' Declares the D601 service contracts in two layers. ID601BaseServices carries Idioma, the current
' D601CodigoDTO, read-only limit arrays for inputs and outputs, settable filters, PuntoRocio and
' riesgoRocio. ID601Service inherits it and adds the selection and calculation inputs, miPatron
' and llenaModelos. Code that only needs limits or the two Rocio functions can depend on the base
' interface, and any ID601Service value is accepted where ID601BaseServices is expected.
Imports SelroLix.D601.DTOs
Imports SelroLix.D601.Services

Namespace D601.Services
Public Interface ID601BaseServices
    Property Idioma() As String
    Property CodigoDTO() As D601CodigoDTO
    Property VelocidadBoca() As Boolean
    ReadOnly Property getD601List() As List(Of D601DTO)
    ReadOnly Property VLim() As Double()
    ''' <summary>
    ''' PsLim, VW_KLim, LWALim and AltitudLim are Integer arrays, and every other limit in this
    ''' interface is a Double array.
    ''' </summary>
    ReadOnly Property PsLim() As Integer()
    ReadOnly Property PorcientoLim() As Double()

    ReadOnly Property TP_HLim() As Double()
    ReadOnly Property TP_KLim() As Double()

    ReadOnly Property TR_HLim() As Double()
    ReadOnly Property TR_KLim() As Double()

    ReadOnly Property TW1_HLim() As Double()
    ReadOnly Property TW1_KLim() As Double()

    ReadOnly Property TW2_HLim() As Double()
    ReadOnly Property TW2_KLim() As Double()

    ReadOnly Property VW_KLim() As Integer()

    ReadOnly Property HRLim() As Double()
    ReadOnly Property QT_HLim() As Double()
    ReadOnly Property QT_KLim() As Double()
    ReadOnly Property LWALim() As Integer()
    ReadOnly Property AltitudLim() As Integer()
    'límites de las salidas
    ReadOnly Property Lsu_Lim() As Double()
    ReadOnly Property X_Lim() As Double()
    ReadOnly Property Y_Lim() As Double()
    ''' <summary>
    ''' The filters are read-write, unlike the limits around them, and their types follow the
    ''' matching limits: Double for QT, Integer for LWA.
    ''' </summary>
    Property QT_Kfilter() As Double
    Property QT_Hfilter() As Double
    Property LWAfilter() As Integer

    Function PuntoRocio(ByVal t2 As Double, ByVal rh As Double) As Double
    ''' <summary>
    ''' riesgoRocio takes the same t2 and rh as PuntoRocio plus tw1, and it returns a Boolean
    ''' instead of a Double.
    ''' </summary>
    Function riesgoRocio(ByVal t2 As Double, ByVal rh As Double, ByVal tw1 As Double) As Boolean
End Interface
Public Interface ID601Service
    Inherits ID601BaseServices

    Property HR As Integer
    ''' <summary>
    ''' HR and ALTITUD are Integers, and their base limits HRLim and AltitudLim are a Double array
    ''' and an Integer array respectively.
    ''' </summary>
    Property ALTITUD As Integer
    Property Gama() As String
    Property Modelo() As String
    Property Vias() As Integer
    Property Longitud() As Integer
    Property NL() As String
    Property Tobera() As String
    Property Instalacion() As String
    Property Bocas() As String
    Property BocasDiametro() As String

    Property Uso() As String
    Property ComparadorLongitud() As String
    Property ComparadorDiametro() As String
    Property Entrada() As String
    Property CalculoPor() As String

    Property PS() As Double
    Property VZU() As Integer
    Property Ajustetobera() As Integer
    Property VW_H() As Integer
    Property TP_H() As Double
    Property TR_H() As Double
    Property TW2_H() As Double
    Property TW1_H() As Double

    Property VW_K() As Integer
    Property TP_K() As Double
    Property TR_K() As Double
    Property TW2_K() As Double
    Property TW1_K() As Double

    ''' <summary>
    ''' miPatron returns D601ModeloDTO items built from a D601ModelosParamsDTO, a different type
    ''' from the D601DTO list exposed by getD601List.
    ''' </summary>
    Function miPatron(ByVal params As D601ModelosParamsDTO) As List(Of D601ModeloDTO)
    Sub llenaModelos()
End Interface
End Namespace
