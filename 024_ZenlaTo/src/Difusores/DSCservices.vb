Namespace Difusores
''' <summary>
''' Calculation of the linear slot diffusers DSC. Their coefficients have the columns of DSCXL
''' (per 1000 mm of length), so the work is that of DSCXLservices.
''' </summary>
Public Class DSCservices
    Inherits DSCXLservices

    Protected Friend Sub calculoDSC(ByRef la As DataRow, coe As DataRow, pl As Boolean)
        calculoDSCXL(la, coe, pl)
    End Sub
End Class
End Namespace
