' Defines the contract for the Combi product family. Callers pass inputs through write-only
' properties, which cannot be read back through this interface. They read results through
' read-only properties such as Mensaje, Contador, Total, VolumenMal and getModelos. The limit
' arrays are read-write, so a caller can inspect or replace them, and the DataRow and DataTable
' methods link row data to this state.
Imports ZenlaToC.comun.DTOs

Namespace Combi
Public Interface ICombi
    Function Descripcion(codigo As String) As String
    WriteOnly Property NuevoCodigo As String
    WriteOnly Property Idioma As String
    ReadOnly Property VolumenMal As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    'PROPIEDADES
    WriteOnly Property TIPO As String
    WriteOnly Property NWx As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property Aire As String
    WriteOnly Property VZU As Integer
    WriteOnly Property VAB As Integer
    WriteOnly Property LWA As Double
    WriteOnly Property APTzu As Double
    WriteOnly Property APTab As Double
    WriteOnly Property X As Double
    WriteOnly Property Y As Double
    WriteOnly Property Vmax As Double
    WriteOnly Property Atk As Double
    WriteOnly Property Xkr As Double
    WriteOnly Property Ath As Double
    WriteOnly Property I As Double
    WriteOnly Property Tv As Double
    'Arrays
    WriteOnly Property limitesVS As Integer()
    ReadOnly Property getModelos As DataTable
    Property VZULim As Integer()
    Property VABLim As Integer()
    Property LwaLim As Integer()
    Property AptZuLim As Integer()
    Property AptAbLim As Integer()
    Property XLim As Double()
    Property YLim As Double()
    Property VmaxLim As Double()
    Property AthLim As Double()
    Property AtkLim As Double()
    Property XkrLim As Double()
    Property YhLim As Double()
    Property ILim As Double()
    Property TvLim As Double()
    'metodos
    Function lineaValida(linACT As DataRow) As Boolean
    ''' <summary>
    ''' Because dtModelos is passed ByRef, an implementation may assign a new table to the caller's
    ''' variable instead of only adding rows to it.
    ''' </summary>
    Function addLin(ByRef dtModelos As DataTable) As DataRow
    Function cuadroFN(tipo As String) As List(Of objCuadroFn)
    Sub misModelos()
End Interface

End Namespace
