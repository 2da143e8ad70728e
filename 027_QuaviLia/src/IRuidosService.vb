' Callers set Modelo, Vs, Area and Apt, call Lw, then read the results from Lws.
Imports QuaviLia.Clapetas.Ruidos.DTOs

Public Interface IRuidosService
    Property Modelo As String
    Property Vs As Double
    Property Area As Double
    Property Apt As Double
    Property Lws As List(Of LwaDTO)
    Sub Lw()
End Interface
