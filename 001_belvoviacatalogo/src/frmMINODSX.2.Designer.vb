Partial Class frmMINODSX
    Inherits belvovia.controles.frmBaseA

End Class
