' Holds a CUADRO string paired with a FUNCION string.
Imports System.Xml.Serialization

Namespace DifusoresComun
Public Class objCuadroFn

    Public Property CUADRO As String
    Public Property FUNCION As String
End Class
End Namespace
