' Contract exposing VRAQ exception records and turning exception parameters into a list of
' strings.
Imports ZenvaLio.Reguladores.Motores.DTOs

Public Interface IExcepcionesVRAQ
    ReadOnly Property Excepciones As List(Of ExcepcionesVRAQDTO)
    Function sacaExcepciones(params As ExcepcionesParamsDTO) As List(Of String)
End Interface
