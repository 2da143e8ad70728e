' Holds one model's catalogue record as plain properties with no logic: name, sizes, area, flow
' bounds, two parallel sets of per-frequency integers, their summary levels, and code, text, price
' and version strings.
Namespace Reguladores

    Public Class VOLKOMDto

        Public Property MODELO As String

        Public Property D As Integer

        Public Property AREA As Double

        Public Property AP As Integer

        Public Property VK As Double

        Public Property RS As Double 'Druckverlust max

        Public Property VZU As Integer 'STEPLESS  Volumen Flow max = Volumenstrom max

        ''' <summary>
        ''' VZUmin and VZUmax form a pair of bounds, and the class enforces no relation between
        ''' them.
        ''' </summary>
        Public Property VZUmin As Integer

        Public Property VZUmax As Integer

        ''' <summary>
        ''' F63str to F8000str and F63ab to F8000ab are parallel sets of eight values, suffixes 63
        ''' through 8000, each followed by its own LWA total.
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

        Public Property F63ab As Integer

        Public Property F125ab As Integer

        Public Property F250ab As Integer

        Public Property F500ab As Integer

        Public Property F1000ab As Integer

        Public Property F2000ab As Integer

        Public Property F4000ab As Integer

        Public Property F8000ab As Integer

        Public Property LWAab As Integer

        Public Property LPst As Integer

        Public Property LPab As Integer

        Public Property CODIGO As String

        Public Property TEXTO As String

        Public Property PRECIO As Integer

        Public Property PG As String

        Public Property DLLVERSION As String


    End Class
End Namespace
