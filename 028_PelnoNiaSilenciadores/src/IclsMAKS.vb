''' <summary>
''' Declares a contract where a caller supplies inputs through write-only properties and reads
''' results back through read-only ones. The inputs include dimensions and their X counterparts,
''' Calculo, the LwaDTO pair Inicial and Atenuaciones, Idioma and Modelo. The results include the
''' Integer() limit arrays, Mensaje, Contador, Total and the GetMAKS list of MAKSDto. Most inputs
''' are write-only, so a caller cannot read back what it set.
''' </summary>
Public Interface IClsMAKS
    Sub Iniciame()
    Function getModelos() As DataTable
    ReadOnly Property GetMAKS As List(Of DTOs.MAKSDto)
    ''' <summary>
    ''' Passing the argument ByRef lets an implementation replace the caller's reference itself, not
    ''' only change the object it points to.
    ''' </summary>
    Sub llenaModelos(ByRef elFormulario As Object)
    Sub llenaModelos(cuantos As Integer)
    ''' <summary>
    ''' Both conversions take the same nCeldas, Espacio and H. VsToVzu returns an Integer, so
    ''' converting a Vs to Vzu and back can lose the fractional part of the original Vs.
    ''' </summary>
    Function VzuToVs(Vzu As Integer, nCeldas As Integer, Espacio As Integer, H As Integer) As Double
    Function VsToVzu(Vs As Double, nCeldas As Integer, Espacio As Integer, H As Integer) As Integer
    ReadOnly Property AptLim As Integer()
    WriteOnly Property Atenuaciones As DTOs.LwaDTO
    WriteOnly Property Calculo As calculo.clsGeneral.Calculado
    WriteOnly Property Idioma As String

    WriteOnly Property Modelo As String
    ReadOnly Property Contador As Integer
    ReadOnly Property hLim As Integer()
    ReadOnly Property Mensaje As String
    ReadOnly Property FreLim As Integer()
    ReadOnly Property lLim As Integer()
    ReadOnly Property RiLim As Integer()
    ReadOnly Property Total As Integer
    ReadOnly Property LwaLim As Integer()
    ReadOnly Property VcLim As Integer()
    ReadOnly Property VsLim As Integer()
    ReadOnly Property VzuLim As Integer()
    ReadOnly Property bLim As Integer()
    WriteOnly Property corta As Integer
    WriteOnly Property Altura As Integer
    WriteOnly Property Base As Integer
    WriteOnly Property Longitud As Integer
    WriteOnly Property AlturaX As Integer
    WriteOnly Property BaseX As Integer
    WriteOnly Property LongX As Integer
    WriteOnly Property Inicial As DTOs.LwaDTO
    WriteOnly Property Potencia As Integer
    WriteOnly Property LWA As Double
    WriteOnly Property APT As Double
    WriteOnly Property VS As Double
    WriteOnly Property VZU As Integer
    WriteOnly Property VC As Double
    WriteOnly Property NUMCELDAS As Integer
    ReadOnly Property oPotencia1 As Integer
    Property Material As String
    Property Perfil As String
    ReadOnly Property Longitudes() As List(Of String)

End Interface
