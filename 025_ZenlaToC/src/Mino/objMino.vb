Namespace Mino
''' <summary>
''' Fields shared by every mino unit. Fields of a single family are declared only in the
''' subclasses objMinoDSA, objMinoDSX and objMinoPAB.
''' </summary>
Public Class objMino
    ''' <summary>
    ''' Unset numeric properties read as 0 and string ones as Nothing.
    ''' </summary>
    Public Property TIPO As String
    Public Property NW As Integer
    Public Property VENA As String
    Public Property VZU As Integer
    Public Property LWA As Integer
    Public Property APT As Integer
    Public Property X As Decimal
    Public Property VMAX As Decimal
    Public Property ATH As Decimal
    Public Property ATK As Decimal
    Public Property XKR As Decimal
    Public Property YH As Decimal
    Public Property I As Decimal
    Public Property TV As Decimal
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property DLLVERSION As String
    Public Property CODIGO As String
    Public Property TEXTO As String
End Class

''' <summary>
''' Adds six string fields of the DSA family to the shared ones, all Nothing until set.
''' </summary>
Public Class objMinoDSA
    Inherits objMino
    Public Property ColorToberas As String
    Public Property Placa As String
    Public Property Plenum As String
    Public Property Conexion As String
    Public Property Accesorios As String
    Public Property Fijacion As String
End Class

''' <summary>
''' Placa, Conexion, Accesorios and Fijacion repeat those of objMinoDSA by name only, each declared
''' in its own subclass, so code handling both families must use the subclass type to reach them.
''' </summary>
Public Class objMinoDSX
    Inherits objMino
    Public Property ColorLamas As String
    Public Property Placa As String
    Public Property DireccionVena As String
    Public Property Conexion As String
    Public Property Accesorios As String
    Public Property Fijacion As String
End Class
End Namespace
