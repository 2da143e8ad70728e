' Holds one record as plain auto-implemented properties with no methods, validation or derived
' values, so whatever code fills or reads it decides what each value means. Unset String
' properties stay Nothing and unset numeric ones stay 0.
Namespace DTOs
Public Class CnvDTO

    ''' <summary>
    ''' Every property in this group is typed String, so any numeric content must be parsed by the
    ''' caller.
    ''' </summary>
    Public Property MODELO As String
    Public Property B As String
    Public Property H As String
    Public Property L As String
    Public Property GAMA As String
    Public Property ANCHURA As String
    Public Property LN As String
    Public Property LG As String
    Public Property CARCASA As String
    Public Property SOPORTEREJILLA As String
    Public Property REJILLA As String
    Public Property BOCA As String
    Public Property BOCADIAMETRO As String
    Public Property POSICIONCONEXIONES As String
    Public Property CNXHIDRAULICA As String
    Public Property REGHIDRAULICA As String
    Public Property CONTROL As String
    Public Property EJECUCION As String
    Public Property AISLAMIENTO As String
    Public Property PATASNIVELACION As String
    Public Property TAPA As String

    ''' <summary>
    ''' VW_C and ALTITUD are Integer while the rest here are Double, so fractional values are kept
    ''' only in the Double properties.
    ''' </summary>
    Public Property TRAUM_C As Double
    Public Property TEW_C As Double
    Public Property TSW_C As Double
    Public Property VW_C As Integer
    Public Property QK_C As Double
    Public Property APW_C As Double
    Public Property ATW_C As Double
    Public Property ALTITUD As Integer

    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property MEDIDAS As String
    Public Property DLLVERSION As String
    Public Property PRECIO As Double
    Public Property PG As String

End Class
End Namespace
