Option Compare Text

''' <summary>
''' Fire and smoke grilles FD/FW (ZenlaTo.REJILLAS.clsFDW); the model ("FD" or "FW") comes from the directory.
''' The RF screen (frmRF) with this product's calculator: sizes, flow, store, limits, data
''' sheet and project line work as there.
''' </summary>
Public Class frmFDW
    Inherits frmRF

    ''' <summary>From the menu, which names no model: the FD grille.</summary>
    Public Sub New()
        MyBase.New("FD")
        producto = "FDW"
        modelos = New ZenlaTo.REJILLAS.clsFDW
    End Sub

    Public Sub New(ByVal modelo As String)
        MyBase.New(modelo)
        producto = "FDW"
        modelos = New ZenlaTo.REJILLAS.clsFDW
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
        producto = "FDW"
        modelos = New ZenlaTo.REJILLAS.clsFDW
    End Sub
End Class
