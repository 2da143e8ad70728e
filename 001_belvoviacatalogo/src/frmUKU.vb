Option Compare Text

''' <summary>
''' UK-U shutters: frmUK with the type "UK-U" (same calculator, clsUK, whose sizes are those of
''' UK).
''' </summary>
Public Class frmUKU
    Inherits frmUK

    Public Sub New()
        MyBase.New("UK-U")
        producto = "UK-U"
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
        producto = "UK-U"
    End Sub
End Class
