' Plain property bag with no behaviour, used as the shared base from which ClapetaDTO inherits
' every field declared here.
Namespace Clapetas
Public Class ClapetasBaseDTO

    Public Property TIPO As String
    Public Property VK As Double
    Public Property VSTIRN As Double
    Public Property VZU As Integer
    Public Property LWA As Integer
    Public Property APT As Integer
    ''' <summary>
    ''' Eight properties run from F63str through F8000str, and each is typed Integer despite the str
    ''' suffix in its name.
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
    Public Property DLLVERSION As String
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DC_TEXTO As String

End Class
End Namespace
