' One CUADRO/FUNCION pair of strings; CamposFuncion adds one for each matching campofuncion row.
Namespace REJILLAS.CuadroFN.DTOs
Public Class ObjCuadroFn
    Public Property CUADRO As String
    Public Property FUNCION As String
End Class
End Namespace
