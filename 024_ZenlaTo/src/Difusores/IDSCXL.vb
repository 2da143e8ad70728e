Namespace Difusores

  Public Interface IDSCXL
    Inherits IDifusores
    ''' <summary>
    ''' Flow range for a length L, as VZULimDsc gives it for IDSC.
    ''' </summary>
    ReadOnly Property VZULimDSCXL(L As Integer) As Integer()
  End Interface

End Namespace
