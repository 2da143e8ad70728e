' Groups the twenty-three string fields that D601DTO holds in its CODIGODTO property, and lets
' callers copy that group as a whole.
Namespace D601
''' <summary>
''' Marked serializable so that serializers requiring the attribute can persist it, and all of its
''' members are plain strings.
''' </summary>
<Serializable>
Public Class D601CodigoDTO
    Public Property Gama As String
    Public Property Modelo As String
    Public Property ViasImpulsion As String
    Public Property NL As String
    Public Property ModeloTobera As String
    Public Property Instalacion As String
    Public Property AcabadoBateria As String
    Public Property PosicionCnxH As String
    Public Property Anchura As String
    Public Property Remate As String
    Public Property Variante As String
    Public Property LG As String
    Public Property Prolongacion As String
    Public Property Rejilla As String
    Public Property ColorElementos As String
    Public Property ColorCarcasa As String
    Public Property PosicionBoca As String
    Public Property BocaAire As String
    Public Property Retorno As String
    Public Property BocaRetorno As String
    Public Property Filtro As String
    Public Property Lamas As String
    Public Property Condensados As String

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy, and because every field is an immutable String,
    ''' changing a property on the copy leaves the original untouched.
    ''' </summary>
    Public Function Clone() As D601CodigoDTO
        Return CType(Me.MemberwiseClone(), D601CodigoDTO)
    End Function
End Class
End Namespace
