' Plain data holder with no logic: a model name and speed, eight integer values F63 through F8000,
' and one LWA integer.
Namespace AQS
Public Class AquarisLwaDto
    Public Property Modelo As String
    Public Property Velocidad As Integer
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer
    Public Property LWA As Integer
End Class
End Namespace
