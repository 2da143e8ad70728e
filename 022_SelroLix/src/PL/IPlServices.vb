' Declares a PL service that callers configure through Idioma, Origen, V and the starting LwaDTO,
' then read through GetPL, Contador, Total and VzuLim. The x-prefixed strings can be both set and
' read.
Namespace PL
Public Interface IPlServices
    ReadOnly Property Contador As Integer
    ReadOnly Property GetPL As List(Of PlDTO)
    WriteOnly Property Idioma As String
    WriteOnly Property Origen As String
    ReadOnly Property Total As Integer
    WriteOnly Property V As Double
    WriteOnly Property Inicial As LwaDTO
    ReadOnly Property VzuLim As Double()

    Property xAislamiento As String
    Property xModelo As String
    Property xCnxAire As String
    Property xCnxDcha As String
    Property xCnxIzq As String
    Property xFamilia As String
    Property xGama As String
    Property xLongitud As String
    Property xTamano As String
    Property xEjecucion As String

    ''' <summary>
    ''' Descripcion maps a code string to text; getModelos returns a DataTable, whereas misModelos
    ''' returns nothing.
    ''' </summary>
    Function Descripcion(codigo As String) As String
    Function getModelos() As DataTable
    Sub misModelos()

End Interface
End Namespace
