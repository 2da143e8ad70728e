' Extends IDSC with a Radio integer that callers can set but not read back here.
Namespace Difusores

  Public Interface IDSCP
    Inherits IDSC
    WriteOnly Property Radio As Integer
  End Interface

End Namespace
