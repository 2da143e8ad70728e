Namespace Difusores
''' <summary>
''' DSC slot diffusers in a plaster frame: the DSC rows with FCS = 'SI'.
''' </summary>
Public Class clsDSCPLASTER
    Inherits clsDSC
    Implements IDSCPLASTER

    Public Sub New()
        MyBase.New()
        miFCS = "SI"
    End Sub
End Class
End Namespace
