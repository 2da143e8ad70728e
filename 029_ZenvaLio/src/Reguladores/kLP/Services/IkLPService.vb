' Declares kLPst, which takes v as an Integer, unlike the Double v of the piano service.
Namespace Reguladores.kLP.Services
Public Interface IkLPService
    Function kLPst(nw As Integer, v As Integer) As Integer
End Interface
End Namespace
