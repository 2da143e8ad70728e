Namespace Difusores

  Public Interface IDSX
    Inherits IDifusores
  End Interface

End Namespace
