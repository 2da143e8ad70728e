Namespace Audix.Services
  ''' <summary>
  ''' Contract of the Audix calculator: the inputs that frmAUDIX sets before misModelos.
  ''' </summary>
  Public Interface iAudix
    Inherits iBaseAudix

    Property TIPO As String
    Property DIFUSOR As String
    Property H As Integer
    Property L As Integer
    Property Aire As String
    Property Compuerta As Integer
    Property VZU As Integer
    Property VAB As Integer
    Property APTZU As Double
    Property APTAB As Double
    Property LWA As Double
    Property LWAZU As Double
    Property LWAAB As Double

  End Interface
End Namespace
