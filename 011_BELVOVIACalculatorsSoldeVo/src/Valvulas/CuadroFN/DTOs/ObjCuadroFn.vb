' Holds the CUADRO and FUNCION values of one row built by CamposFuncion.
Namespace Valvulas.CuadroFN.DTOs
Public Class ObjCuadroFn
    Public Property CUADRO As String
    Public Property FUNCION As String
End Class
End Namespace
