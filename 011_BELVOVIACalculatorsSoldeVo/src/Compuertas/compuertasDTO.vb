' Plain data holder with auto-properties and no behaviour, so every field stays Nothing or zero
' until a caller sets it. It groups identification texts, integer sizes NW, B, H and L, AREA and
' PESO as doubles, several option strings, and two parallel sets of octave-band integers from 63
' to 8000 Hz, each with its own LWA total, suffixed STR and AB.
Namespace Compuertas
Public Class compuertasDTO
    Public Property Modelo As String
    Public Property Codigo As String
    Public Property Texto As String
    Public Property NW As Integer
    Public Property B As Integer
    Public Property H As Integer
    Public Property L As Integer
    Public Property AREA As Double
    Public Property PESO As Double
    Public Property ASG As String
    Public Property EJECUTA As String
    Public Property ACTUADOR As String
    Public Property VZU As String
    Public Property VS As String
    Public Property AP As String
    ''' <summary>
    ''' The STR block and the AB block must be filled as matching sets, because each band property
    ''' in one has a counterpart with the same frequency in the other.
    ''' </summary>
    Public Property LWASTR As Integer
    Public Property F63STR As Integer
    Public Property F125STR As Integer
    Public Property F250STR As Integer
    Public Property F500STR As Integer
    Public Property F1000STR As Integer
    Public Property F2000STR As Integer
    Public Property F4000STR As Integer
    Public Property F8000STR As Integer
    Public Property LWAAB As Integer
    Public Property F63AB As Integer
    Public Property F125AB As Integer
    Public Property F250AB As Integer
    Public Property F500AB As Integer
    Public Property F1000AB As Integer
    Public Property F2000AB As Integer
    Public Property F4000AB As Integer
    Public Property F8000AB As Integer
    Public Property DLLVERSION As String

End Class
End Namespace
