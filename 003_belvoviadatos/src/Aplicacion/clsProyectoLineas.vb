' Loads, saves and deletes one tbl_Proyectos_Lineas record keyed by Id, keeping the row in
' objDataSet. Id 0, which the one-argument constructor also uses, gives a blank unsaved row. A
' positive id with no match raises Error 1, and several matches raise Error 2. setDatos and
' eliminar run their statements in an objDatos transaction, cancel it and rethrow on failure, and
' wrap plain exceptions in objError.
Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

Public Class clsProyectoLineas
    Inherits clsAplicacion

    ''' <summary>
    ''' The record key: 0 selects insert in setDatos; any other value names the row to update or
    ''' delete.
    ''' </summary>
    Protected Pro_Id As Long
    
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
            Dim strSQL As String

            strSQL = "SELECT * FROM tbl_Proyectos_Lineas WHERE Id =" & Pro_Id & ""
            objDataSet = objDatos.SQL_Consultar(strSQL, "LINEAS", True)
            ' The blank row carries Id 0 and is accepted as unchanged, so a new record has exactly
            ' one row. If a stored row also has Id 0, the count check below raises Error 2.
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
    ''' The new id is stored in both the row and Pro_Id before the transaction opens. A second call
    ''' then updates rather than inserting again; if the save fails, Pro_Id returns to 0.
    ''' </summary>
    Public Sub setDatos()
        ' Declared outside the Try so the Catch blocks can tell whether Pro_Id must be reset.
        Dim bNuevo As Boolean = False
        Try
            If Pro_Id = 0 Then
                bNuevo = True
                Dim id As Long
                ' The id is reserved before the transaction opens, so ultimoID runs outside it.
                id = objDatos.ultimoID("Id", "tbl_Proyectos_Lineas")
                setParametro("Id", id)
                Pro_Id = id
            Else
                bNuevo = False
            End If
            objDatos.Transaccion_INICIAR()

            If bNuevo Then
                objDatos.SQL_Insertar("tbl_Proyectos_Lineas", objDataSet)
            Else
                objDatos.SQL_Actualizar("tbl_Proyectos_Lineas", objDataSet, "Id=" & Pro_ID)
            End If
            objDatos.Transaccion_FINALIZAR()
        Catch ex As clsError
            objDatos.Transaccion_CANCELAR()
            If bNuevo Then Pro_Id = 0
            Throw ex
        Catch ex As Exception
            objDatos.Transaccion_CANCELAR()
            If bNuevo Then Pro_Id = 0
            objError.Excepcion = ex
            Throw objError
        End Try


    End Sub

    Public Sub eliminar()
        Try
            objDatos.Transaccion_INICIAR()

            ' Deletes by Pro_Id only; no other table is touched here.
            objDatos.SQL_Eliminar("DELETE FROM tbl_Proyectos_Lineas WHERE Id=" & Pro_Id)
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
