' Holds one record as plain auto-implemented properties with no attributes, logic or constructor,
' so numbers default to zero and strings to Nothing until set. Four parallel series, suffixed str,
' str_bis, ab and ab_bis, each run from F63 to F8000 and add an LWA value. Text and price fields
' follow, then r-prefixed nom, min and max integers.
Namespace Reguladores
    Public Class objVRAOLD

        Property MODELO As String
        Property FORMA As String
        Property CONSTRUCCION As String
        Property JK As String
        Property B As Integer
        Property H As Integer
        Property D As Integer
        Property AREA As Double
        Property VZU As Integer
        Property VZU_bis As Integer
        Property AP As Integer
        Property VK As Double
        Property VK_bis As Double
        Property VZUmin As Integer
        Property VZUmax As Integer
        ''' <summary>
        ''' The str series and its _bis twin have identical shape, and a value set in one is not
        ''' copied to the other.
        ''' </summary>
        Property F63str As Integer
        Property F125str As Integer
        Property F250str As Integer
        Property F500str As Integer
        Property F1000str As Integer
        Property F2000str As Integer
        Property F4000str As Integer
        Property F8000str As Integer
        Property LWAst As Integer

        Property F63str_bis As Integer
        Property F125str_bis As Integer
        Property F250str_bis As Integer
        Property F500str_bis As Integer
        Property F1000str_bis As Integer
        Property F2000str_bis As Integer
        Property F4000str_bis As Integer
        Property F8000str_bis As Integer
        Property LWAst_bis As Integer


        ''' <summary>
        ''' The ab series mirrors the str series field for field: eight values whose suffixes double
        ''' from 63 to 8000, then one LWA value.
        ''' </summary>
        Property F63ab As Integer
        Property F125ab As Integer
        Property F250ab As Integer
        Property F500ab As Integer
        Property F1000ab As Integer
        Property F2000ab As Integer
        Property F4000ab As Integer
        Property F8000ab As Integer
        Property LWAab As Integer

        Property F63ab_bis As Integer
        Property F125ab_bis As Integer
        Property F250ab_bis As Integer
        Property F500ab_bis As Integer
        Property F1000ab_bis As Integer
        Property F2000ab_bis As Integer
        Property F4000ab_bis As Integer
        Property F8000ab_bis As Integer
        Property LWAab_bis As Integer

        Property CODIGO As String
        Property TEXTO As String
        ''' <summary>
        ''' PRECIO is the only Double among the text fields, and AREA, VK and VK_bis are the other
        ''' Doubles.
        ''' </summary>
        Property PRECIO As Double
        Property PG As String
        Property DLLVERSION As String
        Property AIRE As String
        Property ZSQ As String
        Property DS As String
        Property FDS As String
        Property MOTOR As String
        Property MOTORTEXTO As String
        Property rVZUnom As Integer
        Property rVZUmin As Integer
        Property rVZUmax As Integer
        Property rTPmin As Integer
        Property rTPmax As Integer

    End Class

End Namespace
