' Extends IDifusores with Descripcion and three read-only limit arrays, VZULimPIL, AptLimPIL and
' XkrLimPIL, each looked up by a modelo string.
Namespace Difusores

  Public Interface IPIL
    Inherits IDifusores
    Function Descripcion(codigo As String) As String
    ReadOnly Property VZULimPIL(modelo As String) As Integer()
    ReadOnly Property AptLimPIL(modelo As String) As Integer()
    ReadOnly Property XkrLimPIL(modelo As String) As Double()
  End Interface
End Namespace
