' Plain data carrier with no logic that adds these integer, double and string fields to those
' inherited from ClapetasBaseDTO.
Namespace Clapetas
Public Class ClapetaDTO
    Inherits ClapetasBaseDTO
    Public Property NW As Integer
    Public Property H As Integer
    Public Property B As Integer
    Public Property L As Integer
    Public Property ANGULO As Integer
    Public Property AIRE As String
    Public Property VLECK As Double
    Public Property COMPUERTA As Integer
    Public Property OPCIONES As String
End Class
End Namespace
