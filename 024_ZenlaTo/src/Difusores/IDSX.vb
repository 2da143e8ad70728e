Namespace Difusores

  Public Interface IDSX
    Inherits IDifusores
    ''' <summary>
    ''' Flow range for a length L, like VZULimDsc in IDSC.
    ''' </summary>
    ReadOnly Property VZULimDsx(L As Integer) As Integer()
  End Interface

End Namespace
