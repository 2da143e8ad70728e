' Adds limit arrays keyed by tipo; VZULimTV is the default property, so instance(tipo) reads it.
Namespace Difusores

  Public Interface ITV
    Inherits IDifusores

    ReadOnly Property AptLimTV(tipo As String) As Integer()
    Default ReadOnly Property VZULimTV(tipo As String) As Integer()
  End Interface

End Namespace
