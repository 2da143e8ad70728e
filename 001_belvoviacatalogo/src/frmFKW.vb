Option Compare Text

''' <summary>
''' The FKW filter box (menu 2A0203): the screen of frmFKF for the type FKW, which has no size
''' (PeldaLix.Filtros.FK takes every FKW filter whatever its NW).
''' </summary>
Public Class frmFKW
    Inherits frmFKF

    Public Sub New()
        MyBase.New()
        miTipo = "FKW"
    End Sub

    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "",
                   Optional Observa As String = "", Optional Origen As String = "")
        MyBase.New(datosIni, formu)
        miTipo = "FKW"
    End Sub
End Class
