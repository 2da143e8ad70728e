' Declares an NBS selection service that callers configure through properties, many of them
' write-only, and then read back through the list of NBSDTO items and the arrays of limits.
' creaCodigo and sacaTexto each turn one NBSDTO into a string. The Limites and Medio members take
' the model, size, installation, filter or use, and speed as explicit arguments instead of reading
' them from the properties.
Imports SelroLix.NBS
Imports BELVOVIA.Calculators.Extensions
Namespace NBS.Services
Public Interface INBSService
    Property Familia As String
    Property Gama As String
    Property Nw As Integer
    Property Instalacion As String
    Property PosCnxHidra As String
    Property MarcoBoca As String
    Property Filtro As String
    Property ExtraccionFiltro As String
    Property Separador As String
    Property Mezcla As String
    ''' <summary>
    ''' The properties from Uso through Vw_K are write-only, so a caller cannot read back what it
    ''' set and must keep its own copy.
    ''' </summary>
    WriteOnly Property Uso As String
    WriteOnly Property AlturaMar As Integer
    WriteOnly Property Velocidad As Double
    WriteOnly Property Ps As Double
    WriteOnly Property Vzu As Integer
    WriteOnly Property CalculoPor As String
    WriteOnly Property Entra As String
    WriteOnly Property Systemkurve As Boolean
    WriteOnly Property Conducto As String
    WriteOnly Property Tw1_H As Double
    WriteOnly Property Tw2_H As Double
    WriteOnly Property Tr_H As Double
    WriteOnly Property Hr_H As Integer
    WriteOnly Property Vw_H As Integer
    WriteOnly Property Tw1_K As Double
    WriteOnly Property Tw2_K As Double
    WriteOnly Property Tr_K As Double
    WriteOnly Property Hr_K As Integer
    WriteOnly Property Vw_K As Integer
    Property Tl2Alta As Boolean
    ReadOnly Property GetNBSList As List(Of DTOs.NBSDTO)
    ReadOnly Property AltitudLim As Double()
    ReadOnly Property TW1_KLim As Double()
    ReadOnly Property TW2_KLim As Double()
    ReadOnly Property TR_KLim As Double()
    ReadOnly Property HR_KLim As Double()
    ''' <summary>
    ''' VW_KLim and VW_HLim are read-write, unlike the other array properties, so callers can
    ''' replace them.
    ''' </summary>
    Property VW_KLim As Double()
    Property VW_HLim As Double()
    ReadOnly Property TW1_HLim As Double()
    ReadOnly Property TW2_HLim As Double()
    ReadOnly Property TR_HLim As Double()
    ReadOnly Property HR_HLim As Double()
    ''' <summary>
    ''' VelocidadLim is the only array here typed Integer(); the others are Double().
    ''' </summary>
    ReadOnly Property VelocidadLim As Integer()
    ReadOnly Property VzuLim As Double()
    ReadOnly Property PsLim As Double()

    Function creaCodigo(l As DTOs.NBSDTO) As String
    Function sacaTexto(l As DTOs.NBSDTO) As String

    Property Idioma As String

    Sub llenaModelos()

    ''' <summary>
    ''' Both Subs return nothing, so any result shows only through the implementation's state. Their
    ''' velocidad argument is Integer, while the Velocidad property is Double.
    ''' </summary>
    Sub LimitesVzuPs(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer)
    Sub LimitesVw(Modelo As String, NW As Integer, Instalacion As String, uso As String, velocidad As Integer)

    ''' <summary>
    ''' These return Integer, so they give whole numbers only.
    ''' </summary>
    Function VzuMedio(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) As Integer
    Function PsMedio(Modelo As String, NW As Integer, Instalacion As String, Filtro As String, velocidad As Integer) As Integer
    Function VWMedio(Modelo As String, NW As Integer, Instalacion As String, Uso As String, velocidad As Integer) As Integer


End Interface
End Namespace
