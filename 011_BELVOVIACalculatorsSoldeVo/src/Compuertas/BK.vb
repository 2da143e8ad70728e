' Three plain data holders with no logic or checks carry one record each, filled and read by the
' caller through auto-properties. objBKQ carries B, H and L, objBKR carries D plus EJECUTA,
' ACTUADOR and a second band of "ab" values, and objBK carries the union of both sets. No call
' order is needed, since each property is an independent get/set.
Namespace Compuertas

''' <summary>
''' objBKQ has the B, H and L dimensions and only the "str" band, with no D and no "ab" band.
''' </summary>
Public Class objBKQ
    ''' <summary>
    ''' The constructor sets nothing, so unassigned Strings stay Nothing and numeric properties stay
    ''' zero, and a reader cannot tell an unset value from a real zero.
    ''' </summary>
    Public Sub New()
    End Sub


    Public Property MODELO() As String
    Public Property CODIGO() As String
    Public Property TEXTO() As String
    ''' <summary>
    ''' B, H and L are whole numbers, and nothing here ties AREA or LIBRE to them.
    ''' </summary>
    Public Property B() As Int32
    Public Property H() As Int32
    Public Property L() As Int32
    Public Property AREA() As Double
    Public Property LIBRE() As Double
    Public Property PESO() As Int32
    Public Property ASG() As String
    Public Property VS() As Decimal
    Public Property VZU() As Int32
    Public Property AP() As Int32
    ''' <summary>
    ''' Despite the suffix, LWAstr and the eight F…str properties hold Int32 values, not text.
    ''' </summary>
    Public Property LWAstr() As Int32
    Public Property F63str() As Int32
    Public Property F125str() As Int32
    Public Property F250str() As Int32
    Public Property F500str() As Int32
    Public Property F1000str() As Int32
    Public Property F2000str() As Int32
    Public Property F4000str() As Int32
    Public Property F8000str() As Int32
    Public Property DLLVERSION() As String
End Class

''' <summary>
''' objBKR swaps B, H and L for the single D and adds EJECUTA, ACTUADOR and the "ab" band.
''' </summary>
Public Class objBKR
    Public Sub New()
    End Sub

    Public Property MODELO() As String
    Public Property CODIGO() As String
    Public Property TEXTO() As String
    Public Property D() As Int32
    Public Property AREA() As Double
    Public Property LIBRE() As Double
    Public Property PESO() As Int32
    Public Property EJECUTA() As String
    Public Property ACTUADOR() As String
    Public Property ASG() As String
    Public Property VS() As Decimal
    Public Property VZU() As Int32
    Public Property AP() As Int32
    Public Property LWAstr() As Int32
    Public Property F63str() As Int32
    Public Property F125str() As Int32
    Public Property F250str() As Int32
    Public Property F500str() As Int32
    Public Property F1000str() As Int32
    Public Property F2000str() As Int32
    Public Property F4000str() As Int32
    Public Property F8000str() As Int32
    ''' <summary>
    ''' The "ab" band mirrors the "str" band one for one: an LWA value plus the same eight F values.
    ''' </summary>
    Public Property LWAab() As Int32
    Public Property F63ab() As Int32
    Public Property F125ab() As Int32
    Public Property F250ab() As Int32
    Public Property F500ab() As Int32
    Public Property F1000ab() As Int32
    Public Property F2000ab() As Int32
    Public Property F4000ab() As Int32
    Public Property F8000ab() As Int32
    Public Property DLLVERSION() As String
End Class

''' <summary>
''' The three classes share no base type or interface, so moving data into objBK means copying each
''' property by name, and fields the source lacks keep their defaults.
''' </summary>
Public Class objBK
    Public Sub New()
    End Sub

    Public Property MODELO() As String
    Public Property CODIGO() As String
    Public Property TEXTO() As String
    Public Property D() As Int32
    Public Property B() As Int32
    Public Property H() As Int32
    Public Property L() As Int32
    Public Property AREA() As Double
    Public Property LIBRE() As Double
    Public Property PESO() As Int32
    Public Property EJECUTA() As String
    Public Property ACTUADOR() As String
    Public Property ASG() As String
    Public Property VS() As Decimal
    Public Property VZU() As Int32
    Public Property AP() As Int32
    Public Property LWAstr() As Int32
    Public Property F63str() As Int32
    Public Property F125str() As Int32
    Public Property F250str() As Int32
    Public Property F500str() As Int32
    Public Property F1000str() As Int32
    Public Property F2000str() As Int32
    Public Property F4000str() As Int32
    Public Property F8000str() As Int32
    Public Property LWAab() As Int32
    Public Property F63ab() As Int32
    Public Property F125ab() As Int32
    Public Property F250ab() As Int32
    Public Property F500ab() As Int32
    Public Property F1000ab() As Int32
    Public Property F2000ab() As Int32
    Public Property F4000ab() As Int32
    Public Property F8000ab() As Int32
    Public Property DLLVERSION() As String

End Class

End Namespace
