' Extends ICombi for the DQJ variant with four write-only string options, a DataRow loader, a
' typed list and a string-keyed VZU limit lookup.
Namespace Combi
Public Interface ICombiDQJ
    Inherits ICombi
    'PROPIEDADES
    WriteOnly Property Lamas As String
    WriteOnly Property Placa As String
    WriteOnly Property SAKCompuerta As String
    WriteOnly Property SAKJunta As String
    Sub RowToObject(l As DataRow)
    ReadOnly Property getCOMBIDQJ As List(Of objCombiDQJ)
    ReadOnly Property limVZU(nw As String) As Integer()
End Interface

End Namespace
