' Plain data holder for one valve result, with fields matching most of the columns SVAFF fills in
' its model rows: the type and inputs, the computed VZU, APT, LWA and LP10A values, eight
' whole-number band levels, price data, and the general code and text fields.
Namespace Valvulas.DTOs

    ''' <summary>
    '''     Lista de valvulas
    ''' </summary>
    Public Class ValvulaDTO
#Region "Especificas para cada valvula"
        Public Property TIPO As String

        Public Property NW As Integer

        Public Property SEPARA As Double

        Public Property AIRE As String

        Public Property VK As Double

        Public Property OPCIONES As String
        Public Property VZU As Integer

        Public Property APT As Double

        Public Property LWA As Integer

        Public Property LP10A As Integer

        ''' <summary>
        ''' SVAFF.FrLwa computes the matching band columns as LWA plus a per-band offset, raised to
        ''' 15 when lower.
        ''' </summary>
        Public Property F63str As Integer

        Public Property F125str As Integer

        Public Property F250str As Integer

        Public Property F500str As Integer

        Public Property F1000str As Integer

        Public Property F2000str As Integer

        Public Property F4000str As Integer

        Public Property F8000str As Integer

        Public Property PRECIO As Double

        Public Property PG As String

#Region "general"

        Public Property DLLVERSION As String

        Public Property CODIGO As String

        Public Property TEXTO As String

        Public Property DC_TEXTO As String

#End Region

#End Region
    End Class

End Namespace
