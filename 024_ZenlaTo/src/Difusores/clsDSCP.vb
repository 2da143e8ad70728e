Namespace Difusores
''' <summary>
''' DSC slot diffusers with a radius (IDSCP.Radio), kept in column R of each model.
''' </summary>
Public Class clsDSCP
    Inherits clsDSC
    Implements IDSCP

    Public WriteOnly Property Radio As Integer Implements IDSCP.Radio
        Set(value As Integer)
            miRadio = value
        End Set
    End Property
End Class
End Namespace
