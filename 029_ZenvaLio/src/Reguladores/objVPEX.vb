' Holds one record of public auto-properties with no logic, validation or computed members, so
' callers set and read every value directly, and unset ones keep the type default: 0 for Integer
' and Double, Nothing for String.
Namespace Reguladores
Public Class objVPEX
    Public Property MODELO As String
    Public Property NW As Integer
    Public Property AREA As Double

    'IMPULSANDO
    Public Property VZU As Integer
    Public Property VZU_bis As Integer
    Public Property AP As Integer
    Public Property VK As Double
    Public Property VK_bis As Double

    Public Property VZUmin As Integer
    Public Property VZUmax As Integer
    ''' <summary>
    ''' There are four series of eight Integer properties, with suffixes str, str_bis, ab and
    ''' ab_bis, and each series ends with its own LWA property; they hold only whole numbers.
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
    ''' The four LP values are likewise independent of the LWA and band properties above, and no
    ''' total is computed from them.
    ''' </summary>
    Public Property LPst As Integer
    Public Property LPst_bis As Integer
    Public Property LPab As Integer
    Public Property LPab_bis As Integer

    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property PRECIO As Double
    Public Property PG As String

    Public Property DLLVERSION As String
    Public Property MODO As String
    Public Property COMPUERTA As String
    Public Property CONEXION As String
    Public Property MOTOR As String
    Public Property MOTORTEXTO As String

    ''' <summary>
    ''' These r-prefixed limits are separate from VZUmin and VZUmax, and the class never compares
    ''' them, so any check that a value lies between min and max is left to callers.
    ''' </summary>
    Public Property rVZUnom As Integer
    Public Property rVZUmin As Integer
    Public Property rVZUmax As Integer
    Public Property rTPmin As Integer
    Public Property rTPmax As Integer

End Class
End Namespace
