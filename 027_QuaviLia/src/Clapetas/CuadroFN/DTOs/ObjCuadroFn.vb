' A CUADRO and FUNCION pair of strings, created empty and then filled through its properties.
Namespace Clapetas.CuadroFN.DTOs
  Public Class ObjCuadroFn
    Public Property CUADRO As String
    Public Property FUNCION As String
    Public Sub New()
    End Sub
  End Class
End Namespace
