' Declares dameBasesModelo and dameAlturasModelo, each taking its own parameter DTO and returning
' an untyped ArrayList.
Imports ZenvaLio.Reguladores

Namespace Reguladores
Public Interface Idim
    Function dameBasesModelo(params As BasesModeloParamsDTO) As ArrayList
    Function dameAlturasModelo(params As AlturasModeloParamsDTO) As ArrayList
End Interface
End Namespace
