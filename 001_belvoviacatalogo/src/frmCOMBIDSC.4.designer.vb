Partial Class frmCOMBIDSC
    Inherits belvovia.controles.frmBaseA

End Class
