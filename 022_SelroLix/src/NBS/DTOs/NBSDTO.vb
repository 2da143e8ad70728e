' Carries one flat record of string, integer and double values with no XML attributes. The
' property names are already upper-case and appear exactly as written.
Namespace NBS.DTOs
''' <summary>
''' Every member is String, Integer or Double, and all of these are CLS-compliant types.
''' </summary>
<CLSCompliant(True)>
Public Class NBSDTO
    ''' <summary>
    ''' Property declarations without an access modifier are Public in a VB class.
    ''' </summary>
    Property FAMILIA As String
    Property GAMA As String
    Property NW As Integer
    Property INSTALACION As String
    Property POSCNXHIDRA As String
    Property MARCOBOCA As String
    Property FILTRO As String
    Property EXTRACCIONFILTRO As String
    Property SEPARADOR As String
    Property MEZCLA As String
    Property BSD As Integer
    Property HSD As Integer
    Property MEDIDAS As String
    Property ALTITUD As Integer
    Property USO As String
    Property VELOCIDAD As Double
    Property PS As Integer
    Property VZU As Integer
    Property VOLTIOS As Integer
    Property POTENCIA As Integer
    Property SFP As Double
    Property CALCULOPOR As String
    ''' <summary>
    ''' The ten fields with the _K suffix are repeated below with the _H suffix, using the same
    ''' stems and types.
    ''' </summary>
    Property TW1_K As Double
    Property TW2_K As Double
    Property TR_K As Double
    Property TL2_K As Double
    Property HR_K As Integer
    Property HR2_K As Integer
    Property VW_K As Integer
    Property QT_K As Double
    Property QS_K As Double
    Property PAW_K As Double
    Property TW1_H As Double
    Property TW2_H As Double
    Property TR_H As Double
    Property TL2_H As Double
    Property HR_H As Integer
    Property HR2_H As Integer
    Property VW_H As Integer
    Property QT_H As Double
    Property QS_H As Double
    Property PAW_H As Double
    ''' <summary>
    ''' The F63 to F8000 and LWA names and Integer types match NBSLwaDto, so those values copy
    ''' across one to one.
    ''' </summary>
    Property F63 As Integer
    Property F125 As Integer
    Property F250 As Integer
    Property F500 As Integer
    Property F1000 As Integer
    Property F2000 As Integer
    Property F4000 As Integer
    Property F8000 As Integer
    Property LWA As Integer
    Property CODIGOGRID As String
    Property CODIGO As String
    Property TEXTO As String
    Property DLLVERSION As String

End Class
End Namespace
