' Extends ICombi for KWB with Ranuras, Largo and PosicionLamas inputs, a DataRow loader, a typed
' list and a redeclared Descripcion.
Imports ZenlaToC.Combi
Namespace KWB
Public Interface IKWB
    Inherits ICombi
    WriteOnly Property Ranuras As String
    WriteOnly Property Largo As Integer
    WriteOnly Property PosicionLamas As String
    ReadOnly Property getKWB As List(Of objKWB)
    Sub RowToObject(l As DataRow)
    Function Descripcion(codigo As String) As String
End Interface
End Namespace
