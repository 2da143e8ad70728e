Namespace Difusores

  Public Interface IDSCPLASTER
    Inherits IDifusores
  End Interface

End Namespace
