Imports System.Data

Namespace Aplicacion.Grupos

''' <summary>
''' All projects.
''' </summary>
Public Class clsGrpProyecto
    Inherits clsGrupo

    Public Sub New(Disco As String)
        MyBase.New(Disco)
        ' Loads every row of tbl_Proyectos with no filter, under the table name PROYECTOS.
        carga("SELECT * FROM tbl_Proyectos", "PROYECTOS", True)
    End Sub

    Protected Overrides Function getObjeto(fila As DataRow) As Object
        ' Each row becomes a clsProyectos built from the disco and the row's Id.
        Return New clsProyectos(Disco, CInt(fila("Id")))
    End Function

End Class
End Namespace
