' A plain data record made only of auto-implemented properties, with no logic or checks, so
' strings start as Nothing and numbers as zero until a caller sets them.
Namespace Reguladores
Public Class objMBM
    Property MODELO As String
    Property D As Integer
    Property AREA As Double
    Property AP As Double
    Property VK As Double
    Property VS As Double
    Property VZU As Double
    Property VZUmin As Double
    Property VZUmax As Double
    ''' <summary>
    ''' This group and the ab group below use the same suffixes, 63 to 8000, and each group ends in
    ''' its own LWA property.
    ''' </summary>
    Property F63str As Double
    Property F125str As Double
    Property F250str As Double
    Property F500str As Double
    Property F1000str As Double
    Property F2000str As Double
    Property F4000str As Double
    Property F8000str As Double
    Property LWAst As Double
    Property F63ab As Double
    Property F125ab As Double
    Property F250ab As Double
    Property F500ab As Double
    Property F1000ab As Double
    Property F2000ab As Double
    Property F4000ab As Double
    Property F8000ab As Double
    Property LWAab As Double
    Property CODIGO As String
    Property TEXTO As String
    ''' <summary>
    ''' Stored as Double, not Decimal.
    ''' </summary>
    Property PRECIO As Double
    Property PG As String
    Property DLLVERSION As String
    Property AIRE As String
    Property ZSQ As String
    Property FDS As String
    Property MOTOR As String

End Class
End Namespace
