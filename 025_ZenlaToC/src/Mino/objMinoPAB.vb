' Holds the four PAB-specific string values on top of objMino, and serves as the element type that
' IMinoPAB.getMINOSPAB returns.
Namespace Mino
Public Class objMinoPAB
    Inherits objMino
    ''' <summary>
    ''' The backing fields start as Nothing, and the setters store whatever they receive without
    ''' trimming or checks, so Nothing or empty strings reach readers unchanged.
    ''' </summary>
    Private _Placa As String
    Private _Marco As String
    Private _Conexion As String
    Private _Accesorios As String

    Public Property Placa As String
        Get
            Return _Placa
        End Get
        Set(value As String)
            _Placa = value
        End Set
    End Property

    Public Property Marco As String
        Get
            Return _Marco
        End Get
        Set(value As String)
            _Marco = value
        End Set
    End Property

    Public Property Conexion As String
        Get
            Return _Conexion
        End Get
        Set(value As String)
            _Conexion = value
        End Set
    End Property

    Public Property Accesorios As String
        Get
            Return _Accesorios
        End Get
        Set(value As String)
            _Accesorios = value
        End Set
    End Property

End Class
End Namespace
