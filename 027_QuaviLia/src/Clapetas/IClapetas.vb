' Defines a contract where callers push inputs through write-only properties and read back Total,
' Contador, Mensaje, a model DataTable and a list of ClapetaDTO. The *Lim members are the only
' read-write properties, and each holds an array beside its single-value input. The interface
' fixes no length for those arrays. It also does not say how the methods depend on the inputs
' having been set.
Imports QuaviLia.Clapetas.CuadroFN.DTOs

Namespace Clapetas
Public Interface IClapetas
    WriteOnly Property TIPO As String
    WriteOnly Property NW As Integer
    WriteOnly Property NWx As Integer
    WriteOnly Property B As Integer
    WriteOnly Property Bx As Integer
    WriteOnly Property H As Integer
    WriteOnly Property Hx As Integer
    WriteOnly Property L As Integer
    WriteOnly Property Lx As Integer
    WriteOnly Property Angulo As Integer
    WriteOnly Property Aire As String
    WriteOnly Property Compuerta As Integer
    WriteOnly Property Opciones As String
    WriteOnly Property VSTIRN As Double
    Property VSTIRNLim As Double()
    WriteOnly Property Vleck As Integer
    Property VLECKLim As Integer()
    WriteOnly Property VZU As Integer
    Property VZULim As Integer()
    WriteOnly Property APT As Double
    Property AptLim As Integer()

    WriteOnly Property LWA As Double
    Property LwaLim As Integer()
    WriteOnly Property Idioma As String
    ReadOnly Property Total As Integer
    ReadOnly Property Contador As Integer
    ReadOnly Property getModelos As DataTable
    ReadOnly Property getClapetas As List(Of ClapetaDTO)
    ReadOnly Property Mensaje As String
    WriteOnly Property NuevoCodigo As String
    Sub misModelos()
    Sub RowToObject(l As DataRow)
    ''' <summary>
    ''' dtModelos is passed ByRef, so an implementation may replace the caller's table reference as
    ''' well as add to it.
    ''' </summary>
    Function addLin(ByRef dtModelos As DataTable) As DataRow
    Function cuadroFN(tipo As String) As List(Of ObjCuadroFn)
    Function Descripcion(codigo As String) As String
    Function lineaValida(linACT As DataRow) As Boolean

End Interface
End Namespace
