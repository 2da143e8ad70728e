Partial Class frmMINOPAB
    Inherits belvovia.controles.frmBaseA

End Class
