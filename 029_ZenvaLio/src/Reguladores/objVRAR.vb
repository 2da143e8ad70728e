' Holds one record as public auto-implemented properties with no logic, defaults or validation: a
' model name, numeric values, four mirrored groups of eight band integers plus an LWA total,
' catalogue and option strings, and r-prefixed integers.
Namespace Reguladores
''' <summary>
''' Callers may set the properties in any order, and nothing here keeps pairs such as VZUmin and
''' VZUmax ordered.
''' </summary>
Public Class objVRAR
    ''' <summary>
    ''' Unset strings stay Nothing, and unset numbers read as zero, so a zero cannot be told from a
    ''' value never assigned.
    ''' </summary>
    Public Property MODELO As String
    Public Property NW As Integer
    Public Property AREA As Double
    Public Property LONGITUD As Integer
    Public Property VZU As Integer
    Public Property VZU_bis As Integer
    Public Property AP As Integer
    Public Property VK As Double
    Public Property VK_bis As Double
    Public Property VZUmin As Integer
    Public Property VZUmax As Integer
    ''' <summary>
    ''' Each group's band numbers run 63, 125, 250 up to 8000, each doubling the last. The LWA
    ''' property after them is stored on its own and never computed from the bands.
    ''' </summary>
    Public Property F63str As Integer
    Public Property F125str As Integer
    Public Property F250str As Integer
    Public Property F500str As Integer
    Public Property F1000str As Integer
    Public Property F2000str As Integer
    Public Property F4000str As Integer
    Public Property F8000str As Integer
    Public Property LWAst As Integer
    Public Property F63str_bis As Integer
    Public Property F125str_bis As Integer
    Public Property F250str_bis As Integer
    Public Property F500str_bis As Integer
    Public Property F1000str_bis As Integer
    Public Property F2000str_bis As Integer
    Public Property F4000str_bis As Integer
    Public Property F8000str_bis As Integer
    Public Property LWAst_bis As Integer
    Public Property F63ab As Integer
    Public Property F125ab As Integer
    Public Property F250ab As Integer
    Public Property F500ab As Integer
    Public Property F1000ab As Integer
    Public Property F2000ab As Integer
    Public Property F4000ab As Integer
    Public Property F8000ab As Integer
    Public Property LWAab As Integer
    Public Property F63ab_bis As Integer
    Public Property F125ab_bis As Integer
    Public Property F250ab_bis As Integer
    Public Property F500ab_bis As Integer
    Public Property F1000ab_bis As Integer
    Public Property F2000ab_bis As Integer
    Public Property F4000ab_bis As Integer
    Public Property F8000ab_bis As Integer
    Public Property LWAab_bis As Integer
    Public Property LPst As Integer
    Public Property LPst_bis As Integer
    Public Property LPab As Integer
    Public Property LPab_bis As Integer


    Public Property CODIGO As String
    Public Property TEXTO As String
    ''' <summary>
    ''' PRECIO is stored as a binary Double, not a Decimal.
    ''' </summary>
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property DLLVERSION As String

    Public Property MATERIAL As String
    Public Property MODO As String
    Public Property CONEXION As String
    Public Property DS As String
    Public Property COMPUERTA As String
    Public Property MOTOR As String
    Public Property MOTORTEXTO As String
    Public Property MOTORAJUSTEMINIMO As String


    ''' <summary>
    ''' Nothing here copies or compares these r-prefixed integers with VZU, VZUmin or VZUmax.
    ''' </summary>
    Public Property rVZUnom As Integer
    Public Property rVZUmin As Integer
    Public Property rVZUmax As Integer
    Public Property rTPmin As Integer
    Public Property rTPmax As Integer

End Class
End Namespace
