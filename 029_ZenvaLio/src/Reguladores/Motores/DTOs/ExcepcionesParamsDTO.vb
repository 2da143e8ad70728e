' Holds Ejecucion, Base and Altura with a comparator string each, and Vs, without NW or models.
Namespace Reguladores.Motores.DTOs
Public Class ExcepcionesParamsDTO
    Public Property Ejecucion As String

    Public Property Base As Integer

    Public Property Altura As Integer

    Public Property ComparadorBase As String

    Public Property ComparadorAltura As String

    Public Property Vs As Double
End Class
End Namespace
