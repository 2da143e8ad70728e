' Declares the contracts for the damper calculators. Inputs go in only through write-only
' properties, and results come out only through read-only ones: Mensaje, Contador, Total,
' getModelos and the typed object lists. Callers therefore cannot read back, through these
' interfaces, the values they set. IBK is the shared base: IBKQ adds two size pairs, IBKR adds
' one, and IBKx combines both. IBKAEN, IBKPEN, IBSKRPR and IBSKRPREU do not inherit IBK. They
' repeat much of its surface, but their limit properties take no model argument.
Imports BELVOVIA.Calculators.SoldeVo.Compuertas

Namespace Compuertas
''' <summary>
''' The base contract. Most limit lookups are keyed by a model name and return the allowed range for
''' that model. sacaTexto and creaCodigo each build a string from one DataRow of results.
''' </summary>
Public Interface IBK

    ReadOnly Property VsOut As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    Function sacaTexto(l As DataRow) As String
    Function creaCodigo(l As DataRow) As String
    WriteOnly Property Modelo As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VS As Double
    WriteOnly Property AP As Double
    WriteOnly Property Lwa As Double
    WriteOnly Property EJECUTA As String
    WriteOnly Property ACTUADOR As String
    WriteOnly Property ASG As String
    ''' <summary>
    ''' The limit setters take Double arrays, while AptLim and LwaLim return Integer arrays. Values
    ''' moved from one to the other need converting.
    ''' </summary>
    WriteOnly Property limitesVZU As Double()
    WriteOnly Property limitesVS As Double()
    WriteOnly Property limitesAP As Double()
    WriteOnly Property limitesLWA As Double()
    WriteOnly Property todosReg As Boolean

    ReadOnly Property getModelos As DataTable
    ''' <summary>
    ''' This range is the only one keyed by an integer nw rather than by a model name.
    ''' </summary>
    ReadOnly Property VzuLimRRSRRC(nw As Integer) As Integer()
    ReadOnly Property VsLim(modelo As String) As Double()
    ReadOnly Property AptLim(modelo As String) As Integer()
    ReadOnly Property LwaLim(modelo As String) As Integer()
    WriteOnly Property largo As Integer
    ReadOnly Property longitudes(modelo As String) As String()
    WriteOnly Property Idioma As String
    ReadOnly Property getBK As List(Of objBK)

    Sub Iniciame()
    Sub misModelos()
End Interface

''' <summary>
''' Adds two size inputs, each as an Integer pair (Base/BaseX, Altura/AlturaX). It also adds, per
''' model, the allowed sizes as strings and the Integer limit arrays.
''' </summary>
Public Interface IBKQ
    Inherits IBK

    WriteOnly Property BaseX As Integer
    WriteOnly Property AlturaX As Integer
    WriteOnly Property Base As Integer
    WriteOnly Property Altura As Integer
    ReadOnly Property getBKQ As List(Of objBKQ)
    ReadOnly Property alturas(modelo As String) As String()
    ReadOnly Property bases(modelo As String) As String()
    ReadOnly Property bLim(modelo As String) As Integer()
    ReadOnly Property hLim(modelo As String) As Integer()
End Interface
''' <summary>
''' The same pattern as IBKQ, but with a single size pair (Diametro/DiametroX).
''' </summary>
Public Interface IBKR
    Inherits IBK

    WriteOnly Property DiametroX As Integer
    WriteOnly Property Diametro As Integer

    ReadOnly Property getBKR As List(Of objBKR)
    ReadOnly Property diametros(modelo As String) As String()

    ReadOnly Property dLim(modelo As String) As Integer()
End Interface

''' <summary>
''' The generic damper calculator: rectangular (IBKQ) and round (IBKR) models in one, with the
''' airflow range of a model for the chosen sizes.
''' </summary>
Public Interface IBKx
    Inherits IBKQ, IBKR

    ''' <summary>
    ''' The size arguments are Object, so one property can serve both the rectangular and the round
    ''' members. The second pair is optional, so a round size can be passed alone. The IBK members
    ''' reach IBKx through both parents, but they count as one set of members, so an implementer
    ''' implements each once.
    ''' </summary>
    ReadOnly Property VzuLim(modelo As String, medida As Object, medidaX As Object, Optional medida2 As Object = Nothing, Optional medida2X As Object = Nothing) As Integer()
End Interface

''' <summary>
''' Stands apart from IBK. It replaces sacaTexto/creaCodigo with NuevoCodigo and descripcion, and it
''' drops EJECUTA and ACTUADOR. VsLim, AptLim, LwaLim, Bases, Alturas and Longitudes take no model
''' argument.
''' </summary>
Public Interface IBKAEN
    WriteOnly Property NuevoCodigo As String
    Function descripcion(codigo As String) As String
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property VsOut As Boolean
    WriteOnly Property Modelo As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VS As Double
    WriteOnly Property AP As Double
    WriteOnly Property Lwa As Double
    WriteOnly Property ASG As String
    WriteOnly Property limitesVZU As Double()
    WriteOnly Property limitesVS As Double()
    WriteOnly Property limitesAP As Double()
    WriteOnly Property limitesLWA As Double()
    WriteOnly Property todosReg As Boolean

    ReadOnly Property getModelos As DataTable
    ReadOnly Property VsLim As Double()
    ReadOnly Property AptLim As Integer()
    ReadOnly Property LwaLim As Integer()
    WriteOnly Property Base As Integer
    WriteOnly Property BaseX As Integer
    ReadOnly Property Bases As String()
    WriteOnly Property Altura As Integer
    WriteOnly Property AlturaX As Integer
    ReadOnly Property Alturas As String()
    WriteOnly Property Longitud As Integer
    ReadOnly Property Longitudes As String()

    WriteOnly Property Idioma As String
    ReadOnly Property getBKAEN As List(Of objBKAEN)
    ''' <summary>
    ''' Here the X parts of the sizes are Strings, unlike the Integer BaseX and AlturaX setters. The
    ''' altura pair is optional, so callers may pass only the base pair.
    ''' </summary>
    ReadOnly Property VzuLim(base As Integer, baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer()
    Sub Iniciame()
    Sub misModelos()
End Interface
''' <summary>
''' Matches IBKAEN except that it has no Longitud or Longitudes.
''' </summary>
Public Interface IBKPEN
    WriteOnly Property NuevoCodigo As String
    Function descripcion(codigo As String) As String
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property VsOut As Boolean
    WriteOnly Property Modelo As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VS As Double
    WriteOnly Property AP As Double
    WriteOnly Property Lwa As Double
    WriteOnly Property ASG As String
    WriteOnly Property limitesVZU As Double()
    WriteOnly Property limitesVS As Double()
    WriteOnly Property limitesAP As Double()
    WriteOnly Property limitesLWA As Double()
    WriteOnly Property todosReg As Boolean

    ReadOnly Property getModelos As DataTable
    ReadOnly Property VsLim As Double()
    ReadOnly Property AptLim As Integer()
    ReadOnly Property LwaLim As Integer()
    WriteOnly Property Base As Integer
    WriteOnly Property BaseX As Integer
    ReadOnly Property bases As String()
    WriteOnly Property Altura As Integer
    WriteOnly Property AlturaX As Integer
    ReadOnly Property alturas As String()
    WriteOnly Property Idioma As String
    ReadOnly Property getBKPEN As List(Of objBKPEN)
    ReadOnly Property VzuLim(base As Integer, baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer()
    Sub Iniciame()
    Sub misModelos()

End Interface

''' <summary>
''' The round-size variant. It keeps EJECUTA and ACTUADOR. Longitudes takes a model argument, while
''' Diametros does not.
''' </summary>
Public Interface IBSKRPR
    WriteOnly Property NuevoCodigo As String
    Function descripcion(codigo As String) As String
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property VsOut As Boolean
    WriteOnly Property Modelo As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VS As Double
    WriteOnly Property AP As Double
    WriteOnly Property Lwa As Double
    WriteOnly Property ASG As String
    WriteOnly Property EJECUTA As String
    WriteOnly Property ACTUADOR As String
    WriteOnly Property limitesVZU As Double()
    WriteOnly Property limitesVS As Double()
    WriteOnly Property limitesAP As Double()
    WriteOnly Property limitesLWA As Double()
    WriteOnly Property todosReg As Boolean

    ReadOnly Property getModelos As DataTable
    ReadOnly Property VsLim As Double()
    ReadOnly Property AptLim As Integer()
    ReadOnly Property LwaLim As Integer()
    WriteOnly Property Longitud As Integer
    ReadOnly Property Diametros As String()
    WriteOnly Property Diametro As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Idioma As String
    ReadOnly Property getBSKRPR As List(Of objBSKRPR)
    ReadOnly Property Longitudes(modelo As String) As String()
    ''' <summary>
    ''' The range is looked up from a diameter pair, D and Dx, rather than from a model name.
    ''' </summary>
    ReadOnly Property VzuLim(D As Integer, Dx As String) As Integer()
    Sub Iniciame()
    Sub misModelos()
End Interface

''' <summary>
''' Member for member the same as IBSKRPR apart from the list type it returns. Neither interface
''' inherits the other, so an object typed as one cannot be passed where the other is expected.
''' </summary>
Public Interface IBSKRPREU
    WriteOnly Property NuevoCodigo As String
    Function descripcion(codigo As String) As String
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property VsOut As Boolean
    WriteOnly Property Modelo As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VS As Double
    WriteOnly Property AP As Double
    WriteOnly Property Lwa As Double
    WriteOnly Property ASG As String
    WriteOnly Property EJECUTA As String
    WriteOnly Property ACTUADOR As String
    WriteOnly Property limitesVZU As Double()
    WriteOnly Property limitesVS As Double()
    WriteOnly Property limitesAP As Double()
    WriteOnly Property limitesLWA As Double()
    WriteOnly Property todosReg As Boolean

    ReadOnly Property getModelos As DataTable
    ReadOnly Property VsLim As Double()
    ReadOnly Property AptLim As Integer()
    ReadOnly Property LwaLim As Integer()
    WriteOnly Property Longitud As Integer
    ReadOnly Property Diametros As String()
    WriteOnly Property Diametro As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Idioma As String
    ReadOnly Property getBSKRPREU As List(Of objBSKRPREU)
    ReadOnly Property Longitudes(modelo As String) As String()
    ReadOnly Property VzuLim(D As Integer, Dx As String) As Integer()
    Sub Iniciame()
    Sub misModelos()

End Interface

End Namespace
