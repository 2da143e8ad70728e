' Inherits Idim, so implementers must also provide the non-Ex dameBasesModelo and
' dameAlturasModelo with the same DTOs.
Imports ZenvaLio.Reguladores

Namespace Reguladores
Public Interface IVRAQdim
    Inherits Idim

    Function dameBasesModeloEx(params As BasesModeloParamsDTO) As ArrayList
    Function dameAlturasModeloEx(params As AlturasModeloParamsDTO) As ArrayList

End Interface
End Namespace
