Namespace Difusores

  ''' <summary>
  ''' Adds no members to IDSC; it only marks the classes that implement it.
  ''' </summary>
  Public Interface IDSCPLASTER
    Inherits IDSC
  End Interface

End Namespace
