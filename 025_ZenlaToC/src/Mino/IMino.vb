' Declares the Mino product-family contract, which parallels ICombi but has a single APT input and
' a Yh input and lacks NuevoCodigo, VolumenMal and Descripcion. Callers pass inputs through
' write-only properties and read Mensaje, Contador, Total and getModelos. The limit arrays stay
' read-write so they can be inspected or replaced, and the row-level methods link DataRow and
' DataTable data to that state.
Imports ZenlaToC.comun.DTOs

Namespace Mino
Public Interface IMino
    Property YLim As Double()
    ''' <summary>
    ''' When opc is omitted, the call receives the literal "--".
    ''' </summary>
    Function busTexto(var As String, Optional opc As String = "--") As String
    WriteOnly Property Idioma As String
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    'PROPIEDADES
    WriteOnly Property TIPO As String
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property APT As Double
    WriteOnly Property LWA As Double
    WriteOnly Property X As Double
    WriteOnly Property Y As Double
    WriteOnly Property Vmax As Double
    WriteOnly Property Ath As Double
    WriteOnly Property Atk As Double
    WriteOnly Property Xkr As Double
    WriteOnly Property Yh As Double
    WriteOnly Property I As Double
    WriteOnly Property Tv As Double
    'Arrays
    ReadOnly Property getModelos As DataTable
    Property VZULim As Integer()
    Property LwaLim As Integer()
    Property AptLim As Integer()
    Property XLim As Double()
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
    ''' As in ICombi, the ByRef table lets an implementation replace the caller's DataTable
    ''' reference.
    ''' </summary>
    Function addLin(ByRef dtModelos As DataTable) As DataRow
    Function cuadroFN(tipo As String) As List(Of objCuadroFn)
    Sub misModelos()
End Interface
End Namespace
