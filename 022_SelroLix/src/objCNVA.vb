''' <summary>
''' Holds one record of named values as auto-implemented public properties with no logic, validation
''' or constructor, so each String property starts as Nothing and each numeric one as 0 until a
''' caller assigns it; nothing in the class links one property's value to another's.
''' </summary>
Public Class objCNVA
    Public Property GRUPO As String
    Public Property Modelo As String
    Public Property NL As String
    Public Property LONGITUD As Integer
    Public Property LG As Integer
    Public Property BATERIA As String
    Public Property MEDIDAS As String
    Public Property POSICIONCARCASA As String
    Public Property SOPORTEREJILLA As String
    Public Property REJILLA As String
    Public Property BOCA As String
    Public Property BOCADIAMETRO As String
    Public Property POSICIONCONEXIONES As String
    Public Property CNXHIDRAULICA As String
    Public Property BOMBA As String
    Public Property CONTROL As String
    Public Property EJECUCION As String
    Public Property AISLAMIENTO As String
    Public Property PATASNIVELACION As String
    Public Property TAPA As String
    Public Property ALTITUD As Integer
    Public Property USO As String
    Public Property VCAL As Integer
    Public Property VUSO As Integer
    Public Property rpm As Integer
    ''' <summary>
    ''' VS is the only Double among the Integer properties around it, so it alone keeps a fractional
    ''' part when assigned.
    ''' </summary>
    Public Property VS As Double
    Public Property VZU As Integer
    Public Property CALCULOPOR As String
    Public Property TEW_F As Double
    Public Property TSW_F As Double
    Public Property TEA_F As Double
    Public Property HRE_F As Integer
    Public Property CW_F As Integer
    Public Property QT_F As Double
    Public Property QS_F As Double
    Public Property APW_F As Double
    Public Property TSA_F As Double
    Public Property HRS_F As Integer
    ''' <summary>
    ''' These ten properties repeat the ten before them name for name and type for type, with the
    ''' suffix _C in place of _F; renaming or retyping one block does not change the other.
    ''' </summary>
    Public Property TEW_C As Double
    Public Property TSW_C As Double
    Public Property TEA_C As Double
    Public Property HRE_C As Integer
    Public Property CW_C As Integer
    Public Property QT_C As Double
    Public Property QS_C As Double
    Public Property APW_C As Double
    Public Property TSA_C As Double
    Public Property HRS_C As Integer
    Public Property LWA As Integer
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DLLVERSION As String
    Public Property PRECIO As Double
    Public Property PG As String
End Class
