Imports System.Data

Namespace Aplicacion.Grupos

''' <summary>
''' The lines of all projects, or of one project.
''' </summary>
Public Class clsGrpProyectoLineas
    Inherits clsGrupo

    Public Sub New(Disco As String)
        MyBase.New(Disco)
        ' Reads every row of the lines table from the database that the base constructor opened at
        ' Disco.
        carga("SELECT * FROM tbl_Proyectos_Lineas", "LINEAS", True)
    End Sub

    Public Sub New(Disco As String, IdProyecto As Integer)
        MyBase.New(Disco)
        ' The ? placeholder takes IdProyecto, so only the lines of that project are read.
        carga("SELECT * FROM tbl_Proyectos_Lineas WHERE Id_Proyecto = ?", "LINEAS", True, IdProyecto)
    End Sub

    ''' <summary>
    ''' getListadoOBJ calls this once per row, and it builds each object from the row's Id.
    ''' </summary>
    Protected Overrides Function getObjeto(fila As DataRow) As Object
        Return New clsProyectoLineas(Disco, CInt(fila("Id")))
    End Function

End Class
End Namespace
