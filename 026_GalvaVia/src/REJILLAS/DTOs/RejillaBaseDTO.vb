' Holds the values shared by records in this namespace, such as a type code, numeric ratings,
' eight integer F…str fields, a price and text fields, as auto-implemented properties with no
' logic.
Namespace REJILLAS.DTOs
Public Class RejillaBaseDTO

    Public Property TIPO As String
    ''' <summary>
    ''' RejillaDTO redeclares VK, which hides this one, so each class keeps its own separate VK
    ''' value.
    ''' </summary>
    Public Property VK As Double
    Public Property VSTIRN As Double
    Public Property VZU As Integer
    Public Property LWA As Integer
    Public Property APT As Integer
    Public Property X As Double
    Public Property Y As Double
    Public Property VMAX As Double
    Public Property VMAXS As Double
    Public Property VMAXM As Double
    Public Property VMIT As Double
    Public Property ATOH As Double
    Public Property ATOK As Double
    Public Property XKR As Double
    Public Property YH As Double
    Public Property I As Double
    Public Property TV As Double
    ''' <summary>
    ''' F63str to F8000str hold Integer values despite their suffix and, like every numeric property
    ''' here, read 0 until set.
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
    Public Property AK_CODIGO As String
    Public Property AK_TEXTO As String

End Class
End Namespace
