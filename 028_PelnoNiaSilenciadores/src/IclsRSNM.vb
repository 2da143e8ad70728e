''' <summary>
''' Declares a contract that takes inputs through write-only properties and returns limit arrays,
''' Mensaje, Contador, Total and a GetRS list of RSDto. The inputs include Diametro, Pared and
''' Longitud with their X counterparts, Tipo, Potencia, and the LwaDTO pair Inicial and
''' Atenuaciones. Unlike the other two interfaces, llenaModelos takes no arguments and some lookups
''' are keyed by a tipo string.
''' </summary>
Public Interface IClsRSNM
    WriteOnly Property Calculo As calculo.clsGeneral.Calculado
    WriteOnly Property Origen As String
    Sub Iniciame()
    Function getModelos() As DataTable
    ReadOnly Property GetRS As List(Of DTOs.RSDto)
    Sub llenaModelos()
    ReadOnly Property AptLim As Integer()
    WriteOnly Property Atenuaciones As DTOs.LwaDTO
    ReadOnly Property Contador As Integer

    WriteOnly Property Modelo As String
    WriteOnly Property Idioma As String
    ReadOnly Property Mensaje As String
    ReadOnly Property FreLim As Integer()
    ReadOnly Property LwaLim As Integer()

    ReadOnly Property NW(tipo As String) As List(Of String)
    ReadOnly Property NWLim(tipo As String) As Integer()
    ''' <summary>
    ''' Longitudes is keyed by tipo here, while the IClsMAKS counterpart takes no argument and
    ''' returns one fixed list.
    ''' </summary>
    ReadOnly Property Longitudes(tipo As String) As List(Of String)

    ReadOnly Property RiLim As Integer()
    ReadOnly Property Total As Integer
    ReadOnly Property VcLim As Integer()
    ReadOnly Property VsLim As Integer()
    ReadOnly Property VzuLim As Integer()

    WriteOnly Property S As Integer
    WriteOnly Property Tipo As String
    WriteOnly Property Pared As Integer
    WriteOnly Property ParedX As Integer

    WriteOnly Property Diametro As Integer
    WriteOnly Property Longitud As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property LongitudX As Integer
    WriteOnly Property Inicial As DTOs.LwaDTO
    WriteOnly Property Potencia As Integer
    WriteOnly Property LWA As Integer
    WriteOnly Property APT As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VZU As Integer
    WriteOnly Property VC As Double
    ''' <summary>
    ''' Takes Vc, Vs and Vzu by value and answers with a Boolean, so it acts as a yes/no test over
    ''' those three values.
    ''' </summary>
    Function miFiltro(ByVal Vc As Double, ByVal Vs As Double, Vzu As Double) As Boolean
    ''' <summary>
    ''' These conversions are keyed by Modelo, Diametro and Celda instead of cell count, spacing and
    ''' height. VSToVzu returns a Double, so a Vzu result here is not forced to a whole number.
    ''' </summary>
    Function VzuToVs(Modelo As String, Diametro As Integer, Celda As Integer, Vzu As Integer) As Double
    Function VSToVzu(Modelo As String, Diametro As Integer, Celda As Integer, Vs As Double) As Double
    ReadOnly Property oPotencia1 As Integer
    Property Material As String
    Property Barniz As String
    Property Conexion As String
End Interface
