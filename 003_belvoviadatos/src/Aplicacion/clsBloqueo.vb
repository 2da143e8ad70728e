' Loads, saves and deletes records of tbl_Bloqueos, keeping the selected rows in the inherited
' objDataSet and the record key in Blo_Id. A record is found by numeric id, by File, by File and
' Recno, or by Usuario, File and Recno; id 0 gives an unsaved blank row. setDatos inserts when
' Blo_Id is 0 and otherwise updates the row with that Id, and eliminar deletes by Blo_Id, each
' inside an objDatos transaction. Every member rethrows clsError unchanged and wraps any other
' exception in objError before throwing it.
Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

Public Class clsBloqueo
    Inherits clsAplicacion

    ''' <summary>
    ''' Decides between insert and update in setDatos and picks the row eliminar removes; 0 means
    ''' not yet stored.
    ''' </summary>
    Protected Blo_Id as long

    Public Sub New(Disco As String, id As Integer)
        MyBase.new(Disco)
        Try
            Blo_Id = id
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Bloqueos WHERE Id =" & Blo_Id & ""
            objDataSet = objDatos.SQL_Consultar(strSQL, "BLOQUEOS", True)
            ' For id 0 the table gets one blank row whose Id is 0, and AcceptChanges records it as
            ' the row's original state rather than a pending addition.
            If Blo_Id = 0 Then
                Dim objRow As DataRow

                objRow = objDataSet.Tables(0).NewRow
                objRow.Item("Id") = 0
                objDataSet.Tables(0).Rows.Add(objRow)
                objDataSet.AcceptChanges()
            End If

            ' Id 5 with no match throws Error 1; a negative id with no match passes with an empty
            ' table; id 0 throws Error 2 if a stored row already has Id 0 beside the blank one.
            If objDataSet.Tables(0).Rows.Count = 0 And Blo_Id > 0 Then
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

    Public Sub New(Disco As String, File As String)
        MyBase.new(Disco)
        Try
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Bloqueos WHERE File= '" & Replace(File, "'", "''") & "'"
            objDataSet = objDatos.SQL_Consultar(strSQL, "BLOQUEOS", True)
            ' Only a missing table raises Error 3; an empty result still goes on to read ID
            ' through getParametro.
            If objDataSet.Tables.Count = 0 Then
                Throw New Exception("Error 3")
            End If
            Blo_Id = getParametro("ID")
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub New(Disco As String, File As String, Recno As Integer)
        MyBase.new(Disco)
        Try
            Blo_Id = Blo_Id
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Bloqueos WHERE File= '" & Replace(File, "'", "''") & "' AND Recno=" & Recno
            objDataSet = objDatos.SQL_Consultar(strSQL, "BLOQUEOS", True)
            If objDataSet.Tables.Count = 0 Then
                Throw New Exception("Error 3")
            End If
            Blo_Id = getParametro("ID")
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub New(Disco As String, Usuario As String, File As String, Recno As Integer)
        MyBase.new(Disco)
        Try
            Blo_Id = Blo_Id
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Bloqueos WHERE Usuario= '" & Replace(Usuario, "'", "''") & "' AND File= '" & Replace(File, "'", "''") & "' AND Recno=" & Recno
            objDataSet = objDatos.SQL_Consultar(strSQL, "BLOQUEOS", True)
            If objDataSet.Tables.Count = 0 Then
                Throw New Exception("Error 3")
            End If
            Blo_Id = getParametro("ID")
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
            If Blo_Id = 0 Then
                bNuevo = True
                Dim id As Long
                ' The next id is fetched before the transaction opens and handed to setParametro.
                ' Blo_Id changes only after Transaccion_FINALIZAR, so a failed insert leaves it at
                ' 0 and a retry takes the insert branch again.
                id = objDatos.ultimoID("ID", "tbl_Bloqueos")
                setParametro("ID", id)
            Else
                bNuevo = False
            End If
            objDatos.Transaccion_INICIAR()

            If bNuevo Then
                objDatos.SQL_Insertar("tbl_Bloqueos", objDataSet)
            Else
                objDatos.SQL_Actualizar("tbl_Bloqueos", objDataSet, "Id=" & Blo_Id)
            End If
            objDatos.Transaccion_FINALIZAR()
            If bNuevo Then Blo_Id = getParametro("ID")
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
            ' Deletes by Blo_Id alone, so for an unsaved record the statement targets Id 0.
            objDatos.SQL_Eliminar("DELETE FROM tbl_Bloqueos WHERE Id=" & Blo_Id)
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
