Namespace Difusores

  ''' <summary>
  ''' Besides the flow range for a length L, implementers give VelocidadInicial and NumeroArquímedes
  ''' from Vzu and AreaInicial.
  ''' </summary>
  Public Interface IDSCL
    Inherits IDifusores
    Function VelocidadInicial(Vzu As Integer, AreaInicial As Double) As Double
    Function NumeroArquímedes(Vzu As Integer, DeltaT As Double, AreaInicial As Double, kH0 As Double) As Double
    ReadOnly Property VZULimDSCL(L As Integer) As Integer()
  End Interface

End Namespace
