' The valve calculator contract. Inputs go in through write-only properties (TIPO, NW, NWx, OPC,
' Separa, Aire, VZU, APT, LWA). Three limit arrays can be both set and read. Results come back
' through getModelos and getValvulas, with Mensaje, Total and Contador alongside. RowToObject,
' addLin and lineaValida work on single DataRows.
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.DTOs

Namespace Valvulas
Public Interface IValvulas

    WriteOnly Property TIPO As String
    WriteOnly Property NW As Integer
    WriteOnly Property NWx As Integer
    WriteOnly Property OPC As String
    WriteOnly Property Separa As Double
    WriteOnly Property Aire As String
    WriteOnly Property VZU As Integer
    Property VZULim As Integer()
    WriteOnly Property APT As Double
    Property AptLim As Integer()
    WriteOnly Property LWA As Double
    Property LwaLim As Integer()

    ReadOnly Property getModelos As DataTable
    ReadOnly Property getValvulas As List(Of ValvulaDTO)
    WriteOnly Property Idioma As String
    ReadOnly Property Mensaje As String
    WriteOnly Property NuevoCodigo As String
    ReadOnly Property Total As Integer
    ReadOnly Property Contador As Integer

    Sub misModelos()
    Sub RowToObject(l As DataRow)
    Function addLin(ByRef dtModelos As DataTable) As DataRow
    Function cuadroFN(tipo As String) As List(Of CuadroFN.DTOs.ObjCuadroFn)
    Function Descripcion(codigo As String) As String
    Function lineaValida(linACT As DataRow) As Boolean
End Interface

End Namespace
