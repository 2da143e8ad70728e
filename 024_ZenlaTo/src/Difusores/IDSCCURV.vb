' Extends IDifusores with a write-only Radio and an integer array VZULimDsc indexed by L.
Namespace Difusores

  Public Interface IDSCCURV
    Inherits IDifusores
    WriteOnly Property Radio As Integer
    ReadOnly Property VZULimDsc(L As Integer) As Integer()
  End Interface

End Namespace
