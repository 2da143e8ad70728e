' Holds one record as plain auto-properties with no logic of its own: configuration text fields,
' numeric inputs, two parallel groups suffixed _K and _H, a further pair group, two totals,
' integer fields F63 to F8000 with LWA, and identifying and price fields. Nothing is validated,
' computed or derived here. Every value is exactly what the caller assigns, with unset strings
' left as Nothing and unset numbers as zero.
Namespace CULTRASL
Public Class CULTRASLDTO
    ''' <summary>
    ''' All of these are String, so no format or range is enforced, and an unset one stays Nothing
    ''' rather than empty.
    ''' </summary>
    Public Property CODIGOMODELO As String
    Public Property GAMA As String
    Public Property NW As String
    Public Property INSTALACION As String
    Public Property ALTURA As String
    Public Property CARCASACOLOR As String
    Public Property AISLAMIENTO As String
    Public Property MONTAJE As String
    Public Property SUJECION As String
    Public Property DIFZU As String
    Public Property DIFZUCOLOR As String
    Public Property DIFAB As String
    Public Property DIFABCOLOR As String
    Public Property MARCO As String
    Public Property BOCAPOS As String
    Public Property BOCADIM As String
    Public Property CNXHIDRAPOS As String
    Public Property CNXHIDRAREG As String
    Public Property CNXELEC As String
    Public Property CONTROL As String
    Public Property EVACUACION As String
    Public Property BOMBA As String
    Public Property MEDIDAS As String

    ''' <summary>
    ''' Integer and Double are mixed here. With Option Strict off, assigning a Double to an Integer
    ''' property rounds it to even, so 2.5 becomes 2.
    ''' </summary>
    Public Property ALTITUD As Integer
    Public Property USO As String
    Public Property VZU As Integer
    Public Property VLS As Double
    Public Property VOLTIOS As Double
    Public Property CONSUMO As Integer
    Public Property SFP As Double
    Public Property CALCULOPOR As String

    ''' <summary>
    ''' This _K group and the _H group below use the same ten base names and types: HR, HR2 and VW
    ''' are Integer, and the rest are Double.
    ''' </summary>
    Public Property TW1_K As Double
    Public Property TW2_K As Double
    Public Property TR_K As Double
    Public Property TL2_K As Double
    Public Property HR_K As Integer
    Public Property HR2_K As Integer
    Public Property VW_K As Integer
    Public Property QT_K As Double
    Public Property QS_K As Double
    Public Property PAW_K As Double

    ''' <summary>
    ''' Keep this group in step with the _K group when adding or retyping a field.
    ''' </summary>
    Public Property TW1_H As Double
    Public Property TW2_H As Double
    Public Property TR_H As Double
    Public Property TL2_H As Double
    Public Property HR_H As Integer
    Public Property HR2_H As Integer
    Public Property VW_H As Integer
    Public Property QT_H As Double
    Public Property QS_H As Double
    Public Property PAW_H As Double

    ''' <summary>
    ''' VP is Integer while VPls is Double. The remaining six pair up by the _K/_H suffix, like the
    ''' groups above.
    ''' </summary>
    Public Property VP As Integer
    Public Property VPls As Double
    Public Property TP_K As Double
    Public Property HRP_K As Double
    Public Property QTP_K As Double
    Public Property TP_H As Double
    Public Property HRP_H As Double
    Public Property QTP_H As Double

    ''' <summary>
    ''' These totals are stored independently, and no code in this class sums them from the other
    ''' fields.
    ''' </summary>
    Public Property QTT_K As Double
    Public Property QTT_H As Double


    ''' <summary>
    ''' These match CULTRASLLwaDto by name and type, so values can be assigned across without
    ''' conversion.
    ''' </summary>
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer
    Public Property LWA As Integer

    Public Property CODIGOGRID As String
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DLLVERSION As String
    ''' <summary>
    ''' PRECIO is Double, so amounts such as 0.1 are held as binary approximations.
    ''' </summary>
    Public Property PRECIO As Double
    Public Property PG As String

End Class
End Namespace
