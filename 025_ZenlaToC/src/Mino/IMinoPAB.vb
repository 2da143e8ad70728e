' Extends IMino for the PAB variant with two DataRow-to-string methods, four write-only options
' that mirror objMinoPAB's properties, its typed list and a row loader.
Imports System.Collections.Generic
Imports System.Data

Namespace Mino
Public Interface IMinoPAB
    Inherits IMino
    Function sacaTexto(l As DataRow) As String
    Function creaCodigo(l As DataRow) As String
    WriteOnly Property Placa As String
    WriteOnly Property Marco As String
    WriteOnly Property Conexion As String
    WriteOnly Property Accesorios As String
    ReadOnly Property getMINOSPAB As List(Of objMinoPAB)
    Sub RowToObject(l As DataRow)
End Interface
End Namespace
