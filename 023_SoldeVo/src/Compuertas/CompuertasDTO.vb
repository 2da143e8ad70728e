' Holds one record's values in auto-implemented properties with no logic or validation, so unset
' fields keep the type defaults of Nothing or zero.
Namespace Compuertas

    Public Class compuertasDTO
        Public Property Modelo As String
        Public Property Codigo As String
        Public Property Texto As String
        ''' <summary>
        ''' NW, B, H and L are Integer, so fractional values cannot be kept here, unlike AREA and
        ''' PESO.
        ''' </summary>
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
        ''' Two parallel groups follow, suffixed STR and AB, each with an LWA field and eight
        ''' integer fields whose names double from 63 to 8000.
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
        ''' <summary>
        ''' DLLVERSION is a String, so ordering or comparing its values is left to the caller.
        ''' </summary>
        Public Property DLLVERSION As String
    End Class
End Namespace
