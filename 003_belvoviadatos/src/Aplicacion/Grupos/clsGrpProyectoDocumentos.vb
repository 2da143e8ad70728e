Imports System.Data

Namespace Aplicacion.Grupos

''' <summary>
''' The documents of all projects, or of one project.
''' </summary>
Public Class clsGrpProyectoDocumentos
    Inherits clsGrupo

    ''' <summary>
    ''' Reads every row of the documents table. The base constructor has already opened the database
    ''' at Disco before carga runs.
    ''' </summary>
    Public Sub New(Disco As String)
        MyBase.New(Disco)
        carga("SELECT * FROM tbl_Proyectos_Documentos", "DOCUMENTOS", True)
    End Sub

    Public Sub New(Disco As String, IdProyecto As Integer)
        MyBase.New(Disco)
        ' The ? placeholder takes IdProyecto, so only the rows of that project are read.
        carga("SELECT * FROM tbl_Proyectos_Documentos WHERE Id_Proyecto = ?", "DOCUMENTOS", True, IdProyecto)
    End Sub

    ''' <summary>
    ''' getListadoOBJ calls this once per row, and it builds each object again from the row's Id.
    ''' </summary>
    Protected Overrides Function getObjeto(fila As DataRow) As Object
        Return New clsProyectoDocumentos(Disco, CInt(fila("Id")))
    End Function

End Class
End Namespace
