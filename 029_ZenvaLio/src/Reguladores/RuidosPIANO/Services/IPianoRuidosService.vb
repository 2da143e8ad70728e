' Declares three lookups keyed by nw and aire. The ST and AB variants also take p and v and differ
' only in their fourth String parameter. PerdidaInsercion takes neither p nor v.
Namespace Reguladores.RuidosPIANO.Services
Public Interface IPianoRuidosService

    Function RuidosPianoST(nw As Integer, aire As String, ejecucion As String, p As Integer, v As Double) As RuidoPianoDTO
    Function RuidosPianoAB(nw As Integer, aire As String, aislamento As String, p As Integer, v As Double) As RuidoPianoDTO
    Function PerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionDTO

End Interface
End Namespace
