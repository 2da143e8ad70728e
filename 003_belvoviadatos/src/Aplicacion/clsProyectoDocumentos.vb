' Loads, saves and deletes one tbl_Proyectos_Documentos record keyed by Id, and on deletion also
' removes the stored file the record names. Disco goes to the base class and is also kept to build
' that file path. setDatos inserts under a new id when Pro_Id is 0 and sets Pro_Id only after the
' transaction finishes. eliminar removes the file first and then the row.
Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

Public Class clsProyectoDocumentos
    Inherits clsAplicacion

    Protected Pro_Id As Long
    ''' <summary>
    ''' The path given at construction; eliminar derives the FileStore folder from it.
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
            strSQL = "SELECT * FROM tbl_Proyectos_Documentos WHERE Id =" & Pro_Id & ""
            objDataSet = objDatos.SQL_Consultar(strSQL, "Documentos", True)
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

    Public Sub setDatos()
        Try

            Dim bNuevo As Boolean = False
            Dim id As Long
            If Pro_Id = 0 Then
                bNuevo = True
                id = objDatos.ultimoID("Id", "tbl_Proyectos_Documentos")
                setParametro("Id", id)
            Else
                bNuevo = False
            End If
            objDatos.Transaccion_INICIAR()

            If bNuevo Then
                objDatos.SQL_Insertar("tbl_Proyectos_Documentos", objDataSet)
            Else
                objDatos.SQL_Actualizar("tbl_Proyectos_Documentos", objDataSet, "Id=" & Pro_ID)
            End If
            objDatos.Transaccion_FINALIZAR()
            ' Pro_Id takes the new id only after a successful commit, so a failed insert leaves it
            ' at 0 and the next call inserts again.
            If bNuevo Then Pro_Id = id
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
            ' The path swaps xFile.skc in Disco for FileStore\ and appends the Nombre value, so
            ' "C:\Data\xFile.skc" with "plano.pdf" gives "C:\Data\FileStore\plano.pdf". A missing
            ' file is skipped and the row is still deleted.
            If IO.File.Exists(Replace(Disco, "xFile.skc", "FileStore\") & getParametro("Nombre")) Then
                IO.File.Delete(Replace(Disco, "xFile.skc", "FileStore\") & getParametro("Nombre"))
            End If
            objDatos.SQL_Eliminar("DELETE FROM tbl_Proyectos_Documentos WHERE Id=" & Pro_Id)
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
