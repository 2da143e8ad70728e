' Has the same parameters as the piano service's PerdidaInsercion but returns its own
' PerdidaInsercionVasDTO.
Namespace Reguladores.RuidosVAS.Services
Public Interface IVASRuidosService
    Function PerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionVasDTO
End Interface
End Namespace
