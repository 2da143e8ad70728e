' Holds one record of values as public read-write auto-properties with no behavior: there is no
' constructor, method, validation or computed member, so each value is whatever a caller last
' assigned. Unassigned Integer and Double properties read as 0 and String properties as Nothing,
' so a caller cannot tell an unset number from a stored zero.
Namespace Reguladores

    Public Class objVQEX
        Public Property MODELO As String
        Public Property B As Integer
        Public Property H As Integer
        ''' <summary>
        ''' AREA is stored on its own; nothing here computes it from B and H or checks it against
        ''' them, so a caller that changes B or H must update AREA itself.
        ''' </summary>
        Public Property AREA As Double
        Public Property VZU As Integer
        ''' <summary>
        ''' Each _bis property has the same type as its base counterpart, but the class never links
        ''' the two, so setting one leaves the other unchanged.
        ''' </summary>
        Public Property VZU_bis As Integer
        Public Property AP As Integer
        Public Property VK As Double
        Public Property VK_bis As Double
        ''' <summary>
        ''' VZUmin and VZUmax are not checked against each other or against VZU, so a minimum above
        ''' the maximum is accepted.
        ''' </summary>
        Public Property VZUmin As Integer
        Public Property VZUmax As Integer
        Public Property F63str As Integer
        Public Property F125str As Integer
        Public Property F250str As Integer
        Public Property F500str As Integer
        Public Property F1000str As Integer
        Public Property F2000str As Integer
        Public Property F4000str As Integer
        Public Property F8000str As Integer
        ''' <summary>
        ''' LWAst, like LWAab below, is a plain stored value; no code here derives it from the eight
        ''' Integer values before it.
        ''' </summary>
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
        Public Property PRECIO As Double
        Public Property PG As String
        Public Property DLLVERSION As String
        Public Property EJECUCION As String
        Public Property DS As String
        Public Property MATERIAL As String
        Public Property MODO As String
        Public Property COMPUERTA As String
        Public Property MOTOR As String
        Public Property MOTORTEXTO As String
        ''' <summary>
        ''' The r-prefixed values are separate from VZU, VZUmin and VZUmax, and nothing here copies
        ''' values between the two sets.
        ''' </summary>
        Public Property rVZUnom As Integer
        Public Property rVZUmin As Integer
        Public Property rVZUmax As Integer
        Public Property rTPmin As Integer
        Public Property rTPmax As Integer
        Public Property ZSQ As String
    End Class
End Namespace
