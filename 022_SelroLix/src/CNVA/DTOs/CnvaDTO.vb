' A plain data carrier for a single record: public auto-implemented properties with no logic,
' validation or derived values, so anything that fills it must set each value itself.
Namespace CNVA.DTOs
Public Class CnvaDTO

    ''' <summary>
    ''' String properties start as Nothing, not as an empty string, until they are assigned.
    ''' </summary>
    Public Property GRUPO As String
    Public Property MODELO As String
    Public Property NL As String
    Public Property LONGITUD As String
    Public Property LG As String
    Public Property BATERIA As String
    Public Property MEDIDAS As String
    Public Property CARCASA As String
    Public Property SOPORTEREJILLA As String
    Public Property REJILLA As String
    Public Property BOCA As String
    Public Property BOCADIAMETRO As String
    Public Property POSICIONCONEXIONES As String
    Public Property CNXHIDRAULICA As String
    Public Property REGHIDRAULICA As String
    Public Property BOMBA As String
    Public Property CONTROL As String
    Public Property EJECUCION As String
    Public Property AISLAMIENTO As String
    Public Property PATASNIVELACION As String
    Public Property TAPA As String
    ''' <summary>
    ''' Integer and Double properties start at 0, so an unset value looks the same as an explicit
    ''' zero.
    ''' </summary>
    Public Property ALTITUD As Integer
    Public Property USO As String
    Public Property VUSO As Integer
    Public Property CALCULOPOR As String
    Public Property VR As Integer
    ''' <summary>
    ''' VRLS is stored separately from VR, and nothing in this class keeps the two consistent.
    ''' </summary>
    Public Property VRLS As Double
    Public Property RPM As Integer
    Public Property SFP As Double
    Public Property VENTRADA As Double
    Public Property CONSUMO As Integer
    ''' <summary>
    ''' Each of the twelve _F properties from here down has a _C counterpart below with the same
    ''' stem, type and order.
    ''' </summary>
    Public Property TEW_F As Double
    Public Property TSW_F As Double
    Public Property TR_F As Double
    Public Property HRE_F As Integer
    Public Property CW_F As Integer
    Public Property QT_F As Double
    Public Property QS_F As Double
    Public Property QTP_F As Double
    Public Property QTT_F As Double
    Public Property APW_F As Double
    Public Property TSA_F As Double
    Public Property HRS_F As Integer
    Public Property TEW_C As Double
    Public Property TSW_C As Double
    Public Property TR_C As Double
    Public Property HRE_C As Integer
    Public Property CW_C As Integer
    Public Property QT_C As Double
    Public Property QS_C As Double
    Public Property QTP_C As Double
    Public Property QTT_C As Double
    Public Property APW_C As Double
    Public Property TSA_C As Double
    Public Property HRS_C As Integer
    ''' <summary>
    ''' These eight Integer properties and LWA are independent fields; LWA is not computed from them
    ''' here.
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
    Public Property VPR As Integer
    ''' <summary>
    ''' VPRLS, like VRLS, is independent of its Integer partner VPR.
    ''' </summary>
    Public Property VPRLS As Double
    ''' <summary>
    ''' TPR_F and HRP_F pair with TPR_C and HRP_C, with the same types.
    ''' </summary>
    Public Property TPR_F As Double
    Public Property HRP_F As Integer
    Public Property TPR_C As Double
    Public Property HRP_C As Integer
    Public Property CODIGO As String
    Public Property TEXTO As String
    ''' <summary>
    ''' DLLVERSION is kept as free text and never parsed.
    ''' </summary>
    Public Property DLLVERSION As String
    Public Property PRECIO As Double
    Public Property PG As String

End Class
End Namespace
