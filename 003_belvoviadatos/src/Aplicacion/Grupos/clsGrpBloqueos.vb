Imports System.Data

Namespace Aplicacion.Grupos

''' <summary>
''' The locks held by one user, or the locks on one record number.
''' </summary>
Public Class clsGrpBloqueos
    Inherits clsGrupo

    Public Sub New(Disco As String, Usuario As String)
        MyBase.New(Disco)
        carga("SELECT * FROM tbl_Bloqueos WHERE Usuario = ?", "BLOQUEOS", True, Usuario)
    End Sub

    Public Sub New(Disco As String, Recno As Integer)
        MyBase.New(Disco)
        carga("SELECT * FROM tbl_Bloqueos WHERE Recno = ?", "BLOQUEOS", True, Recno)
    End Sub

    Protected Overrides Function getObjeto(fila As DataRow) As Object
        Return New clsBloqueo(Disco, CInt(fila("ID")))
    End Function

End Class
End Namespace
