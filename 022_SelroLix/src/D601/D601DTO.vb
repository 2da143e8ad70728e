' Carries the text, integer and double values of a D601 record in one flat object, together with
' the CODIGO string and a D601CodigoDTO parts object in CODIGODTO. The type holds no logic of its
' own. Every property starts at an empty string, zero or a new object, so a freshly created
' instance contains no Nothing values.
Namespace D601
Public Class D601DTO
    ''' <summary>
    ''' Text fields default to an empty string, so callers can concatenate or compare them without
    ''' checking for Nothing first.
    ''' </summary>
    Public Property GAMA As String = ""
    Public Property MODELO As String = ""
    Public Property VIASIMPULSION As String = ""
    Public Property NL As String = ""
    Public Property MODELOTOBERA As String = ""
    Public Property INSTALACION As String = ""
    Public Property BOCAS As String = ""
    Public Property BOCADIAMETRO As String = ""
    Public Property USO As String = ""
    ''' <summary>
    ''' Numeric fields start at zero, so code that reads them cannot tell an unset value from a real
    ''' zero.
    ''' </summary>
    Public Property LONGITUD As Integer = 0
    Public Property PS As Integer = 0
    Public Property VZU As Integer = 0
    Public Property AJUSTETOBERA As Integer = 0
    Public Property VeBo As Double = 0
    Public Property ALTITUD As Integer = 0
    Public Property HR As Double = 0
    ''' <summary>
    ''' This block and the one starting at TW1_H use the same names with a _K or _H suffix, giving
    ''' two parallel sets of ten values each.
    ''' </summary>
    Public Property TW1_K As Double = 0
    Public Property TW2_K As Double = 0
    Public Property TR_K As Double = 0
    Public Property TP_K As Double = 0
    Public Property TL2_K As Double = 0
    Public Property VW_K As Integer = 0
    Public Property QL_K As Integer = 0
    Public Property QW_K As Integer = 0
    Public Property QT_K As Integer = 0
    Public Property PAW_K As Double = 0
    Public Property TW1_H As Double = 0
    Public Property TW2_H As Double = 0
    Public Property TR_H As Double = 0
    Public Property TP_H As Double = 0
    Public Property TL2_H As Double = 0
    Public Property VW_H As Integer = 0
    Public Property QL_H As Integer = 0
    Public Property QW_H As Integer = 0
    Public Property QT_H As Integer = 0
    Public Property PAW_H As Double = 0
    ''' <summary>
    ''' These eight integers have names that double at each step, from 63 to 8000, and LWA follows
    ''' them.
    ''' </summary>
    Public Property F63 As Integer = 0
    Public Property F125 As Integer = 0
    Public Property F250 As Integer = 0
    Public Property F500 As Integer = 0
    Public Property F1000 As Integer = 0
    Public Property F2000 As Integer = 0
    Public Property F4000 As Integer = 0
    Public Property F8000 As Integer = 0
    Public Property LWA As Integer = 0
    Public Property X As Double = 0
    Public Property Y As Double = 0
    Public Property VmaxTE As Double = 0
    Public Property LSU As Double = 0
    Public Property VmaxSU As Double = 0
    Public Property TV As Double = 0
    Public Property I As Double = 0
    Public Property XKR As Double = 0
    Public Property XW As Double = 0
    Public Property CODIGOGRID As String = ""
    ''' <summary>
    ''' Each instance creates its own D601CodigoDTO. If a D601DTO is copied by reference, the copy
    ''' shares this object, so call its Clone method when the copy needs independent parts.
    ''' </summary>
    Public Property CODIGODTO As New D601CodigoDTO
    Public Property CODIGO As String = ""
    Public Property TEXTO As String = ""
    Public Property DLLVERSION As String = ""
End Class
End Namespace
