' Loads, saves and deletes one tbl_Proyectos record, found either by Id or by the Proyecto name
' column. setDatos inserts under a new id when Pro_Id is 0, reads that id back after the commit,
' and otherwise updates the matching row. eliminar clears dependent data in one transaction. It
' first deletes each object returned by clsGrpProyectoDocumentos through its own eliminar, then
' the tbl_Proyectos_Lineas rows whose Id_Proyecto matches, and finally the project row. Failures
' cancel the transaction and surface as clsError.
Imports System.Data
Imports belvovia.datos.Excepcion


Namespace Aplicacion
Public Class clsProyectos
    Inherits clsAplicacion

    Protected Pro_Id As Long
    ''' <summary>
    ''' Passed to clsGrpProyectoDocumentos when deleting, so the document objects are built on the
    ''' same path.
    ''' </summary>
    Protected Disco As String
    ''' <summary>
    ''' A new record, as with id 0.
    ''' </summary>
    Public Sub New(Disco As String)
        Me.New(Disco, 0)
    End Sub

    Public Sub New(Disco As String, id As Integer)
        MyBase.new(Disco)
        Try
            Pro_ID = id
            Me.Disco = Disco

            Dim strSQL As String

            strSQL = "SELECT * FROM tbl_Proyectos WHERE Id =" & Pro_Id & ""
            objDataSet = objDatos.SQL_Consultar(strSQL, "PROYECTOS", True)
            If Pro_Id = 0 Then
                Dim objRow As DataRow

                objRow = objDataSet.Tables(0).NewRow
                objRow.Item("Id") = 0
                objDataSet.Tables(0).Rows.Add(objRow)
                objDataSet.AcceptChanges()
            End If

            If objDataSet.Tables(0).Rows.Count = 0 And Pro_Id > 0 Then
                Throw New Exception("Error 1")
            ElseIf objDataSet.Tables(0).Rows.Count > 1 Then
                Throw New Exception("Error 2")
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a project by name. Pro_Id is read from the matching row, so setDatos takes the
    ''' update branch when the project exists.
    ''' </summary>
    Public Sub New(Disco As String, Proyecto As String)
        MyBase.new(Disco)
        Try
            Pro_Id = Pro_Id
            Me.Disco = Disco
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Proyectos WHERE Proyecto= '" & Replace(Proyecto, "'", "''") & "'"
            objDataSet = objDatos.SQL_Consultar(strSQL, "PROYECTOS", True)
            ' Only a missing table raises Error 3. With no matching name, Pro_Id stays 0 and the
            ' table is empty; with several matches, the first row's Id is used.
            If objDataSet.Tables.Count = 0 Then
                Throw New Exception("Error 3")
            End If
            If objDataSet.Tables(0).Rows.Count > 0 Then
                Pro_Id = CLng(objDataSet.Tables(0).Rows(0).Item("Id"))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub setDatos()
        Try
            Dim bNuevo As Boolean = False
            If Pro_Id = 0 Then
                bNuevo = True
                Dim id As Long = 0
                ' A failure in ultimoID is passed on, and no row is inserted.
                Try
                    id = objDatos.ultimoID("Id", "tbl_Proyectos")
                Catch ex As Exception
                    Throw
                End Try
                setParametro("Id", id)
            Else
                bNuevo = False
            End If
            objDatos.Transaccion_INICIAR()

            If bNuevo Then
                objDatos.SQL_Insertar("tbl_Proyectos", objDataSet)
            Else
                objDatos.SQL_Actualizar("tbl_Proyectos", objDataSet, "Id=" & Pro_Id)
            End If
            objDatos.Transaccion_FINALIZAR()
            ' Pro_Id is read back only after the commit, so a failed insert keeps it at 0 and a
            ' later call tries the insert again.
            If bNuevo Then Pro_Id = getParametro("Id")
        Catch ex As clsError
            objDatos.Transaccion_CANCELAR()
            Throw ex
        Catch ex As Exception
            objDatos.Transaccion_CANCELAR()
            objError.Excepcion = ex
            Throw objError
        End Try


    End Sub

    Public Sub eliminar()
        Try
            objDatos.Transaccion_INICIAR()


            Dim objColeccion As ArrayList

            ' Documents go before the line and project rows, and each
            ' clsProyectoDocumentos.eliminar also deletes its file from the FileStore folder.
            Dim objGrupo As New Aplicacion.Grupos.clsGrpProyectoDocumentos(Disco, Pro_Id)
            objColeccion = objGrupo.getListadoOBJ

            For Each Objeto As Aplicacion.clsProyectoDocumentos In objColeccion
                Objeto.eliminar()
            Next
            ' Lines are matched on the Id value read through getParametro, while the project row
            ' below is matched on Pro_Id.
            objDatos.SQL_Eliminar("DELETE FROM tbl_Proyectos_Lineas WHERE Id_Proyecto =" & getParametro("Id"))
            objDatos.SQL_Eliminar("DELETE FROM tbl_Proyectos WHERE Id=" & Pro_Id)

            objDatos.Transaccion_FINALIZAR()
        Catch ex As clsError
            objDatos.Transaccion_CANCELAR()
            Throw ex
        Catch ex As Exception
            objDatos.Transaccion_CANCELAR()
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
End Namespace
