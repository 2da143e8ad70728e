' Declares the contract for an Aquaris selection service: callers set configuration strings and
' the size, push operating values through write-only properties, then read the AquarisDTO list and
' the limit arrays. For the Tw1, Tw2, Tr, Hr and Vw inputs in both the _H and _K groups there is a
' read-only array with the same stem followed by Lim. AlturaMar, Ps and Vzu also have limit arrays
' (AltitudLim, PsLim, VzuLim). Model loading, code and text building and the min and max lookups
' are methods, and the record-level ones take an AquarisDTO.
Namespace AQS
Public Interface IAquarisService
    Property Familia() As String
    Property Gama() As String
    Property Tamano() As Integer

    Property Instalacion() As String
    Property Montaje() As String
    Property PosCnxHidra() As String
    Property VALFR() As String
    Property VALCL() As String
    Property Actuador() As String
    Property PosCnxElec() As String
    Property Bandeja() As String
    Property Bomba() As String
    Property MarcoBoca() As String
    Property Filtro() As String
    Property Aspiracion() As String
    Property Regulacion() As String
    ''' <summary>
    ''' The properties from here down are write-only, so a caller that sets a value cannot read it
    ''' back through this interface and must keep its own copy if it needs one later.
    ''' </summary>
    WriteOnly Property Uso() As String
    WriteOnly Property NWoperator() As String
    WriteOnly Property AlturaMar() As Integer
    WriteOnly Property Velocidad() As Double
    WriteOnly Property Ps() As Double
    WriteOnly Property Vzu() As Integer
    WriteOnly Property CalculoPor() As String
    WriteOnly Property Entra() As String
    WriteOnly Property Systemkurve() As Boolean 'La línea de Sistema siempre es pasante y, de momento, convive con el sistema normal, 
    'en los cálculos cuando tienes sistema detectas que es pasante
    WriteOnly Property Conducto() As String
    WriteOnly Property Tw1_H() As Double
    WriteOnly Property Tw2_H() As Double
    WriteOnly Property Tr_H() As Double
    WriteOnly Property Hr_H() As Integer
    WriteOnly Property Vw_H() As Integer
    WriteOnly Property Tw1_K() As Double
    WriteOnly Property Tw2_K() As Double
    WriteOnly Property Tr_K() As Double
    WriteOnly Property Hr_K() As Integer
    WriteOnly Property Vw_K() As Integer

    ''' <summary>
    ''' AquarisDTO is the same record type that creaCodigo, sacaTexto and reRuido take.
    ''' </summary>
    ReadOnly Property GetAquarisList() As List(Of AquarisDTO)
    'campos límite para el calculo del COP
    ReadOnly Property AltitudLim() As Double()
    ReadOnly Property TW1_KLim() As Double()
    ReadOnly Property TW2_KLim() As Double()
    ReadOnly Property TR_KLim() As Double()
    ReadOnly Property HR_KLim() As Double()
    ReadOnly Property VW_KLim() As Double()
    ReadOnly Property TW1_HLim() As Double()
    ReadOnly Property TW2_HLim() As Double()
    ReadOnly Property TR_HLim() As Double()
    ReadOnly Property HR_HLim() As Double()
    ReadOnly Property VW_HLim() As Double()
    ''' <summary>
    ''' PsLim is the only limit typed as an Integer array; every other limit here is a Double array.
    ''' </summary>
    ReadOnly Property PsLim() As Integer()

    ReadOnly Property VzuLim() As Double()

    ReadOnly Property VoltLim() As Double()

    Property Idioma() As String
    Sub llenaModelos()
    ''' <summary>
    ''' velocidad defaults to 0 when omitted, and VzuMaxGradoRegresion takes the same optional
    ''' argument with the same default.
    ''' </summary>
    Function PsMaxDatosCurva(ByVal Modelo As String, Optional ByVal velocidad As Double = 0) As Double
    Function VzuMaxGradoRegresion(ByVal Modelo As String, Optional ByVal velocidad As Double = 0) As Double

    Function creaCodigo(ByVal l As AquarisDTO) As String
    Function sacaTexto(ByVal l As AquarisDTO) As String

    ''' <summary>
    ''' Mdl is passed ByRef, so an implementation may replace the caller's AquarisDTO reference
    ''' itself, not only change its fields.
    ''' </summary>
    Sub reRuido(ByRef Mdl As AquarisDTO)
    ''' <summary>
    ''' Unlike PsMaxDatosCurva and VzuMaxGradoRegresion, this takes the model as an Integer, and it
    ''' also needs the Instalacion and Filtro strings.
    ''' </summary>
    Function VzuMin(ByVal Modelo As Integer, ByVal Instalacion As String, ByVal Filtro As String) As Double


End Interface
End Namespace
