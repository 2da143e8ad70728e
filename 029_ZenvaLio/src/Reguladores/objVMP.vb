' Holds one flat record of String, Integer and Double values as public auto-implemented properties
' with no validation or behavior; unset strings stay Nothing and unset numbers stay zero.
Namespace Reguladores
Public Class objVMP
    Public Property MODELO As String
    Public Property FORMA As String
    Public Property B As Integer
    Public Property H As Integer
    Public Property D As Integer

    ''' <summary>
    ''' AREA, VK and RS are the only Double properties, while every other numeric field is Integer
    ''' and holds whole numbers only.
    ''' </summary>
    Public Property AREA As Double
    Public Property AP As Integer
    Public Property VK As Double
    Public Property RS As Double

    ''' <summary>
    ''' Nothing here keeps VZU between VZUmin and VZUmax.
    ''' </summary>
    Public Property VZU As Integer
    Public Property VZUmin As Integer
    Public Property VZUmax As Integer

    ''' <summary>
    ''' The str block and the ab block below share one layout of eight numbered fields plus an LWA
    ''' total, so a new entry belongs in both blocks.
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
    Public Property MATERIAL As String
    Public Property CONEXION As String
    Public Property DS As String
    Public Property MOTOR As String
    Public Property ZSQ As String

End Class
End Namespace
