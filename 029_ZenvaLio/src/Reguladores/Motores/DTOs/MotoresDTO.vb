Namespace Reguladores.Motores.DTOs
''' <summary>
''' One row of a motor catalogue (tbl_Reguladores_Motores_*): the actuator and the air speed range
''' it regulates.
''' </summary>
Public Class MotoresDTO
    Public Property Id As String

    Public Property Texto As String

    Public Property Tipo As Integer

    Public Property AjusteMin As Integer

    Public Property vsMin As Double

    Public Property vsMax As Double

    Public Property Regler As Integer
End Class
End Namespace
