' Extends IMino for the DSX variant and matches IMinoDSA, except that ColorLamas and DireccionVena
' replace ColorToberas and Plenum and the typed list holds objMinoDSX.
Imports System.Collections.Generic
Imports System.Data

Namespace Mino
Public Interface IMinoDSX
    Inherits IMino
    'métodos propios
    Function sacaTexto(l As DataRow) As String
    Function creaCodigo(l As DataRow) As String
    'como son específicos tengo que repetirlos
    WriteOnly Property ColorLamas As String
    WriteOnly Property Placa As String
    WriteOnly Property DireccionVena As String
    WriteOnly Property Conexion As String
    WriteOnly Property Accesorios As String
    WriteOnly Property Fijacion As String
    ReadOnly Property getMINOSDSX As List(Of objMinoDSX)
    Sub RowToObject(l As DataRow)
End Interface
End Namespace
