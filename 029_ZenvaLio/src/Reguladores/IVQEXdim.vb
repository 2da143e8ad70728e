' Declares two lookups that return untyped ArrayLists, so callers must cast each element.
Namespace Reguladores
Public Interface IVQEXdim
    Function dameAlturas(base As Integer, compara As String) As ArrayList
    Function dameBases(altura As Integer, compara As String) As ArrayList
End Interface
End Namespace
