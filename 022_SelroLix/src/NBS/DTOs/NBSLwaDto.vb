' Holds one row of band values and LWA; Velocidad is Integer here but Double in NBSDTO.
Namespace NBS.DTOs
Public Class NBSLwaDto
    Property Modelo As String
    Property Velocidad As Integer
    Property F63 As Integer
    Property F125 As Integer
    Property F250 As Integer
    Property F500 As Integer
    Property F1000 As Integer
    Property F2000 As Integer
    Property F4000 As Integer
    Property F8000 As Integer
    Property LWA As Integer
End Class
End Namespace
