' Extends IMino for the DSA variant with two methods that turn a DataRow into a string, six
' write-only string options, a typed list of objMinoDSA and a row loader.
Imports System.Collections.Generic
Imports System.Data

Namespace Mino
Public Interface IMinoDSA
    Inherits IMino
    'métodos propios
    Function sacaTexto(l As DataRow) As String
    Function creaCodigo(l As DataRow) As String
    'como son específicos tengo que repetirlos
    WriteOnly Property ColorToberas As String
    WriteOnly Property Placa As String
    WriteOnly Property Plenum As String
    WriteOnly Property Conexion As String
    WriteOnly Property Accesorios As String
    WriteOnly Property Fijacion As String
    ReadOnly Property getMINOSDSA As List(Of objMinoDSA)
    Sub RowToObject(l As DataRow)
End Interface
End Namespace
