Namespace Difusores
''' <summary>
''' DSXL slot diffusers: the DSX calculation and data, with the DSXL texts (picked by class name).
''' </summary>
Public Class clsDSXL
    Inherits clsDSX
End Class
End Namespace
