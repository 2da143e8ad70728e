Imports SelroLix.CULTRASL

Namespace CULTRASL
''' <summary>
''' Almost every member is read-write. Only VzuVal, VPLim and GetCULTRASLList are read-only.
''' </summary>
Public Interface ICULTRASLService

    ''' <summary>
    ''' Each configuration option is typed as String here, so the contract itself does not restrict
    ''' which option values a caller may set.
    ''' </summary>
    Property CODIGOMODELO() As String
    Property GAMA() As String
    Property NW() As String
    Property INSTALACION() As String
    Property ALTURA() As String
    Property CARCASACOLOR() As String
    Property MONTAJE() As String
    Property SUJECION() As String
    Property DIFZU() As String
    Property DIFZUCOLOR() As String
    Property DIFAB() As String
    Property DIFABCOLOR() As String
    Property MARCO() As String
    Property BOCAPOS() As String
    Property BOCADIM() As String
    Property CNXHIDRAPOS() As String
    Property CNXHIDRAREG() As String
    Property CNXELEC() As String
    Property CONTROL() As String
    Property EVACUACION() As String
    Property BOMBA() As String
    Property NWoperator() As String
    Property Altidud() As Integer

    Property Uso() As String
    Property Voltios() As Double
    Property Vzu() As Integer
    Property CalculoPor() As String




    ''' <summary>
    ''' The _H and _K groups mirror each other: each has Tw1, Tw2 and Tr as Double and Hr and Vw as
    ''' Integer.
    ''' </summary>
    Property Systemkurve() As Boolean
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
    ''' <summary>
    ''' VP is an Integer, while the related VPls is a Double; the TP and HRP pairs again split into
    ''' _K and _H variants.
    ''' </summary>
    Property VP() As Integer
    Property TP_K() As Double
    Property HRP_K() As Integer
    Property TP_H() As Double
    Property HRP_H() As Integer

    'límites
    Property Altidudlim() As Integer()
    ''' <summary>
    ''' Limit properties return arrays, and the contract fixes neither their length nor their order.
    ''' HR_KLim and HR_HLim are Double arrays even though Hr_K and Hr_H are Integers.
    ''' </summary>
    Property AltoLim() As Integer()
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
    'Sólo miro VzuMin, ya que de momento, no hay, ni tan siquiera tamaños más grandes
    ReadOnly Property VzuVal(ByVal gama As String, ByVal b As String) As Double
    Property VoltLim() As Double()
    Property TP_KLim() As Double()
    Property HRP_KLim() As Integer()
    Property TP_HLim() As Double()
    Property HRP_HLim() As Integer()
    ''' <summary>
    ''' Unlike the settable limit arrays, these limits are read-only and depend on the boca
    ''' argument.
    ''' </summary>
    ReadOnly Property VPLim(ByVal boca As String) As Double()
    Property VPls() As Double


    Property Idioma() As String
    ''' <summary>
    ''' Takes no arguments and returns nothing, so any effect can only be seen through state such as
    ''' GetCULTRASLList.
    ''' </summary>
    Sub llenaModelos()

    ''' <summary>
    ''' The list of CULTRASLDTO results this contract exposes.
    ''' </summary>
    ReadOnly Property GetCULTRASLList() As List(Of CULTRASLDTO)

    ''' <summary>
    ''' Both functions take one CULTRASLDTO and return a String, and the contract sets no rule for a
    ''' Nothing argument.
    ''' </summary>
    Function creaCodigo(ByVal l As CULTRASLDTO) As String

    Function sacaTexto(ByVal l As CULTRASLDTO) As String


End Interface
End Namespace
