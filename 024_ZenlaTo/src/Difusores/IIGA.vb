' Extends IDifusores, redeclaring Descripcion so it hides the inherited one; both need
' implementing.
Namespace Difusores

  Public Interface IIGA
    Inherits IDifusores
    Function Descripcion(codigo As String) As String
  End Interface
End Namespace
