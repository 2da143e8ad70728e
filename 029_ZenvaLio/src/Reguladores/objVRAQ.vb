' Holds one record of values as public read-write auto-properties with no constructor, methods or
' checks, so callers set and read every field directly.
Namespace Reguladores
''' <summary>
''' A new instance has every String property as Nothing and every numeric one as zero until
''' something assigns it.
''' </summary>
Public Class objVRAQ
    Public Property MODELO As String
    Public Property B As Integer
    Public Property H As Integer
    ''' <summary>
    ''' AREA is stored independently, so changing B or H does not update it.
    ''' </summary>
    Public Property AREA As Double
    Public Property VZU As Integer
    ''' <summary>
    ''' Each _bis property is kept apart from its unsuffixed twin, and nothing copies one into the
    ''' other.
    ''' </summary>
    Public Property VZU_bis As Integer
    Public Property AP As Integer
    Public Property VK As Double
    Public Property VK_bis As Double
    ''' <summary>
    ''' No ordering between VZUmin and VZUmax is enforced here.
    ''' </summary>
    Public Property VZUmin As Integer
    Public Property VZUmax As Integer
    ''' <summary>
    ''' Four parallel sets follow, st, st_bis, ab and ab_bis, and each has eight Integer F
    ''' properties plus one LWA value.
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
    ''' <summary>
    ''' The LP values repeat the same st/ab and _bis split.
    ''' </summary>
    Public Property LPst As Integer
    Public Property LPst_bis As Integer
    Public Property LPab As Integer
    Public Property LPab_bis As Integer
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property PRECIO As Double
    Public Property PG As String
    ''' <summary>
    ''' DLLVERSION is plain text and is not parsed here.
    ''' </summary>
    Public Property DLLVERSION As String
    Public Property EJECUCION As String
    Public Property MATERIAL As String
    Public Property MODO As String
    Public Property CONEXION As String
    Public Property DS As String
    Public Property COMPUERTA As String
    Public Property MOTOR As String
    Public Property MOTORTEXTO As String
    Public Property MOTORAJUSTEMINIMO As String
    ''' <summary>
    ''' These r-prefixed values are separate from VZU, VZUmin and VZUmax, and nothing keeps the two
    ''' sets in step.
    ''' </summary>
    Public Property rVZUnom As Integer
    Public Property rVZUmin As Integer
    Public Property rVZUmax As Integer
    Public Property rTPmin As Integer
    Public Property rTPmax As Integer
    Public Property ZSQ As String
End Class
End Namespace
