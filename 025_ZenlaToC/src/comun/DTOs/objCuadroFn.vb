' Plain pair of strings, CUADRO and FUNCION, filled from XML rows.
Namespace comun.DTOs


Public Class objCuadroFn
    Public Property CUADRO As String
    Public Property FUNCION As String

End Class

End Namespace
