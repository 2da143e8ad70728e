' Extends ICombi for the DSC variant with write-only options, a DataRow loader, a typed list, and
' VZU and VAB limit lookups keyed by an integer length.
Namespace Combi
Public Interface ICombiDSC
    Inherits ICombi
    'PROPIEDADES
    WriteOnly Property Temperatura As String
    WriteOnly Property Ranuras As String
    WriteOnly Property Largo As Integer
    WriteOnly Property PosicionLamas As String
    WriteOnly Property SAKBoca As String
    Sub RowToObject(l As DataRow)
    ReadOnly Property getCOMBIDSC As List(Of objCombiDSC)
    ReadOnly Property limVZU(L As Integer) As Integer()
    ReadOnly Property limVAB(L As Integer) As Integer()
    ''' <summary>
    ''' This has the same signature as ICombi.Descripcion, so an implementer must satisfy both
    ''' declarations.
    ''' </summary>
    Function Descripcion(codigo As String) As String
End Interface

End Namespace
