Option Compare Text

' Code dialogs of the grille and combi lines: each shows the grid row's article code and text
' before a data sheet, a store entry or a project line is made from it (frmDifCode's behaviour).

Public Class frmKGcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmKGRRcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmIBQcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmIBRcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmALcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmPAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmBSGcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmLKcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmDBBRRcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmWGAcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmCOMBIDSCcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class

Public Class frmKWBcode
    Inherits frmDifCode

    Public Sub New(ByVal l As DataRow)
        MyBase.New(l)
    End Sub
End Class
