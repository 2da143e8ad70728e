Namespace CTT.DTOs
''' <summary>
''' Una fila de resultado de CTTService: selección, refrigeración (_K), calefacción (_H),
''' aire primario (VP, TP_, HRP_) y espectro.
''' </summary>
Public Class CttDTO
    ''' <summary>
    ''' The fields from here to Filtro are copied from CTTService inputs, except Gama, which comes
    ''' from the model name; in this order they form CODIGO.
    ''' </summary>
    Public Property Familia As String
    Public Property Gama As Integer
    Public Property Alto As String
    Public Property Posicion As String
    Public Property Montaje As String
    Public Property DifusorZu As String
    Public Property DifusorZuColor As String
    Public Property DifusorAb As String
    Public Property DifusorAbColor As String
    Public Property BocaAirePosicion As String
    Public Property BocaAireDiametro As String
    Public Property CnxHidraulicaPos As String
    Public Property CnxHidraulica As String
    Public Property CnxElectrica As String
    Public Property Control As String
    Public Property Bandeja As String
    Public Property Filtro As String
    ''' <summary>
    ''' Taken from CTTService.Altidud.
    ''' </summary>
    Public Property Altitud As Integer
    Public Property USO As String
    ''' <summary>
    ''' Consumo in kW divided by the air flow in m³/s, rounded to two decimals.
    ''' </summary>
    Public Property SFP As Double
    ''' <summary>
    ''' Air flow at the row's voltage, rounded to a whole number.
    ''' </summary>
    Public Property VZU As Integer
    ''' <summary>
    ''' Percentage of the flow at the top of the voltage range.
    ''' </summary>
    Public Property VZUtpc As Integer
    ''' <summary>
    ''' The unrounded flow divided by 3.6, to one decimal; 720 gives 200.0.
    ''' </summary>
    Public Property VLS As Double
    ''' <summary>
    ''' The control voltage for this row, rounded to one decimal.
    ''' </summary>
    Public Property Velocidad As Double
    ''' <summary>
    ''' The motor power polynomial at this voltage, rounded.
    ''' </summary>
    Public Property Consumo As Double
    Public Property CALCULOPOR As String
    Public Property TW1_K As Double
    Public Property TW2_K As Double
    Public Property TR_K As Double
    Public Property TL2_K As Double
    Public Property HR_K As Integer
    Public Property HR2_K As Integer
    Public Property VW_K As Integer
    Public Property QT_K As Double
    Public Property QS_K As Double
    Public Property QTT_K As Double
    Public Property PAW_K As Double
    Public Property TW1_H As Double
    Public Property TW2_H As Double
    Public Property TR_H As Double
    Public Property TL2_H As Double
    Public Property HR_H As Integer
    Public Property HR2_H As Integer
    Public Property VW_H As Integer
    Public Property QT_H As Double
    Public Property QS_H As Double
    Public Property QTT_H As Double
    Public Property PAW_H As Double
    Public Property VP As Integer
    Public Property VPls As Double
    Public Property TP_K As Double
    Public Property HRP_K As Double
    Public Property QTP_K As Double
    Public Property TP_H As Double
    Public Property HRP_H As Double
    Public Property QTP_H As Double
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer
    Public Property LWA As Integer
    ''' <summary>
    ''' Field values joined with "-" in CamposCodigo order.
    ''' </summary>
    Public Property CODIGO As String
    ''' <summary>
    ''' Text phrases in the service's Idioma, joined with ", ".
    ''' </summary>
    Public Property TEXTO As String
    ''' <summary>
    ''' Assembly version of the service that produced the row.
    ''' </summary>
    Public Property DLLVERSION As String
    Public Property PRECIO As Double
    ''' <summary>
    ''' calcula sets this to an empty string.
    ''' </summary>
    Public Property PG As String
End Class
End Namespace
