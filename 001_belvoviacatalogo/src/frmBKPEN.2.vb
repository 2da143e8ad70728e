Imports belvovia.controles

Partial Public Class frmBKPEN
    Inherits frmBaseA

#Region "Forms"

#End Region

End Class
