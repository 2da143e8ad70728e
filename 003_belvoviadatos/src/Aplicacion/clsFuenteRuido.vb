' Loads, saves and deletes one tbl_Fuente_Ruido record keyed by fr_Id, built on the base class's
' parameterless constructor. Id 0 gives a blank unsaved row. setDatos inserts that row under a new
' id or updates the existing row, and eliminar deletes by key, both inside an objDatos
' transaction.
Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

Public Class clsFuenteRuido
    Inherits clsAplicacion

    Protected fs_Id As Long
    
    ''' <summary>
    ''' No row-count check is made here, so an unknown nonzero id leaves an empty table without
    ''' raising an error.
    ''' </summary>
    Public Sub New(id As Integer)
        MyBase.new()
        Try
            fs_Id = id
            Dim strSQL As String
            strSQL = "SELECT * FROM tbl_Fuente_Ruido WHERE fr_Id=" & fs_Id & ""
            objDataSet = objDatos.SQL_Consultar(strSQL, "FUENTERUIDO", True)
            If fs_Id = 0 Then
                Dim objRow As DataRow

                objRow = objDataSet.Tables(0).NewRow
                objRow.Item("fr_Id") = 0
                objDataSet.Tables(0).Rows.Add(objRow)
                objDataSet.AcceptChanges()
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    
    Public Sub setDatos()
        ' Kept so a failed save can restore fs_Id; without it, the new id assigned below would
        ' make the next call update a row that was never inserted.
        Dim idPrevio As Long = fs_Id
        Try
            objDatos.Transaccion_INICIAR()
            Dim bNuevo As Boolean = False
            If fs_Id = 0 Then
                bNuevo = True
                Dim ID As Long
                ' The new id is taken after the transaction opens, and fs_Id is set before the
                ' insert so the rest of the save and later calls use it.
                ID = objDatos.ultimoID("fr_Id", "tbl_Fuente_Ruido")
                setParametro("fr_Id", ID)
                fs_Id = ID
            Else
                bNuevo = False
            End If


            If bNuevo Then
                objDatos.SQL_Insertar("tbl_Fuente_Ruido", objDataSet)
            Else
                objDatos.SQL_Actualizar("tbl_Fuente_Ruido", objDataSet, "fr_Id=" & fs_Id)
            End If
            objDatos.Transaccion_FINALIZAR()
        Catch ex As clsError
            objDatos.Transaccion_CANCELAR()
            fs_Id = idPrevio
            Throw ex
        Catch ex As Exception
            objDatos.Transaccion_CANCELAR()
            fs_Id = idPrevio
            objError.Excepcion = ex
            Throw objError
        End Try


    End Sub

  
    Public Sub eliminar()
        Try
            objDatos.Transaccion_INICIAR()
            objDatos.SQL_Eliminar("DELETE FROM tbl_Fuente_Ruido WHERE fr_Id=" & fs_Id)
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
