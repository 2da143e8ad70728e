Namespace Difusores

  ''' <summary>
  ''' The straight DSC slot diffusers (DSC, DSCP, DSCPLASTER): the flow range of a length.
  ''' </summary>
  Public Interface IDSC
    Inherits IDifusores
    ReadOnly Property VZULimDsc(L As Integer) As Integer()
  End Interface

End Namespace
