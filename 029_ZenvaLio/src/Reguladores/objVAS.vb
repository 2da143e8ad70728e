' Holds one record of named values as public read-write auto-properties, with no methods,
' constructor or validation, so each value is whatever a caller last assigned. On a new instance,
' String members start as Nothing and numeric members as zero. Many members come in pairs where a
' _bis property has the same type as its unsuffixed twin, and the class never copies or relates
' one to the other.
Namespace Reguladores
    Public Class objVAS
        Public Property MODELO As String
        Public Property NW As Integer
        ''' <summary>
        ''' AREA is a Double while B and H are Integers, and nothing here derives AREA from them, so
        ''' a caller that changes B or H must update AREA itself.
        ''' </summary>
        Public Property AREA As Double
        Public Property B As Integer
        Public Property H As Integer
        Public Property VZU As Integer
        Public Property VZU_bis As Integer
        Public Property AP As Integer
        Public Property VK As Double
        Public Property VK_bis As Double
        ''' <summary>
        ''' VZUmin and VZUmax are independent setters; no check keeps VZUmin at or below VZUmax, or
        ''' VZU between them.
        ''' </summary>
        Public Property VZUmin As Integer
        Public Property VZUmax As Integer
        Public Property F63str As Integer
        ''' <summary>
        ''' F63str through F8000str plus LWAst form a set of nine Integers, and the same nine-member
        ''' pattern repeats with the _bis, ab and ab_bis suffixes, so renaming or retyping one set
        ''' leaves the others unchanged.
        ''' </summary>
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
        ''' <summary>
        ''' The IL set reuses the same eight numeric steps but has no LWA-style ninth member and no
        ''' _bis twin.
        ''' </summary>
        Public Property IL63 As Integer
        Public Property IL125 As Integer
        Public Property IL250 As Integer
        Public Property IL500 As Integer
        Public Property IL1000 As Integer
        Public Property IL2000 As Integer
        Public Property IL4000 As Integer
        Public Property IL8000 As Integer
        Public Property CODIGO As String
        Public Property TEXTO As String
        ''' <summary>
        ''' PRECIO is a binary Double rather than Decimal, so an amount such as 0.1 is stored only
        ''' approximately.
        ''' </summary>
        Public Property PRECIO As Double
        Public Property PG As String
        Public Property DLLVERSION As String
        Public Property MATERIAL As String
        Public Property AIRE As String
        Public Property EJECUCION As String
        Public Property ACTUADOR As String
        Public Property MODO As String
        Public Property JUNTA As String
        Public Property FDS As String
        Public Property UNION As String
        Public Property BATERIA As String
        Public Property COMPUERTA As String
        Public Property MOTOR As String
        Public Property MOTORTEXTO As String

        ''' <summary>
        ''' These r-prefixed values are separate from VZU, VZUmin and VZUmax above, and nothing
        ''' copies between the two groups.
        ''' </summary>
        Public Property rVZUnom As Integer
        Public Property rVZUmin As Integer
        Public Property rVZUmax As Integer
        Public Property rTPmin As Integer
        Public Property rTPmax As Integer
        Public Property Altitud As Integer
        Public Property Traum As Double
        Public Property Tew As Double
        Public Property Tsw As Double
        Public Property Vw As Integer
        Public Property Atw As Double
        Public Property Qk As Double
        Public Property Apw As Double
        ''' <summary>
        ''' Only Vw, Atw, Qk and Apw have _bis twins here; Traum, Tew and Tsw have a single value
        ''' each.
        ''' </summary>
        Public Property Vw_bis As Integer
        Public Property Atw_bis As Double
        Public Property Qk_bis As Double
        Public Property Apw_bis As Double
    End Class
End Namespace
