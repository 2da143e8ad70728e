' Declares the contract for a CTT selection service. Configuration, calculation values and limits
' are almost all read-write properties, unlike the write-only inputs of the AQS and CNV contracts.
' Values come in _K and _H groups with matching Lim arrays. Two indexed read-only properties,
' VzuVal and VPLim, return a value or limit for a given gama or boca string. creaCodigo and
' sacaTexto take a CttDTO, and GetCttList holds the list of those records.
Imports SelroLix.CTT.DTOs

Namespace CTT
Public Interface ICttService
    Property Familia() As String
    ''' <summary>
    ''' Gama is an Integer here, yet VzuVal takes gama as a String, so callers passing the current
    ''' range must convert it.
    ''' </summary>
    Property Gama() As Integer
    Property Alto() As String
    Property Posicion() As String
    Property Montaje() As String
    Property DifusorZu() As String
    Property DifusorZuColor() As String
    Property Aroma() As String
    Property DifusorAb() As String
    Property DifusorAbColor() As String
    Property BocaAirePosicion() As String
    Property BocaAireDiametro() As String
    Property CnxHidraulicaPos() As String
    Property CnxHidraulica() As String
    Property RegHidraulica() As String
    Property CnxElectrica() As String
    Property Control() As String
    Property Bandeja() As String
    Property Filtro() As String

    Property Uso() As String
    Property Vuso() As List(Of Integer)
    Property Velocidad() As Double
    Property Vzu() As Integer
    Property VzuTpc() As Integer
    Property CalculoPor() As String
    Property Tw1_H() As Double
    Property Tw2_H() As Double
    Property Tr_H() As Double
    Property Hr_H() As Integer
    Property Vw_H() As Integer
    Property Tw1_K() As Double
    Property Tw2_K() As Double
    Property Tr_K() As Double
    Property Hr_K() As Integer
    Property Vw_K() As Integer
    Property VP() As Integer
    Property TP_K() As Double
    Property HRP_K() As Integer
    Property TP_H() As Double
    Property HRP_H() As Integer

    'límites
    Property AltitudLim() As Integer()
    ''' <summary>
    ''' VzuVal and VPLim are the only read-only members here, and each is indexed by a string
    ''' argument.
    ''' </summary>
    ReadOnly Property VzuVal(ByVal gama As String) As Double
    Property VoltLim() As Double()
    Property TW1_KLim() As Double()
    Property TW2_KLim() As Double()
    Property TR_KLim() As Double()
    Property HR_KLim() As Double()
    Property VW_KLim() As Double()
    Property TW1_HLim() As Double()
    Property TW2_HLim() As Double()
    Property TR_HLim() As Double()
    Property HR_HLim() As Double()
    Property VW_HLim() As Double()
    Property GetCttList() As List(Of CttDTO)
    Property Idioma() As String
    Property TP_KLim() As Double()
    ''' <summary>
    ''' The HRP limits are Integer arrays, matching the Integer HRP_K and HRP_H inputs, while the TP
    ''' limits are Double arrays.
    ''' </summary>
    Property HRP_KLim() As Integer()
    Property TP_HLim() As Double()
    Property HRP_HLim() As Integer()
    ReadOnly Property VPLim(ByVal boca As String) As Double()

    Property VPls() As Double
    ''' <summary>
    ''' It is spelled Altidud as declared and is an Integer, while AltitudLim is an Integer array.
    ''' </summary>
    Property Altidud() As Integer
    Property AltoLim() As Integer()
    'Acciones
    Sub llenaModelos()

    Function creaCodigo(ByVal l As CttDTO) As String
    Function sacaTexto(ByVal l As CttDTO) As String
End Interface
End Namespace
