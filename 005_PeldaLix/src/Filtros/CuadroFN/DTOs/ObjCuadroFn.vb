' Holds one pair of text values, CUADRO and FUNCION, as plain read/write properties; CamposFuncion
' fills one instance for each row it selects.
Namespace Filtros.CuadroFN.DTOs
Public Class ObjCuadroFn
    Private _CUADRO As String
    Public Property CUADRO() As String
        Get
            Return _CUADRO
        End Get
        Set(value As String)
            _CUADRO = value
        End Set
    End Property

    Private _FUNCION As String
    Public Property FUNCION() As String
        Get
            Return _FUNCION
        End Get
        Set(value As String)
            _FUNCION = value
        End Set
    End Property
End Class
End Namespace
