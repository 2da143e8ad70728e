' Plain data holder with two string properties, Texto and Ttip, each backed by a private field
' that starts as an empty string rather than Nothing.
Namespace Model
Public Class ProgramaIdioma

    Private _texto As String = String.Empty
    Private _ttip As String = String.Empty

    Public Sub New()
    End Sub

    Public Property Texto() As String
        Get
            Return _texto
        End Get
        Set(ByVal Value As String)
            ' Stores Value unchanged, without trimming or a null check, so assigning Nothing
            ' replaces the empty default.
            _texto = Value
        End Set
    End Property

    Public Property Ttip() As String
        Get
            Return _ttip
        End Get
        Set(ByVal Value As String)
            _ttip = Value
        End Set
    End Property

End Class
End Namespace
