Namespace CNVA.DTOs
''' <summary>
''' Las opciones que forman el código de un convector CNVA, una por campo del código.
''' </summary>
Public Class CNVACodigoDTO
    Public Property GRUPO As String
    Public Property MODELO As String
    Public Property NL As String
    Public Property LG As String
    Public Property BATERIA As String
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
End Class

''' <summary>
''' El código de la variante X del convector: los mismos campos que CNVACodigoDTO.
''' </summary>
Public Class CNVAXCodigoDTO
    Inherits CNVACodigoDTO
End Class
End Namespace
