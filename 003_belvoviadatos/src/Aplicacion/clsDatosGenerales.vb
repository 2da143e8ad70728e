' Wraps the configuration row of tbl_Configuracion. The constructors read the first row into
' objDataSet, setDatos writes it back matched on the codigo column, and eliminar deletes rows with
' that codigo, both inside objDatos transactions. The typed getters read named columns of row 0
' and turn any failure into 0, an empty string or False. Such failures include no row, a missing
' column, or a value that does not convert. Write failures cancel the transaction and are
' rethrown, with plain exceptions wrapped in objError.
Imports System.Data
Imports belvovia.datos.Excepcion

Namespace Aplicacion

Public Class clsDatosGenerales
    Inherits clsAplicacion

    ''' <summary>
    ''' The codigo value that setDatos and eliminar use in their WHERE clause to find the row.
    ''' </summary>
    Protected Codigo As String

    Public Sub New(Disco As String)
        MyBase.New(Disco)
        Try
            Dim strSQL As String
            strSQL = "SELECT TOP 1 * FROM tbl_Configuracion "


            objDataSet = objDatos.SQL_Consultar(strSQL, "CONFIGURACION", True)

            If objDataSet.Tables.Count = 0 Then
                Throw New Exception("Error 3")
            End If
            ' This constructor always sets Codigo to ten zeros, whatever the loaded row holds, and
            ' adds no row when the table is empty.
            Codigo = "0000000000"
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub New(Disco As String, codigo As String)
        MyBase.New(Disco)
        Try
            Dim strSQL As String
            strSQL = "SELECT TOP 1 * FROM tbl_Configuracion "

            objDataSet = objDatos.SQL_Consultar(strSQL, "CONFIGURACION", True)

            ' An empty table gets one blank row whose codigo is ten zeros, accepted as unchanged,
            ' so the getters and setDatos have a row to work on; otherwise Codigo is taken from
            ' the stored row.
            If objDataSet.Tables(0).Rows.Count = 0 Then
                Me.Codigo = "0000000000"
                Dim objRow As DataRow
                objRow = objDataSet.Tables(0).NewRow
                objRow.Item("codigo") = Me.Codigo
                objDataSet.Tables(0).Rows.Add(objRow)
                objDataSet.AcceptChanges()
            ElseIf objDataSet.Tables(0).Rows.Count > 1 Then
                Throw New Exception("Error 2")
            Else
                Me.Codigo = objDataSet.Tables(0).Rows(0).Item("codigo")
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

            objDatos.Transaccion_INICIAR()


            objDatos.SQL_Actualizar("tbl_Configuracion", objDataSet, "codigo ='" & Replace(Codigo, "'", "''") & "'")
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

    Public Sub eliminar()
        Try
            objDatos.Transaccion_INICIAR()
            objDatos.SQL_Eliminar("DELETE FROM tbl_Configuracion WHERE  codigo='" & Replace(Codigo, "'", "''") & "'")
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

    Public Function getVerAPP() As Integer
        Try
            ' The column text is converted implicitly to Integer: "3" gives 3, while a null
            ' value's empty text fails conversion and the Catch returns 0.
            Return objDataSet.Tables(0).Rows(0).Item("appVer").ToString
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function getVerDB() As Integer
        Try
            Return objDataSet.Tables(0).Rows(0).Item("dbVer").ToString
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function getVerDBCompatible() As Integer
        Try
            Return objDataSet.Tables(0).Rows(0).Item("dbVerNet").ToString
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function getDB() As String
        Try
            ' Surrounding spaces are trimmed; a null value's ToString already yields an empty
            ' string, so only a missing row or column reaches the Catch.
            Return objDataSet.Tables(0).Rows(0).Item("BaseDatos").ToString.Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function getIdioma() As String
        Try
            Return objDataSet.Tables(0).Rows(0).Item("Idioma").ToString.Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function getSDsalto() As String
        Try
            Return objDataSet.Tables(0).Rows(0).Item("sd_salto").ToString.Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function getAPIPIM() As Integer
        Try
            ' Integer.Parse runs on the trimmed text, so " 12 " gives 12; empty or non-numeric
            ' text throws and returns 0.
            Return Integer.Parse(objDataSet.Tables(0).Rows(0).Item("APIPIM").ToString.Trim)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function getOnlineUpdate() As Boolean
        Try
            ' The stored value is converted to Boolean implicitly; a null value cannot convert and
            ' yields False.
            Return objDataSet.Tables(0).Rows(0).Item("Online_Update")
        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
End Namespace
