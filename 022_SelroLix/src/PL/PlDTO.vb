' Plain data carrier with no logic: model outputs, three parallel groups of result values and
' product descriptors, all as auto-properties that callers set and read freely.
Namespace PL
Public Class PlDTO
    'Salidas MODELOS
    Public Property TAMANO As String

    Public Property DISPOSICION As String

    Public Property AISLAMIENTO As String

    ''' <summary>
    ''' ESPESOR, L, B, H, DIAMETRO and BOCAS are Integer, so they hold whole numbers only; unset
    ''' numeric properties read as 0, and unset String properties read as Nothing.
    ''' </summary>
    Public Property ESPESOR As Integer

    Public Property L As Integer

    Public Property B As Integer

    Public Property H As Integer

    Public Property MEDIDAS As String

    Public Property CONEXION As String

    Public Property DIAMETRO As Integer

    Public Property BOCAS As Integer
    'Salidas MODELOS

    'RESULTADOS L-D-H
    'ESPECIFICOS
    Public Property Vzu As Integer

    Public Property Vc As Double

    Public Property Apt As Integer
    'ESPECIFICOS
    'GENERICOS
    Public Property f63i As Double

    Public Property f125i As Double

    Public Property f250i As Double

    Public Property f500i As Double

    Public Property f1000i As Double

    Public Property f2000i As Double

    Public Property f4000i As Double

    Public Property f8000i As Double

    ''' <summary>
    ''' LWi and LWAi are Integer while the eight values above them are Double, so a level stored
    ''' here keeps no fractional part.
    ''' </summary>
    Public Property LWi As Integer

    Public Property LWAi As Integer
    'GENERICOS lAeq

    'ESPECIFICOS R'w
    Public Property f63 As Double

    ''' <summary>
    ''' This unsuffixed group repeats the i-suffixed layout of eight Double values followed by two
    ''' Integer totals, and the f-suffixed group below repeats it once more.
    ''' </summary>
    Public Property f125 As Double

    Public Property f250 As Double

    Public Property f500 As Double

    Public Property f1000 As Double

    Public Property f2000 As Double

    Public Property f4000 As Double

    Public Property f8000 As Double

    Public Property LW As Integer

    Public Property LWA As Integer
    'ESPECIFICOS R'w+Ctr

    'ESPECIFICOS lAeqf_f
    Public Property f63f As Double

    Public Property f125f As Double

    Public Property f250f As Double

    Public Property f500f As Double

    Public Property f1000f As Double

    Public Property f2000f As Double

    Public Property f4000f As Double

    Public Property f8000f As Double

    Public Property LWf As Integer

    Public Property LWAf As Integer
    'ESPECIFICOS lAeqf_f
    'RESULTADOS SALIDA MODELO

    'Otros aplicables a este a nivel de producto
    Public Property ORIGEN As String

    Public Property xFAMILIA As String

    Public Property xMODELO As String

    Public Property xGAMA As String

    Public Property xEJECUCION As String

    Public Property xTAMANO As String

    Public Property xLONGITUD As String

    Public Property xAISLAMIENTO As String

    Public Property xCNXAIRE As String

    Public Property xCNXIZQ As String

    Public Property xCNXDCHA As String

    Public Property CODIGO As String

    Public Property TEXTO As String

    Public Property DLLVERSION As String

    ''' <summary>
    ''' PRECIO is a binary floating-point Double, so some decimal amounts cannot be held exactly.
    ''' </summary>
    Public Property PRECIO As Double

    Public Property PG As String
    'Otros aplicables a este a nivel de producto

End Class
End Namespace
