' Extends IDifusores with Descripcion and two read-only string arrays, Alturas and Longitudes,
' each indexed by tipo.
Namespace Difusores
  Public Interface IDBB
    Inherits IDifusores
    Function Descripcion(codigo As String) As String
    ReadOnly Property Alturas(tipo As String) As String()
    ReadOnly Property Longitudes(tipo As String) As String()
  End Interface

End Namespace
