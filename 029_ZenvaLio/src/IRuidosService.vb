' Noise calculator contract: set model and flow inputs, call Lw, then read the Lws spectra.
Imports ZenvaLio.Reguladores.Ruidos.DTOs

Public Interface IRuidosService
    Property Modelo As String
    Property Vs As Double
    Property Area As Double
    Property Lws As List(Of LwaDTO)

    Property Diametro As Double
    Property Longitud As Double

    Property Apt As Integer
    Sub Lw()

End Interface
