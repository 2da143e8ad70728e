' Extends ICombi for the PIL variant, matching ICombiDQJ without Lamas, with its own row loader,
' typed list and string-keyed VZU limits.
Namespace Combi
Public Interface ICombiPIL
    Inherits ICombi
    'PROPIEDADES
    WriteOnly Property Placa As String
    WriteOnly Property SAKCompuerta As String
    WriteOnly Property SAKJunta As String
    Sub RowToObject(l As DataRow)
    ReadOnly Property getCOMBIPIL As List(Of objCombiPIL)
    ReadOnly Property limVZU(nw As String) As Integer()
End Interface

End Namespace
